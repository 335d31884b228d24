' Holds the station's persisted settings as a Westwind AppConfiguration subclass: window
' placement, logging and purge periods, network endpoints, RFID reader mode and session,
' per-antenna power, sensitivity and enable flags, scan timing and display options. The
' constructor fills most properties from private default constants through SetDefaults. The
' overridden provider hook then points the base class at an XML file in the application directory,
' creating that directory first. The properties are plain auto-properties, so the class holds no
' logic beyond defaults, and reading and writing the file are left to the base class and its
' provider.
Imports Westwind.Utilities.Configuration
Imports System.IO
Imports System.Windows.Forms
Imports Westwind.Utilities

''' <summary>
''' Through the Westwind base class, these public properties are read and written by the provider
''' that OnCreateDefaultProvider returns.
''' </summary>
Public Class AppConfig : Inherits AppConfiguration

     ''' <summary>
     ''' Name of the configuration section, visible across this assembly; the provider stores
     ''' settings under whatever section name it is handed.
     ''' </summary>
     Friend Const SectionName As String = "DrabeVia.DorreLio.Visibility"

     ''' <summary>
     ''' Declared ReadOnly rather than Const because Rectangle is a structure, which VB does not
     ''' allow as a constant; the all-zero rectangle equals Rectangle.Empty.
     ''' </summary>
     Private ReadOnly DefaultBounds As Rectangle = New Rectangle(0, 0, 0, 0)
     Private Const WindowStateDefault As FormWindowState = FormWindowState.Normal
     Private Const VerboseLoggingDefault As Boolean = False
     ''' <summary>
     ''' SetDefaults copies this into InstalledResourceCode; the class treats it only as an opaque
     ''' string.
     ''' </summary>
     Private Const LastInstalledFeatureUpdateCodeDefault As String = "VszE3PyWU0sG/AwIowG+JPE7SRSE1dmElTzA26m7uJo="
     Private Const PortalObservationsPurgeDaysDefault As Integer = 180
     Private Const ObservationLogPurgeDaysDefault As Integer = 180
     Private Const CoreEndPointNameDefault As String = "netTcp_CoreMain"
     Private Const StationNameDefault As String = "Tag Visibility"
     Private Const G120IPAddressDefault As String = "172.16.0.3"
     Private Const UserG120Default As Boolean = True
     Private Const UserSensor1Default As Boolean = True
     Private Const UserSensor2Default As Boolean = True
     Private Const PrinterIPAddressDefault As String = "172.16.0.2"
     Private Const MessageTimeOutDefault As Integer = 10
     Private Const Impinj_Reader_AddressDefault As String = "172.16.0.2"
     ''' <summary>
     ''' The reader mode, search mode and session defaults are held as free text, so any string
     ''' stored in the file is accepted as is.
     ''' </summary>
     Private Const RFID_ReaderModeDefault As String = "AutoSet"
     Private Const RFID_SearchModeDefault As String = "Single_Target"
     Private Const RFID_SessionDefault As String = "Session1"

     Private Const RFID_ROSpecTriggerDurationDefault As Integer = 10

     'View Defaults
     Private Const Max_Tags_On_ScreenDefault As String = "000"

     'Antenna Defaults
     Private Const AntTxPower_dBm_Default As Double = 22
     Private Const AntRxSens_dBm_Default As Integer = -70
     Private Const RescanResetTmrDefault As Integer = 300
     Private Const TagRemoveFromListDefault As Integer = 300
     ''' <summary>
     ''' Declared as Double, so the delay can take fractional values such as one and a half.
     ''' </summary>
     Private Const RFID_DisableReadDelayDefault As Double = 1.5
     Private Const Time_Reset_CountDefault As Double = 10

     ''' <summary>
     ''' A Date cannot be built from ticks in a constant expression, hence Shared ReadOnly;
     ''' 432,000,000,000 ticks of 100 ns is 43,200 seconds, giving 12:00 on day one of year one.
     ''' </summary>
     Private Shared ReadOnly Previous_Time_IntervalDefault As Date = New Date(432000000000)

     Private Const Tags_Read_CountDefault As Integer = 0

     'pause and resume
     Private Const DuplicateTagReadDefault As Integer = 300
     Private Const RFID_ScanTime_SecDefault As Integer = 300

     Private Const Max_Tags_On_Screen_CountDefault As Integer = 50
     Private Const View_Font_SizeDefault As String = "Medium"

     'scan window modal timeout, message toggle
     Private Const bool_MsgToggleDefault As Boolean = False
     Private Const bool_WriteTimeOut_Default As Boolean = False

     'To use minutes set the default constant multiply by 60 e.g. = 1 Minute(s) * 60(Seconds)
     Private Const int_WriteTimeOut_sec_Default As Integer = 60

#Region " Root "

     ''' <summary>
     ''' Resets every property it names to its default and does not save anything. G400IPPort,
     ''' TagOnBundle, PalletsProducedCnt and TagsOnBundleCnt are not assigned here, so on a fresh
     ''' instance they stay at Integer zero.
     ''' </summary>
     Public Sub SetDefaults()
         Bounds = DefaultBounds
         WindowState = WindowStateDefault
         InstalledResourceCode = LastInstalledFeatureUpdateCodeDefault
         PortalObservationsPurgeDays = PortalObservationsPurgeDaysDefault
         ObservationLogPurgeDays = ObservationLogPurgeDaysDefault
         VerboseLoggingEnabled = VerboseLoggingDefault
         CoreEndPointName = CoreEndPointNameDefault
         StationName = StationNameDefault
         G120IPAddress = G120IPAddressDefault
         UserG120 = UserG120Default
         UserSensor1 = UserSensor1Default
         UserSensor2 = UserSensor2Default
         PrinterIPAddress = PrinterIPAddressDefault
         MessageTimeOut_Seconds = MessageTimeOutDefault
         ' This is a fixed calendar date with no constant behind it and no use of the clock, so
         ' every fresh instance starts from the same value.
         CurrentDate = New Date(2021, 12, 14)
         Impinj_Reader_Address = Impinj_Reader_AddressDefault
         RFID_ReaderMode = RFID_ReaderModeDefault
         RFID_SearchMode = RFID_SearchModeDefault
         RFID_Session = RFID_SessionDefault
         RFID_ROSpecTriggerDuration = RFID_ROSpecTriggerDurationDefault

         'View Defaults
         Time_Reset_Count = Time_Reset_CountDefault
         Tags_Read_Count = Tags_Read_CountDefault
         Previous_Time_Interval = Previous_Time_IntervalDefault
         ' Assigns the Integer count default of 50, matching the Integer type of the property.
         Max_Tags_On_Screen = Max_Tags_On_Screen_CountDefault
         View_Font_Size = View_Font_SizeDefault

         'Antenna One Defaults
         Ant1TxPower_dBm = AntTxPower_dBm_Default
         Ant1RxSens_dBm = AntRxSens_dBm_Default
         ' Antennas one to four start enabled and five to eight start disabled, while all eight
         ' share the same 22 dBm transmit and -70 dBm receive defaults.
         Ant1Enabled = True

         Ant2TxPower_dBm = AntTxPower_dBm_Default
         Ant2RxSens_dBm = AntRxSens_dBm_Default
         Ant2Enabled = True

         Ant3TxPower_dBm = AntTxPower_dBm_Default
         Ant3RxSens_dBm = AntRxSens_dBm_Default
         Ant3Enabled = True

         Ant4TxPower_dBm = AntTxPower_dBm_Default
         Ant4RxSens_dBm = AntRxSens_dBm_Default
         Ant4Enabled = True

         Ant5TxPower_dBm = AntTxPower_dBm_Default
         Ant5RxSens_dBm = AntRxSens_dBm_Default
         Ant5Enabled = False

         Ant6TxPower_dBm = AntTxPower_dBm_Default
         Ant6RxSens_dBm = AntRxSens_dBm_Default
         Ant6Enabled = False

         Ant7TxPower_dBm = AntTxPower_dBm_Default
         Ant7RxSens_dBm = AntRxSens_dBm_Default
         Ant7Enabled = False

         Ant8TxPower_dBm = AntTxPower_dBm_Default
         Ant8RxSens_dBm = AntRxSens_dBm_Default
         Ant8Enabled = False

         'pause and resume
         TagRemoveFromList = TagRemoveFromListDefault
         DuplicateTagRead = DuplicateTagReadDefault
         ' Has no named constant; a fresh instance simply starts with the override switched off.
         OverrideProduct = False
         RFID_ScanTime_Sec = RFID_ScanTime_SecDefault
         RFID_DisableReadDelay = RFID_DisableReadDelayDefault
         RescanResetTmr = RescanResetTmrDefault

         ' With the default of 60 this gives a one-minute write timeout.
         WriteTimeOut_sec = int_WriteTimeOut_sec_Default
         MsgToggle = bool_MsgToggleDefault

     End Sub

     Public Sub New()
         MyBase.New()
         ' Runs after the base constructor, so the instance already carries defaults before the
         ' base class loads any stored values into it.
         SetDefaults()
     End Sub

     ''' <summary>
     ''' This is the base-class hook that supplies the storage backend: an XML configuration file
     ''' called Visibility.xml in the application directory, under the section name passed in.
     ''' </summary>
     Protected Overrides Function OnCreateDefaultProvider(sectionName As String, configData As Object) As IConfigurationProvider
         Dim provider = New ConfigurationFileConfigurationProvider(Of AppConfig)
         ' Ensures the folder exists before the provider tries to read or write the file inside
         ' it.
         If Not Directory.Exists(GlobalFunctions.GetApplicationDirectory) Then Directory.CreateDirectory(GlobalFunctions.GetApplicationDirectory)
         provider.ConfigurationSection = sectionName
         provider.ConfigurationFile = Path.Combine(GlobalFunctions.GetApplicationDirectory, "Visibility.xml")
         provider.EncryptionKey = "ENCRYPTION_KEY_PLACEHOLDER"
         provider.PropertiesToEncrypt = String.Empty
         Return provider
     End Function
#End Region

#Region " Application Constraints "

     ''' <summary>
     ''' Together with WindowState this records the main window's placement; the default is the
     ''' empty rectangle.
     ''' </summary>
     Public Property Bounds As Rectangle

     Public Property WindowState As FormWindowState

     Public Property VerboseLoggingEnabled As Boolean

     Public Property InstalledResourceCode As String

     Public Property PortalObservationsPurgeDays As Integer

     Public Property ObservationLogPurgeDays As Integer

     Public Property CoreEndPointName As String

     Public Property StationName As String

     Public Property G120IPAddress As String

     Public Property UserG120 As Boolean

     Public Property UserSensor1 As Boolean

     Public Property UserSensor2 As Boolean

     ''' <summary>
     ''' SetDefaults never assigns this, so it is zero unless the stored file supplies a value.
     ''' </summary>
     Public Property G400IPPort As Integer

     Public Property PrinterIPAddress As String

     ''' <summary>
     ''' Measured in seconds, with a default of 10.
     ''' </summary>
     Public Property MessageTimeOut_Seconds As Integer

     Public Property TagOnBundle As Integer

     Public Property PalletsProducedCnt As Integer

     Public Property TagsOnBundleCnt As Integer

     Public Property CurrentDate As Date

     Public Property Impinj_Reader_Address As String

     Public Property RFID_ReaderMode As String

     Public Property RFID_SearchMode As String

     Public Property RFID_Session As String


#End Region

#Region " View Defaults "

     Public Property Time_Reset_Count As Double
     Public Property Tags_Read_Count As Integer
     Public Property Previous_Time_Interval As Date
     ''' <summary>
     ''' Holds an integer count of tags, with a default of 50.
     ''' </summary>
     Public Property Max_Tags_On_Screen As Integer
     Public Property View_Font_Size As String
     Public Property RFID_ROSpecTriggerDuration As Integer

#End Region


#Region " Configuration Values "

     ''' <summary>
     ''' Transmit power is a Double, which allows fractional dBm, while receive sensitivity on the
     ''' next line is a whole-number Integer.
     ''' </summary>
     Public Property Ant1TxPower_dBm As Double
     Public Property Ant1RxSens_dBm As Integer
     Public Property Ant1Enabled As Boolean

     Public Property Ant2TxPower_dBm As Double
     Public Property Ant2RxSens_dBm As Integer
     Public Property Ant2Enabled As Boolean

     Public Property Ant3TxPower_dBm As Double
     Public Property Ant3RxSens_dBm As Integer
     Public Property Ant3Enabled As Boolean

     Public Property Ant4TxPower_dBm As Double
     Public Property Ant4RxSens_dBm As Integer
     Public Property Ant4Enabled As Boolean

     Public Property Ant5TxPower_dBm As Double
     Public Property Ant5RxSens_dBm As Integer
     Public Property Ant5Enabled As Boolean

     Public Property Ant6TxPower_dBm As Double
     Public Property Ant6RxSens_dBm As Integer
     Public Property Ant6Enabled As Boolean

     Public Property Ant7TxPower_dBm As Double
     Public Property Ant7RxSens_dBm As Integer
     Public Property Ant7Enabled As Boolean

     Public Property Ant8TxPower_dBm As Double
     Public Property Ant8RxSens_dBm As Integer
     Public Property Ant8Enabled As Boolean


     'pause and resume
     Public Property TagRemoveFromList As Integer
     Public Property DuplicateTagRead As Integer

     'change product if reader goes off line
     Public Property OverrideProduct As Boolean
     Public Property RFID_ScanTime_Sec As Integer
     Public Property RFID_DisableReadDelay As Double
     Public Property RescanResetTmr As Integer

     ''' <summary>
     ''' Measured in seconds; SetDefaults fills it from the integer default of 60.
     ''' </summary>
     Public Property WriteTimeOut_sec As Integer
     Public Property MsgToggle As Boolean

#End Region

 End Class
