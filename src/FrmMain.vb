Imports NorthernApex
Imports NorthernApex.Logger
Imports NorthernApex.MicroIO
Imports NorthernApex.DorreLio.Core
Imports CabineTRACK.DorreLio.TagStructure
Imports DevExpress.XtraEditors
Imports System.Runtime.InteropServices

Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '*****************************************************************
    'Name:          FrmMain
    'Purpose:       The main form that displays Tag Observations received
    '               from the connected RFID Reader
    '*****************************************************************

#Region " Constants "

    ''' <summary>
    ''' The source and log name of the WindowsEventLogLogger added in OnLoad.
    ''' </summary>
    Public Const EVENTLOGGER_SOURCE As String = "DorreLio.Visibility"
    Public Const EVENTLOGGER_LOGNAME As String = "DorreLio"

#End Region    'Constants

#Region "Declarations"

    Public elog As EventLog

    Private G120IOModule As G120_IO

    Private DevPad_Connected As Boolean
    Private Sensor1_Active As Boolean
    Private Sensor2_Active As Boolean
    Private HBCP_Sensor_Active As Boolean
    Private Water_Sensor_Active As Boolean
    Private CleanUpBaskets_Sensor_Active As Boolean
    Private RemoveTote_Sensor_Active As Boolean
    Private Roast_Sensor_Active As Boolean
    Private Bean_Buster_Active As Boolean
    Private Hand_Hold_Active As Boolean
    Private Billet_Conveyor_Active As Boolean

#End Region 'Declarations

#Region " DEV Variables"

    Protected mRFIDCtrl As LLRPControl

    Protected mRFIDCtrl_isConnected As Boolean       'Set by ConnectionStateChangedEvent()
    Protected RFIDCtrlState As LLRPControl.CtrlState 'Set by StatusChangeEvent()
    ''' <summary>
    ''' tmrReaderStartupExpire_Tick acts only while this is True. CreateRfidControl sets it, and
    ''' opening the configuration clears it. It is Shared across form instances.
    ''' </summary>
    Protected Shared mReaderCanError As Boolean = False

    ''' <summary>
    ''' This is set on each reader connect and cleared when the expiry timer is re-armed after a
    ''' disconnect.
    ''' </summary>
    Protected ReaderConnectionStatusWasConnected As Boolean
    Protected Shared mTagMgr As TagManager
    Protected mScanning As Boolean                  'Used to only display tag result when a read has been issued AND tag is detected 
    Protected mAntennas As Hashtable

    Private mCoreClient As CoreClientControl                     'A standard communication interface with the DorreLio services/server 
    Private mCoreConnected As Boolean
    Private mCoreAuthenticated As Boolean

    Private mIsClosing As Boolean

    Private mLastStationName As String
    Private mLastCoreEndPoint As String

    Private mLabelFontSize As Single

    Private mIsBusy As Boolean

#End Region    'Declarations

#Region "Properties"

    Private mTagTable As Global.DorreLio.Visibility.dsTagData.TagDataDataTable
    Private mTagData As Global.DorreLio.Visibility.dsTagData
    Private mMaxTags As Integer
    ''' <summary>
    ''' This is set on disconnect. The next connect rebuilds the reader control and clears it.
    ''' </summary>
    Private mReaderWasDisconnected As Boolean

#End Region 'Properties

#Region "Init Methods"

    '*****************************************************************
    'Name:          OnLoad Event
    'Purpose:       Configuration Handling and Initiates App Config
    '*****************************************************************
    ''' <summary>
    ''' Configuration Handling and Initiates App Config
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        If App.Configuration.VerboseLoggingEnabled Then
            AppLogger.Add(New FileLogger(LogLevel.Info))
        Else
            AppLogger.Add(New FileLogger(LogLevel.Warning))
        End If
        MyBase.OnLoad(e)

        Me.RestoreWindowState()

        AppLogger.Add(New WindowsEventLogLogger(LogLevel.Info, EVENTLOGGER_SOURCE, EVENTLOGGER_LOGNAME))

        Try
            If App.Configuration.VerboseLoggingEnabled Then
                AppLogger.Add(New FileLogger(LogLevel.Verbose))
            Else
                AppLogger.Add(New FileLogger(LogLevel.Warning))
            End If

            ' The reader starts before mTagData exists. Observation events marshalled through
            ' BeginInvoke run only after OnLoad returns, and they are dropped until mScanning is
            ' set.
            Call CreateRfidControl()

            ' TagManager takes milliseconds while the configuration holds seconds. RescanResetTmr
            ' 10 gives 10000, and RFID_ScanTime_Sec 3 gives 3000 and half of that, 1500. mTagMgr
            ' is Shared, so all FrmMain instances use this one manager.
            mTagMgr = New TagManager(0, (App.Configuration.RescanResetTmr * 1000), (App.Configuration.RFID_ScanTime_Sec * 1000), CType(App.Configuration.RFID_ScanTime_Sec / 2 * 1000, Integer))
            mTagMgr.Start()

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "Error in FrmMain.OnLoad->Try .. Catch", ex.Message & vbNewLine & ex.ToString)
        End Try


        ' InitiateDevPad sits outside the Try, so an exception from it ends OnLoad before mTagData
        ' and the grid binding are set up.
        Call InitiateDevPad()

        mTagData = New Global.DorreLio.Visibility.dsTagData()

        ' This replaces the designer binding to DsTagDataBindingSource. The grid then shows
        ' mTagData, the dataset that tag observations, the Clear button and the count reset all
        ' work on.
        gcTags.DataSource = mTagData
        gcTags.DataMember = "TagData"

        tmrCountResetCheck.Enabled = True

        'Register TagStructureFactory 
        DorreLio128Factory.Register()

        'Redraw screen
        Me.Refresh()

    End Sub

    '*****************************************************************
    'Name:          OnFormClosing
    'Purpose:       Shuts down the controllers before the form closes
    '*****************************************************************
    ''' <summary>
    ''' Shuts down the controllers before the form closes
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' The shutdown order is the I/O outputs first, then the core client, the tag manager and
        ' the reader control. The core and reader shutdowns each block for at least 2.5 s.
        MyBase.OnFormClosing(e)

        'Shutdown the Micro IO Controller
        Call ShutdownIO()

        'Shutdown the DorreLio Core API Controller
        Call ShutdownCore()

        mTagMgr.Shutdown()
        mTagMgr = Nothing

        'Shutdown the the LLRP Control
        Call ShutDownLLRPControl()

        Dim ProcessArray() As Process
        ProcessArray = Process.GetProcessesByName("DorreLio.Visibility")
        For Each ProcessInstance As Process In ProcessArray
            If ProcessInstance.MainWindowTitle = "" Then
                ProcessInstance.Kill()
            End If
        Next

    End Sub
    
    '*****************************************************************
    'Name:          OnFormClosed Event
    'Purpose:       Cleans instance of application upon closing
    '               Prevents ghost processes
    '*****************************************************************
    ''' <summary>
    ''' Cleans instance of application upon closing
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)

        MyBase.OnFormClosed(e)

        'Add at-bay clean up incase Form closing code fails
        Dim ProcessArray() As Process
        ProcessArray = Process.GetProcessesByName("DorreLio.Visibility")

        For Each ProcessInstance As Process In ProcessArray
            ProcessInstance.Kill()
        Next

    End Sub

#End Region    'Init Methods

#Region " Form Level Events "
    ''' <summary>
    ''' Manually clear all Tag Readings
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' lblTagCount.Tag holds the format "Tags Read : {0}", so this shows "Tags Read : 0".
        lblTagCount.Text = String.Format(lblTagCount.Tag.ToString(), 0)
        ' This centres the label. With a form width of 980 and a label width of 540, Left = 490 -
        ' 270 = 220. The Double result is converted to Integer on assignment.
        lblTagCount.Left = (Me.Width / 2) - (lblTagCount.Width / 2)
        mTagData.TagData.Clear()
        mTagData.TagData.AcceptChanges()
        ' The button is disabled when a scan starts and enabled again when tmrDisableReadDelay
        ' stops the scan.
        mTagMgr.Clear()

    End Sub

    ''' <summary>
    ''' Check LLRP Connectivity before opening menu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenu.Click

        ' A control that is not connected or not running is dropped here and recreated when the
        ' menu closes, giving the reader a fresh connection attempt each time the menu opens.
        If Not mRFIDCtrl.IsConnected Or Not mRFIDCtrl.IsRunning Then

            mRFIDCtrl.Shutdown()
            mRFIDCtrl = Nothing

        End If

        cmsMenu.Show(btnMenu.PointToScreen(New System.Drawing.Point(0, 0)), ToolStripDropDownDirection.AboveRight)

    End Sub
    
    ''' <summary>
    ''' Check LLRP connected
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmsMenu_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmsMenu.Closed

        ' A control is created only when btnMenu_Click left none.
        If mRFIDCtrl Is Nothing Then
            CreateRfidControl()
        End If

    End Sub

    ''' <summary>
    ''' Open Service Button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOptions.Click

        Try
            ' Configuration is refused during a scan because the reader control is shut down and
            ' rebuilt below.
            If mScanning Then

                NorthernApex.Windows.Forms.BigMessageBox.Show( _
                   "An RFID Scan is currently in process. Please wait for scanning to complete before opening the Configuration Routines", _
                   "Scanning in Progress", _
                   MessageBoxButtons.OK, _
                   MessageBoxIcon.Information, _
                   MessageBoxDefaultButton.Button1, _
                   CType(0, MessageBoxOptions))

            Else

                ' While this is False, tmrReaderStartupExpire_Tick makes no changes.
                ' CreateRfidControl sets it True again.
                mReaderCanError = False

                'A different Installed Resource Code would mean a Station change. Thus, a Password would need to be re-entered during a WRC change.
                Dim ValidPassword As String = App.Configuration.InstalledResourceCode
                Dim ReturnPasswordAuth As Boolean
                Dim ReturnCancelled As Boolean = False

                ReturnPasswordAuth = CheckPasswordEntry(ValidPassword, ReturnCancelled)

                ' Both cancel and a wrong password end the handler here. CheckPasswordEntry has
                ' already recreated the reader control in those cases.
                If ReturnPasswordAuth = False Then

                    Exit Sub

                End If

                ' Stopping this timer keeps a pending stop from firing while the control is being
                ' replaced.
                tmrDisableReadDelay.Enabled = False

                ' From here until CreateRfidControl below, mRFIDCtrl is Nothing. FrmOptions is
                ' therefore constructed with Nothing for the control, and with False as its first
                ' argument because the password check has passed. The shutdown blocks this thread
                ' for at least 2.5 s.
                Call ShutDownLLRPControl()

                'Show Config Form
                Using frmConfig As New FrmOptions(Not ReturnPasswordAuth, mRFIDCtrl)

                    'Check Service Key and station name prior to routine entry
                    Dim CoreEndPoint_serviceKey As String = App.Configuration.CoreEndPointName
                    ' These values are captured before ShowDialog. Each is compared after the
                    ' dialog closes to decide what to restart.
                    Dim StationName As String = App.Configuration.StationName

                    'Check tag display count prior to routine entry
                    Dim preMaxTags As Integer = App.Configuration.Max_Tags_On_Screen

                    'Check IP address
                    Dim G120IPAddress As String = App.Configuration.G120IPAddress

                    'Opens Config form
                    frmConfig.ShowDialog()

                    'Profile Changes
                    'Check Max Tags displayed. Current to Previous iteration
                    If preMaxTags > App.Configuration.Max_Tags_On_Screen Then

                        'Max Tag Reductions
                        While gvTags.RowCount > App.Configuration.Max_Tags_On_Screen

                            'Delete current tag row instance
                            gvTags.DeleteRow(0)

                        End While

                    End If

                    'Check changes before restarting Micro I/O
                    If G120IPAddress <> App.Configuration.G120IPAddress Or App.Configuration.UserG120 = False Then

                        ' The I/O module is stopped when its address changed or when it was
                        ' disabled. The next block starts it again with the current address if it
                        ' is enabled.
                        Call ShutdownIO()

                    End If

                    ' ShutdownIO leaves G120IOModule as Nothing, and that is what lets this
                    ' start a fresh module connection.
                    If App.Configuration.UserG120 = True AndAlso G120IOModule Is Nothing Then

                        Call InitiateDevPad()

                    End If

                    ' The reader control is always recreated because it was shut down before the
                    ' dialog. The core client is dropped only when the endpoint changed.
                    ' LLRP_StatusChanged then connects a new one once the new reader reports Idle.
                    If CoreEndPoint_serviceKey <> App.Configuration.CoreEndPointName() Then

                        Call ShutdownCore()
                        Call CreateRfidControl()


                    Else

                        Call CreateRfidControl()

                    End If

                    'Turn off scanning from last iteration
                    tmrDisableReadDelay.Enabled = False
                    tmrStatusFlasher.Enabled = False

                    ' mScanning is cleared here only when the new control already reports running.
                    If mRFIDCtrl IsNot Nothing AndAlso mRFIDCtrl.IsRunning Then
                        If mScanning = True Then
                            mScanning = False
                            lblRFIDState.BackColor = Color.LimeGreen
                            lblRFIDState.ForeColor = Color.Black
                        End If

                    End If

                    'Update Station Name
                    If StationName <> App.Configuration.StationName Then


                        lblStationName.Text = App.Configuration.StationName
                        lblStationName.Left = (Me.Width / 2) - (lblStationName.Width / 2)

                    End If

                    'Label Font Calibrations
                    Select Case App.Configuration.View_Font_Size

                        Case "Small"

                            mLabelFontSize = 14

                        Case "Medium"

                            mLabelFontSize = 18

                        Case "Large"

                            mLabelFontSize = 22

                        Case Else

                            mLabelFontSize = 18
                    End Select

                    'Update the antenna configuration
                    Call UpdateAntennas()

                    'Set tag de-duplication value 
                    mTagMgr.Remove_TimeOut = App.Configuration.RescanResetTmr * 1000
                    mTagMgr.Dup_Report_Time = App.Configuration.RFID_ScanTime_Sec * 1000


                    'Start IO Control
                    If (Sensor1_Active Or Sensor2_Active) And mScanning = False Then

                        ' This restarts the scan if a part is still on a sensor after
                        ' configuration, using the same readiness checks as DigitalInput.
                        If mRFIDCtrl IsNot Nothing AndAlso _
                            mRFIDCtrl.IsRunning AndAlso _
                                mCoreClient IsNot Nothing AndAlso _
                                    mCoreClient.IsRunning AndAlso _
                                        mAntennas.Count > 0 Then

                            tmrDisableReadDelay.Enabled = False

                            mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)
                            btnClear.Enabled = False
                            mScanning = True
                            tmrStatusFlasher.Enabled = True

                        End If

                    End If


                End Using 'FrmOptions

            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "mnuOptions_Click->Try ... Catch  ", ex)
        End Try 

    End Sub

    ''' <summary>
    ''' Opens the Tag Resolver report
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuTags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTags.Click

        Using frmTags As New FrmReport(mCoreClient)
            frmTags.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Closes the application
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click

        Close()

    End Sub

    ''' <summary>
    ''' Reports the reader as not connected when the startup period expires
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrReaderStartupExpire_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrReaderStartupExpire.Tick

        Try
            ' The handler acts only while mReaderCanError is True. The designer interval gives the
            ' reader 15000 ms after CreateRfidControl before it is shown as not connected.
            If mReaderCanError Then

                ' The timer is re-armed below only when the reader had connected and has since
                ' dropped.
                tmrReaderStartupExpire.Enabled = False
                AppLogger.LogMsg(LogLevel.Info, "")

                If Not mRFIDCtrl.IsConnected Then

                    lblReaderStatus.Text = String.Format(lblReaderStatus.Tag.ToString(), "Not Connected")
                    lblReaderStatus.BackColor = Color.Red
                    lblRFIDState.BackColor = Color.Red

                    ' The stack light changes only when the I/O module is running and enabled in
                    ' configuration. The same guard precedes every stack-light change in this
                    ' form.
                    If G120IOModule IsNot Nothing AndAlso G120IOModule.IsRunning AndAlso App.Configuration.UserG120 Then

                        G120IOModule.SetSLRed(True)
                        G120IOModule.SetSLAmber(False)
                        G120IOModule.SetSLGreen(False)

                    End If

                    If ReaderConnectionStatusWasConnected Then
                        tmrReaderStartupExpire.Enabled = True
                        ReaderConnectionStatusWasConnected = False

                        AppLogger.LogMsg(LogLevel.Info, "", ReaderConnectionStatusWasConnected.ToString)

                    End If

                End If

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clears the tag count after a period without tag reads
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrCountResetCheck_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCountResetCheck.Tick

        ' The timer disables itself after one tick. OnLoad first arms it with the designer
        ' interval of 60000 ms, before any Time_Reset_Count value has been applied.
        tmrCountResetCheck.Enabled = False

        If mTagData IsNot Nothing Then

            lblTagCount.Text = String.Format(lblTagCount.Tag.ToString(), 0)
            lblTagCount.Left = (Me.Width / 2) - (lblTagCount.Width / 2)
            mTagData.TagData.Clear()
            mTagData.TagData.AcceptChanges()
            ' Clearing the tag manager together with the table lets the same tags count as new on
            ' the next scan.
            mTagMgr.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Stops reading once the read delay has passed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrDisableReadDelay_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDisableReadDelay.Tick

        ' Both the delay and the flasher stop here, whichever branch follows.
        tmrDisableReadDelay.Enabled = False
        tmrStatusFlasher.Enabled = False

        If Not tmrCountResetCheck.Enabled Then
            ' Time_Reset_Count is in seconds; 60 gives 60000 ms, the same as the designer default.
            ' The interval is set only while the timer is idle, so a countdown already running is
            ' not restarted.
            tmrCountResetCheck.Interval = CInt(App.Configuration.Time_Reset_Count * 1000)
            tmrCountResetCheck.Enabled = True
        End If

        If mRFIDCtrl IsNot Nothing AndAlso mRFIDCtrl.IsRunning AndAlso mScanning Then

            mRFIDCtrl.DisableRead()
            btnClear.Enabled = True
            mScanning = False
            lblRFIDState.BackColor = Color.LimeGreen
            lblRFIDState.ForeColor = Color.Black

        Else

            ' Red is shown whenever the reader is not running or mScanning was already False.
            lblRFIDState.BackColor = Color.Red
            lblRFIDState.ForeColor = Color.Black

        End If

    End Sub

    ''' <summary>
    ''' Flashes the RFID state and the stack light while scanning
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrStatusFlasher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrStatusFlasher.Tick

        Try
            Call FlashRFIDState()

            ' The blink is sent once per stack-light reset period, not on every 500 ms tick,
            ' because a running tmrStackLightReset blocks it until its 1500 ms have passed.
            If G120IOModule IsNot Nothing AndAlso _
                G120IOModule.IsRunning AndAlso _
                    App.Configuration.UserG120 AndAlso _
                        Not tmrStackLightReset.Enabled Then

                G120IOModule.SetSLGreenBlink()
                tmrStackLightReset.Enabled = True

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the back color of the RFID state label
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FlashRFIDState()

        Try
            Dim CurrentColor As Color = lblRFIDState.BackColor

            ' Back colours other than these four are left alone, so the flasher has no effect on
            ' them.
            If CurrentColor = Color.LimeGreen Then
                lblRFIDState.BackColor = Color.Green
                lblRFIDState.ForeColor = Color.Black
            ElseIf CurrentColor = Color.Green Then
                lblRFIDState.BackColor = Color.LimeGreen
                lblRFIDState.ForeColor = Color.Black
            ElseIf CurrentColor = Color.Red Then
                lblRFIDState.BackColor = Color.PaleVioletRed
                lblRFIDState.ForeColor = Color.Black
            ElseIf CurrentColor = Color.PaleVioletRed Then
                lblRFIDState.BackColor = Color.Red
                lblRFIDState.ForeColor = Color.Black
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Resets the stack light after a blink
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrStackLightReset_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrStackLightReset.Tick

        tmrStackLightReset.Enabled = False

        If G120IOModule IsNot Nothing AndAlso G120IOModule.IsRunning AndAlso App.Configuration.UserG120 Then

            ' This ends the green blink: steady green if the core client is running, red
            ' otherwise.
            If mCoreClient IsNot Nothing AndAlso mCoreClient.IsRunning Then

                G120IOModule.SetSLRed(False)
                G120IOModule.SetSLAmber(False)
                G120IOModule.SetSLGreen(True)

            Else

                G120IOModule.SetSLRed(True)
                G120IOModule.SetSLAmber(False)
                G120IOModule.SetSLGreen(False)

            End If

        End If

    End Sub

#End Region  'Form Level Events

#Region "DEV Methods"
#Region " Configuration Files"

    '*****************************************************************
    'Name:  RestoreWindowState 
    'Purpose:   Retrieves the Configuration Values
    '*****************************************************************
    ''' <summary>
    ''' Retrieves the Configuration Values
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub RestoreWindowState()

        'Restore lblTagCount Placement 
        lblTagCount.Left = (Me.Width / 2) - (lblTagCount.Width / 2)

        lblStationName.Text = App.Configuration.StationName
        lblStationName.Left = (Me.Width / 2) - (lblStationName.Width / 2)
        App.Configuration.Write()

    End Sub

    '*****************************************************************
    'Name:  SaveWindowState 
    'Purpose:   Sets the Last known location , window state and timestamp
    '           of the App
    '*****************************************************************
    ''' <summary>
    ''' Sets the Last known location , window state and timestamp
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub SaveWindowState()
        'App Config Update
        If Me.WindowState = FormWindowState.Normal Then
            App.Configuration.Bounds = Me.Bounds
        Else
            ' When the form is maximized or minimized, RestoreBounds holds the normal-size
            ' rectangle, so that rectangle is what gets saved.
            App.Configuration.Bounds = Me.RestoreBounds
        End If
        App.Configuration.WindowState = Me.WindowState
        'Update Timing
        App.Configuration.Previous_Time_Interval = Date.Now
        App.Configuration.Write()

    End Sub

    ''' <summary>
    ''' Create password authentication dialog
    ''' </summary>
    ''' <param name="EncryptedValidPassword">Authorized encrypted password</param>
    ''' <param name="Cancelled">設定された場合、使用者がCancelを押した事を表します。</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' If return value is true, the user successfully entered the correct password.
    ''' If the user cancels the screen, 'cancelled' will evaluate as True
    ''' </remarks>
    Protected Function CheckPasswordEntry(EncryptedValidPassword As String, Optional ByRef Cancelled As Boolean = False) As Boolean
        ' Returns False on cancel, on a wrong entry or on an exception. Cancelled is set only on
        ' cancel.
        CheckPasswordEntry = False

        Try
            Using Frm As New FrmEnterPassword
                If Frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The typed password goes through EncryptStringSHA256 and is compared with the
                    ' stored string, so the configuration holds that result rather than the plain
                    ' text.
                    If NorthernApex.Utility.Security.EncryptStringSHA256(Frm.Password) = EncryptedValidPassword Then
                        CheckPasswordEntry = True
                    Else
                        MessageBox.Show(Text:="Password is incorrect", caption:="Access Denied", buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Exclamation)
                        ' Both failure paths shut down and recreate the reader control, and
                        ' mnuOptions_Click returns without doing so itself.
                        Call ShutDownLLRPControl()
                        Call CreateRfidControl()
                    End If
                Else
                    Cancelled = True
                    Call ShutDownLLRPControl()
                    Call CreateRfidControl()
                End If
            End Using
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "FrmMain.CheckPasswordEntry  Error", ex)
        End Try

    End Function

#End Region 'Configuration Files

#Region "IO Control"
    '*****************************************************************
    ' Name:     InitiateDevPad
    ' Purpose:  Instantiates G120_IO Control

    Private Sub InitiateDevPad()

        ' Port 14220 is fixed, and only the address comes from configuration. The handlers are
        ' attached before Start.
        G120IOModule = New G120_IO(App.Configuration.G120IPAddress, 14220)

        If G120IOModule IsNot Nothing Then

            AddHandler G120IOModule.ConnectionStatusChanged, AddressOf DevPadConnectionStatusChanged
            AddHandler G120IOModule.InputChanged, AddressOf IOInputChanged
            G120IOModule.Start()

        End If

    End Sub

    ' Name:     ShutdownIO
    ' Purpose:  Shuts down IO Control
    Protected Sub ShutdownIO()

        If G120IOModule IsNot Nothing Then

            ' The outputs are turned off before the handlers are removed and the connection
            ' closed, while the module can still receive them.
            G120IOModule.LED_Off()
            G120IOModule.SetSystemReadyState(False)

            RemoveHandler G120IOModule.ConnectionStatusChanged, AddressOf DevPadConnectionStatusChanged
            RemoveHandler G120IOModule.InputChanged, AddressOf IOInputChanged
            G120IOModule.ShutdownWithWait(500)
            G120IOModule.Shutdown()

        End If

        ' The field is cleared in every case. mnuOptions_Click checks for Nothing before calling
        ' InitiateDevPad.
        G120IOModule = Nothing

    End Sub

    ' Name:     DevPadConnectionStatusChanged
    ' Purpose:  Reports the current connection status of the IP I/O module
    '           The IP I/O controller will automatically attempt to reconnect to the I/O module
    '           and will report failures to connect to the I/O module.
    ' Params:  
    '           isConnected: (Boolean) True if the I/O module is connected; otherwise False
    Private Sub DevPadConnectionStatusChanged(ByVal sender As Object, ByVal isConnected As Boolean)

        ' When the event is raised off the UI thread, BeginInvoke re-enters this method there with
        ' the same arguments.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New NorthernApex.MicroIO.IOControl.ConnectionStatusChangedDelegate(AddressOf DevPadConnectionStatusChanged), sender, isConnected)
            Exit Sub
        End If

        DevPad_Connected = isConnected

        If DevPad_Connected Then

            lblIOStatus.Text = String.Format(lblIOStatus.Tag.ToString(), "Connected")
            lblIOStatus.BackColor = Color.LimeGreen
            lblIOStatus.ForeColor = Color.Black

        Else

            lblIOStatus.Text = String.Format(lblIOStatus.Tag.ToString(), "Not Connected")
            lblIOStatus.BackColor = Color.Red
            lblIOStatus.ForeColor = Color.Black

        End If

        AppLogger.LogMsg(LogLevel.Info, "DevPadConnectionStatusChanged")

    End Sub

    ''' <summary>
    ''' Handles input state reported by the Digital Input module
    ''' </summary>
    ''' <param name="sender">
    ''' The Object instance that called this method
    ''' </param>
    ''' <param name="e">
    ''' (InputChange Class) Contains information about the inputs that have changed, including
    ''' - The input changes
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Private Sub IOInputChanged(ByVal sender As Object, ByVal e As InputChange)

        'If invoke is required (i.e. we are calling from a separate thread), then
        'call the method from the UI thread...
        If Me.InvokeRequired Then
            Me.BeginInvoke(New NorthernApex.MicroIO.IOControl.InputChangedDelegate(AddressOf IOInputChanged), sender, e)
            Exit Sub
        End If

        IO_Status_Update(e)

    End Sub

    '*****************************************************************
    ' Name:     DigitalInput
    ' Purpose:  Executes logic based on Digital Inputs
    Private Sub DigitalInput(ByVal ion As Byte, ByVal iostat As Byte)

        Try

            Select Case ion

                Case 0 'Sensor A (Receiving Tote Conveyor)

                    ' With UserSensor1 off, input 0 is ignored and Sensor1_Active keeps its last
                    ' value.
                    If App.Configuration.UserSensor1 = True Then

                        ' On inputs 0 and 1, a nonzero state means a part is present. Inputs 2 to
                        ' 9 use the opposite sense.
                        If iostat = 0 Then

                            'Turn Off Sensor1_Active
                            Sensor1_Active = False

                            ' Reading stops only once both sensors are clear, and then only after
                            ' RFID_DisableReadDelay seconds; a value of 2 gives 2000 ms. Both
                            ' sides of And are evaluated, so mAntennas must have been set by
                            ' UpdateAntennas first. Otherwise the exception is logged as a warning
                            ' by the Catch below.
                            If mAntennas.Count > 0 And mScanning And Not Sensor2_Active Then

                                'Single Sensor per Dev Pad
                                tmrDisableReadDelay.Interval = App.Configuration.RFID_DisableReadDelay * 1000
                                tmrDisableReadDelay.Enabled = True

                            End If

                        Else

                            'Turn On Sensor1_Active
                            Sensor1_Active = True

                            ' The active flag is set even when the reader or core is not ready.
                            ' Handle_AuthChanged and mnuOptions_Click start the scan later if a
                            ' sensor is still active at that point.
                            If mRFIDCtrl IsNot Nothing AndAlso _
                                    mRFIDCtrl.IsRunning AndAlso _
                                        mCoreClient IsNot Nothing AndAlso _
                                            mCoreClient.IsRunning AndAlso _
                                                mAntennas.Count > 0 Then

                                ' A new part during the stop delay cancels the pending stop, so
                                ' one scan spans back-to-back parts without re-enabling the
                                ' reader.
                                tmrDisableReadDelay.Enabled = False

                                'Single Tote Sensor
                                If mScanning = False Then
                                    mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)
                                    btnClear.Enabled = False
                                    mScanning = True
                                    tmrStatusFlasher.Enabled = True
                                End If

                            End If

                        End If

                    End If

                Case 1 'Sensor B (Roasting Tote Conveyor)

                    ' Input 1 mirrors input 0, with the roles of the two sensor flags swapped.
                    If App.Configuration.UserSensor2 = True Then

                        If iostat = 0 Then

                            'Turn Off Sensor 2
                            Sensor2_Active = False

                            'Single Tote per Dev Pad
                            If mAntennas.Count > 0 And mScanning And Not Sensor1_Active Then

                                tmrDisableReadDelay.Interval = App.Configuration.RFID_DisableReadDelay * 1000
                                tmrDisableReadDelay.Enabled = True

                            End If

                        Else

                            'Turn On Sensor2 
                            Sensor2_Active = True

                            If mRFIDCtrl IsNot Nothing AndAlso _
                                    mRFIDCtrl.IsRunning AndAlso _
                                        mCoreClient IsNot Nothing AndAlso _
                                            mCoreClient.IsRunning AndAlso _
                                                mAntennas.Count > 0 Then

                                tmrDisableReadDelay.Enabled = False

                                'Single Tote Sensor
                                If mScanning = False Then
                                    mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)
                                    btnClear.Enabled = False
                                    mScanning = True
                                    tmrStatusFlasher.Enabled = True
                                End If

                            End If

                        End If

                    End If

                Case 2 'Dev Pad - Button1 - HBCP Sensor (Dev Pad only) 

                    ' The button inputs are active at state 0, the reverse of sensor inputs 0 and
                    ' 1. Their flags are only recorded here.
                    If iostat = 0 Then

                        'Turn On HBCP Sensor
                        HBCP_Sensor_Active = True

                    Else

                        'Turn Off HBCP Sensor
                        HBCP_Sensor_Active = False

                    End If

                Case 3 'Dev Pad - Button2 - Water Sensor (Dev Pad Only)

                    If iostat = 0 Then

                        'Turn On Water Sensor
                        Water_Sensor_Active = True


                    Else

                        'Turn Off Water Sensor
                        Water_Sensor_Active = False

                    End If


                Case 4 'Dev Pad - Button3 - Clean out Baskets Sensor (Dev Pad Only)

                    If iostat = 0 Then

                        'Turn On Clean Up Baskets Sensor
                        CleanUpBaskets_Sensor_Active = True

                    Else

                        'Turn Off Clean Up Baskets Sensor
                        CleanUpBaskets_Sensor_Active = False

                    End If


                Case 5  'Dev Pad - Button4 - Remove Empty Tote (Dev Pad Only)

                    If iostat = 0 Then

                        'Turn On Remove Tote Sensor
                        RemoveTote_Sensor_Active = True

                    Else

                        'Turn Off Remove Tote Sensor
                        RemoveTote_Sensor_Active = False

                    End If


                Case 6  'Dev Pad - Button5 - Bean Buster Sensor (Dev Pad Only)

                    If iostat = 0 Then

                        'Turn On Bean Buster Sensor
                        Bean_Buster_Active = True

                    Else

                        'Turn Off Bean Buster Sensor
                        Bean_Buster_Active = False

                    End If


                Case 7 'Dev Pad - Button6 - Roast Sensor (Dev Pad Only)

                    If iostat = 0 Then

                        'Turn On Roast Sensor
                        Roast_Sensor_Active = True

                    Else

                        'Turn Off Roast Sensor
                        Roast_Sensor_Active = False

                    End If


                Case 8 'Dev Pad - Button7 - Material Handling (Dev Pad Only)

                    If iostat = 0 Then

                        'Turn On Hand Hold Sensor
                        Hand_Hold_Active = True

                    Else

                        'Turn Off Hand Hold Sensor
                        Hand_Hold_Active = False

                    End If


                Case 9 'Dev Pad - Button8 - Billet Conveyor (Dev Pad Only)

                    If iostat = 0 Then

                        'Turn On Billet Conveyor Sensor
                        Billet_Conveyor_Active = True

                    Else

                        'Turn Off Billet Conveyor Sensor
                        Billet_Conveyor_Active = False


                    End If

            End Select

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Warning, "DigitalInput", "", ex.Message & vbNewLine & ex.ToString)
        End Try

    End Sub

    ' Name:     IO_Status_Update
    ' Purpose:  Handles input state reported by the Digital Input module

    Private Sub IO_Status_Update(ByVal ct As InputChange)

        AppLogger.LogMsg(LogLevel.Verbose, "IO_Status_Update", ct.Index, ct.State)

        'Check for bulk input change
        'To initialize I/O inputs
        If ct.Index = 255 And ct.State = 255 Then

            Dim i As Integer
            Dim IN_Bit As Byte = 0

            ' Bit i of InputRegister is handed to DigitalInput as input i, for inputs 0 to 9. For
            ' example, InputRegister &H5 gives input 0 = 1, input 1 = 0, input 2 = 1, and the rest
            ' 0.
            For i = 0 To 9
                'Get Bit State
                IN_Bit = (ct.InputRegister >> i) And &H1
                'Handle current bit state
                DigitalInput(i, IN_Bit)

            Next i

        End If

        'Handle Individual IO Change
        DigitalInput(ct.Index, ct.State)

    End Sub


#End Region 'IO Control

#Region "RFID Control"
    '*****************************************************************
    'Name:          CreateRfidControl
    'Purpose:       Creates an instance of the LLRP_Control
    '*****************************************************************
    ''' <summary>
    ''' Creates an instance of the LLRP_Control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateRfidControl()

        ' mRFIDCtrl is overwritten here. An instance still held is not shut down and keeps its
        ' handlers, so release it with ShutDownLLRPControl before calling this.
        mRFIDCtrl = New LLRPControl(
            App.Configuration.Impinj_Reader_Address)

        'Create Reader Mode Object
        Dim setRFIDReaderMode As New LLRPControl.RFIDMode()

        'Cycle through settings established in Config Screen
        Select Case App.Configuration.RFID_ReaderMode

            ' The configuration strings must match these Case labels exactly, and any other text
            ' falls to Case Else. The same applies to the search mode and session below.
            Case "High Performance"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.MaxThroughput

            Case "Max Performance"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.HybridMode

            Case "Dense Reader M4"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.DenseReader_M4

            Case "Dense Reader M8 Hybrid"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.DenseReader_M8

            Case "Max Miller"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.MaxMiller

            Case "Auto Set"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet

            Case "AutoSet Static"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet_Statid

            Case "AutoSet Static Fast"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet_Static_Fast

            Case "AutoSet Static DRM"

                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet_Static_DRM

            Case Else

                'Default to "Auto Set"
                setRFIDReaderMode.ReaderMode = LLRPControl.RFIDMode.RFIDModeIdentifier.AutoSet

        End Select

        'Cycle through SearchMode settings
        Select Case App.Configuration.RFID_SearchMode

            Case "Reader Selected"

                setRFIDReaderMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Reader_Selected

            Case "Single Target"

                setRFIDReaderMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Single_Target

            Case "Dual Target"

                setRFIDReaderMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Dual_Target

            Case "Singularion"

                setRFIDReaderMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Single_Target_With_Suppression

            Case Else

                setRFIDReaderMode.SearchMode = LLRPControl.RFIDMode.RFIDSearchMode.Single_Target

        End Select

        'Cycle through Session settings
        Select Case App.Configuration.RFID_Session

            Case "Session0"

                setRFIDReaderMode.Session = LLRPControl.RFIDMode.RFIDSession.Session0

            Case "Session1"

                setRFIDReaderMode.Session = LLRPControl.RFIDMode.RFIDSession.Session1

            Case "Session2"

                setRFIDReaderMode.Session = LLRPControl.RFIDMode.RFIDSession.Session2

            Case "Session3"

                setRFIDReaderMode.Session = LLRPControl.RFIDMode.RFIDSession.Session3

            Case Else

                setRFIDReaderMode.Session = LLRPControl.RFIDMode.RFIDSession.Session1

        End Select

        'Define the Reader Mode 
        mRFIDCtrl.SetRFIDConfig(setRFIDReaderMode.ReaderMode,
                                setRFIDReaderMode.Session,
                                setRFIDReaderMode.SearchMode)
        '************************************************************
        'Add Handlers for RFID Events
        AddHandler mRFIDCtrl.ConnectionStatusChanged, AddressOf LLRP_ConnectionStatusChanged
        ' The handlers are attached before Start so that the first connection and status events
        ' reach this form.
        AddHandler mRFIDCtrl.StatusChange, AddressOf LLRP_StatusChanged
        AddHandler mRFIDCtrl.TagsObserved, AddressOf LLRP_TagObservations

        'Starts Research for LLRP Reader
        mRFIDCtrl.Start()

        'Sets the Startup-connecting flag (so the initial indeterminate and possible errors
        'from the LLRP connection won't live as message boxes forever or cycle us into an
        'unending re-connect loop.  This flag is turned off when/as soon as connection
        'to the reader has been established, through the LLRP_ConnectionStatusChanged()
        'event handler sub.
        mReaderCanError = True
        ' The 15000 ms startup window restarts with every new control, so each rebuild gives the
        ' reader a fresh period before it is shown as not connected.
        tmrReaderStartupExpire.Enabled = True

    End Sub

    '*****************************************************************
    'Name:          ShutDownLLRPControl
    'Purpose:       Shuts down the LLRPController
    '*****************************************************************
    ''' <summary>
    ''' Shuts down the LLRPController
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShutDownLLRPControl()

        Try
            If mRFIDCtrl IsNot Nothing Then

                'Deactivate Event Handlers 
                RemoveHandler mRFIDCtrl.ConnectionStatusChanged, AddressOf LLRP_ConnectionStatusChanged
                ' The handlers come off first so that no event from the stopping control reaches
                ' the form.
                RemoveHandler mRFIDCtrl.StatusChange, AddressOf LLRP_StatusChanged
                RemoveHandler mRFIDCtrl.TagsObserved, AddressOf LLRP_TagObservations

                ' These calls run on the UI thread and block it for at least 2.5 s, and up to 4.5
                ' s plus the final Shutdown.
                mRFIDCtrl.ShutdownWithWait(2000)
                System.Threading.Thread.Sleep(2500)
                If mRFIDCtrl.IsRunning Then
                    mRFIDCtrl.Shutdown()
                End If
            End If
            ' This is not reached when the shutdown throws, and mRFIDCtrl then keeps the old
            ' instance.
            mRFIDCtrl = Nothing
        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "m_control (ShutDownLLRPControl): ", ex.Message & vbNewLine & ex.ToString)
        End Try

    End Sub

    '*****************************************************************
    'Name:          LLRP_ConnectionStatusChanged
    'Purpose:       Determine if LLRP Reader is connected
    '*****************************************************************
    ''' <summary>
    ''' Connection Status Update for LLRP Controller Connection to 
    ''' the Impinj RFID Reader 
    ''' </summary>
    ''' <param name="isConnected">boolean</param>
    ''' <remarks></remarks>
    Private Sub LLRP_ConnectionStatusChanged(ByVal isConnected As Boolean)

        Try


            ' When the event is raised off the UI thread, BeginInvoke queues this method there
            ' with the same argument and returns at once.
            If Me.InvokeRequired = True Then
                Me.BeginInvoke(New LLRPControl.ConnectionStatusChangedDelegate(AddressOf LLRP_ConnectionStatusChanged), isConnected)
                Exit Sub
            End If

            'The GUI is only updated from the UI thread; the invoke above
            'moves the call there to avoid cross-threaded GUI changes.
            mRFIDCtrl_isConnected = isConnected

            AppLogger.LogMsg(LogLevel.Info, "LLRP_ConnectionStatusChanged", mRFIDCtrl_isConnected.ToString)

            If isConnected Then

                ' After a disconnect, a reconnect rebuilds the control instead of reusing it.
                If mReaderWasDisconnected Then

                    Call ShutDownLLRPControl()
                    Call CreateRfidControl()
                    ' The flag is cleared after the rebuild. A connect event from the new control
                    ' that is marshalled through BeginInvoke runs after this handler returns and
                    ' sees False, so it does not rebuild again.
                    mReaderWasDisconnected = False

                End If

                If G120IOModule IsNot Nothing AndAlso G120IOModule.IsRunning AndAlso App.Configuration.UserG120 Then

                    ' Stack light: green when both the reader and the core client are up, amber
                    ' when the reader is connected but the core client is not running, red when
                    ' the reader is down.
                    If mCoreClient IsNot Nothing AndAlso _
                        mCoreClient.IsRunning Then

                        G120IOModule.SetSLAmber(False)
                        G120IOModule.SetSLRed(False)
                        G120IOModule.SetSLGreen(True)


                    Else
                        G120IOModule.SetSLAmber(True)
                        G120IOModule.SetSLRed(False)
                        G120IOModule.SetSLGreen(False)

                    End If

                End If

                lblReaderStatus.Text = String.Format(lblReaderStatus.Tag.ToString(), "Connected")
                lblReaderStatus.BackColor = Color.LimeGreen

                lblRFIDState.BackColor = Color.LimeGreen

                'Reset our expectation--we're connected now
                tmrReaderStartupExpire.Enabled = False

                'Only update Antennas if the WebAPI is already connected 
                If mCoreClient IsNot Nothing Then
                    ' Antennas are pushed only when the core client is connected. Otherwise
                    ' Handle_AuthChanged does it after authentication.
                    If mCoreClient.IsConnected Then
                        Call UpdateAntennas()
                    End If
                End If


                ' A later disconnect re-arms the expiry timer only if this was set.
                ReaderConnectionStatusWasConnected = True
            Else

                lblReaderStatus.Text = String.Format(lblReaderStatus.Tag.ToString(), "Not Connected")
                lblReaderStatus.BackColor = Color.Red

                lblRFIDState.BackColor = Color.Red

                mReaderWasDisconnected = True

                If G120IOModule IsNot Nothing AndAlso G120IOModule.IsRunning AndAlso App.Configuration.UserG120 Then

                    G120IOModule.SetSLRed(True)
                    G120IOModule.SetSLAmber(False)
                    G120IOModule.SetSLGreen(False)

                End If

                'If, and only if, we had previously been connected,
                'then we can light back up the expiration timer here.
                'We can't just do it randomly; a startup of the reader
                'could, in fact, take longer than the timer interval.  But if we
                'have _already_ been connected AND THEN disconnected,
                'that means the reader is probably _off_ and we want to
                'enable this back on.
                If ReaderConnectionStatusWasConnected Then
                    tmrReaderStartupExpire.Enabled = True
                    ReaderConnectionStatusWasConnected = False

                    AppLogger.LogMsg(LogLevel.Info, "LLRP_ConnectionStatusChanged (from IsConnected)", ReaderConnectionStatusWasConnected.ToString)

                End If
            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "LLRP_ConnectionStatusChanged  Error", ex.Message & vbNewLine & ex.ToString)
        End Try

    End Sub

    '****************************************************************
    'Name:          LLRP_StatusChanged(sender, StateCode)
    'Purpose:       Sends the current state of the LLRPController

    ''' <summary>
    ''' Event handler sub for taking actions (namely, update the gui)
    ''' based on the LLRPController's CtrlState changing.  Makes sure
    ''' to update the GUI from within the GUI (main) thread.
    ''' </summary>
    ''' <param name="sender">LLRPControl that's reporting the
    ''' changed status.</param>
    ''' <param name="StateCode">The new state code of the Impinj
    ''' LLRPControl object that changed.  See LLRPControl.CtrlState for possible
    ''' values it can take.</param>
    ''' <remarks></remarks>
    Private Sub LLRP_StatusChanged(ByVal sender As LLRPControl, ByVal StateCode As LLRPControl.CtrlState)

        Try

            If Me.InvokeRequired = True Then

                '1) Make this method the same signature as the
                'OnCtrlStateChanged event handler...
                Me.BeginInvoke(New LLRPControl.StatusChangeDelegate(AddressOf LLRP_StatusChanged), sender, StateCode)
                Exit Sub
                '2) ..as that allows us to _just_call_this_sub_ here from
                'within itself, but with the needed ability to change the
                'value of the lblText on the GUI without cross-threading errors.
            End If

            ' Status events are ignored once mRFIDCtrl has been released.
            If mRFIDCtrl Is Nothing Then
                Exit Sub
            End If

            Dim isConnected As Boolean = mRFIDCtrl.IsConnected

            'Update the form appropriately.
            RFIDCtrlState = StateCode
            ' lblRFIDState.Tag holds "RFID State : {0}", giving text such as "RFID State :
            ' Running".
            lblRFIDState.Text = String.Format(lblRFIDState.Tag.ToString(), StateCode.ToString())

            'update the text within lblRFIDState
            If lblRFIDState.Text.Contains("Idle0") Then
                ' A state whose text contains "Idle0" is shown as plain "Idle".
                lblRFIDState.Text = String.Format(lblRFIDState.Tag.ToString(), "Idle")
            End If


            'Update the back colors for these labels based on our
            'found status.
            If isConnected Then
                Select Case RFIDCtrlState

                    Case LLRPControl.CtrlState.Idle
                        lblRFIDState.BackColor = Color.LimeGreen

                    Case LLRPControl.CtrlState.Faulted
                        lblRFIDState.BackColor = Color.Red

                    Case LLRPControl.CtrlState.Running
                        lblRFIDState.BackColor = Color.LimeGreen

                    Case Else
                        'don't change its colors
                End Select
            Else

                Dim Procs() As Process = Process.GetProcessesByName("DorreLio.Visibility")

                'Shuts down windowless instances of the application
                For Each proc As Process In Procs

                    If proc.MainWindowTitle = "" Then
                        proc.Kill()
                    End If

                Next

            End If

            'If the WebAPI server isn't connected, try connecting it, but only if
            'we're currently showing an idle RFID Controller (status), as in, we've
            'not yet gotten far enough along that we're scanning tags.
            If isConnected AndAlso RFIDCtrlState = LLRPControl.CtrlState.Idle AndAlso mCoreClient Is Nothing Then
                ' The core client is created only once the reader is connected and Idle, and only
                ' if none exists. The reader's ActivationKey is used as the core auth key.
                ConnectCore(mRFIDCtrl.ActivationKey)
            End If

            mRFIDCtrl_isConnected = isConnected


        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "LLRP_StatusChanged (Control State Error) ", ex.Message & vbNewLine & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Pulls the Antenna List
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateAntennas()

        ' With no running reader this returns early, and mAntennas keeps its previous value, which
        ' is Nothing before the first successful call. Every scan start requires mAntennas.Count >
        ' 0.
        If mRFIDCtrl Is Nothing OrElse Not mRFIDCtrl.IsRunning Then

            Exit Sub

        End If

        mRFIDCtrl.ClearAntennaConfiguration()

        mRFIDCtrl.SetAntennaConfiguration(1, App.Configuration.Ant1Enabled, App.Configuration.Ant1TxPower_dBm, App.Configuration.Ant1RxSens_dBm)
        mRFIDCtrl.SetAntennaConfiguration(2, App.Configuration.Ant2Enabled, App.Configuration.Ant2TxPower_dBm, App.Configuration.Ant2RxSens_dBm)
        mRFIDCtrl.SetAntennaConfiguration(3, App.Configuration.Ant3Enabled, App.Configuration.Ant3TxPower_dBm, App.Configuration.Ant3RxSens_dBm)
        mRFIDCtrl.SetAntennaConfiguration(4, App.Configuration.Ant4Enabled, App.Configuration.Ant4TxPower_dBm, App.Configuration.Ant4RxSens_dBm)
        mRFIDCtrl.SetAntennaConfiguration(5, App.Configuration.Ant5Enabled, App.Configuration.Ant5TxPower_dBm, App.Configuration.Ant5RxSens_dBm)
        ' ant 6-8 are custom RPU gates
        mRFIDCtrl.SetAntennaConfiguration(9, App.Configuration.Ant6Enabled, App.Configuration.Ant6TxPower_dBm, App.Configuration.Ant6RxSens_dBm)
        ' Configured antennas 6 to 8 go to ports 9, 17 and 25, which is 1 + 8 × (n − 5); antenna 7
        ' gives 1 + 16 = 17.
        mRFIDCtrl.SetAntennaConfiguration(17, App.Configuration.Ant7Enabled, App.Configuration.Ant7TxPower_dBm, App.Configuration.Ant7RxSens_dBm)
        mRFIDCtrl.SetAntennaConfiguration(25, App.Configuration.Ant8Enabled, App.Configuration.Ant8TxPower_dBm, App.Configuration.Ant8RxSens_dBm)

        'Update list of enabled antennas, as configured on the Reader
        mAntennas = mRFIDCtrl.GetAntennaList()

    End Sub

    ''' <summary>
    ''' Process incoming Tag Observations
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="newList"></param>
    ''' <remarks></remarks>
    Private Sub LLRP_TagObservations(ByVal sender As Object, ByVal newList As ArrayList)

        Dim PointofFailure As Integer = 0

        Try

            If Me.InvokeRequired = True Then
                'In this one we must invoke in order to change the GUI from
                'within the UI thread to avoid cross-posting errors.
                Me.BeginInvoke(New LLRPControl.TagObservedDelegate(AddressOf LLRP_TagObservations), sender, newList)
                Exit Sub
            End If

            Dim TagTest As DorreLio128 = Nothing

            'Process tag observations
            'This triggers when a tag is received
            If (newList.Count > 0) And mCoreAuthenticated And mScanning Then

                ' The loop runs inside the Try, so an exception on one tag ends processing of the
                ' rest of this batch. PointofFailure records how far the failing tag got and picks
                ' the message shown in the Catch.
                For Each tagObservation As LLRPControl.TagActivity In newList
                    PointofFailure = 0
                    Dim strCabineNumber As String = ""
                    ' The tag manager sees every EPC, including ones that fail the DorreLio128
                    ' conversion below. Only a NewTag result is shown and posted.
                    Dim AddTagResult As TagManager.TagStatus = mTagMgr.AddTag(tagObservation.EPCTag.GetHexStringFull())
                    PointofFailure = 1

                    If AddTagResult = TagManager.TagStatus.NewTag Then

                        'Check for Tag design
                        TagTest = DorreLio128.TryConvertTagHexToDorreLio128(tagObservation.EPCTag.GetHexStringFull())

                        If TagTest Is Nothing Then
                            Continue For
                        End If

                        PointofFailure = 2

                        ' Don't re-add the tag if we already know about it
                        If mTagData.TagData.Rows.Find(tagObservation.EPCTag.GetHexStringFull()) IsNot Nothing Then
                            Continue For
                        End If

                        Dim TagTypeText As String = ""
                        Select Case TagTest.TagType
                            Case CabineTRACK.DorreLio.TagStructure.Tag_Types.Console
                                TagTypeText = "CONS"
                            Case CabineTRACK.DorreLio.TagStructure.Tag_Types.StationAndValet
                                TagTypeText = "STAT"
                            Case CabineTRACK.DorreLio.TagStructure.Tag_Types.Alarm
                                TagTypeText = "ALRM"
                            Case CabineTRACK.DorreLio.TagStructure.Tag_Types.Handset
                                TagTypeText = "HAND"
                            ' Type 15 is matched by its number. Any other unlisted type shows
                            ' TagType.ToString().
                            Case 15
                                TagTypeText = "ARRY"
                            Case Else
                                TagTypeText = TagTest.TagType.ToString()
                        End Select

                        PointofFailure = 3
                        ' We're certain it's not there, so we add it

                        Dim drRow As Global.DorreLio.Visibility.dsTagData.TagDataRow = mTagData.TagData.NewTagDataRow
                        drRow._Id = tagObservation.EPCTag.GetHexStringFull()

                        drRow.JobNbr = TagTest.JobNbr
                        drRow._Assembly = TagTest.AssemblyPrefix.ToString & TagTest.AssemblySuffix
                        drRow.Component = TagTest.Component
                        drRow.Type = TagTypeText
                        ' Height is whole inches plus 32nds. HeightIN 30 with Height32nd 12 gives
                        ' 30 + 12/32 = 30.375. The division is floating-point. An odd number of
                        ' 32nds needs five decimals, so rounding to four places changes it: 30 +
                        ' 1/32 = 30.03125 rounds half-to-even to 30.0312.
                        drRow.Height = CDec(TagTest.HeightIN + (TagTest.Height32nd / 32))
                        drRow.Height = Decimal.Round(drRow.Height, 4)
                        ' Width follows the same rule as Height. WidthIN 15 with Width32nd 8 gives
                        ' 15.25.
                        drRow.Width = CDec(TagTest.WidthIN + (TagTest.Width32nd / 32))
                        drRow.Width = Decimal.Round(drRow.Width, 4)

                        drRow.EndEdit()
                        mTagData.TagData.AddTagDataRow(drRow)
                        ' AcceptChanges right after the add leaves the new row Unchanged, the same
                        ' state Clear followed by AcceptChanges leaves elsewhere.
                        mTagData.TagData.AcceptChanges()

                        'from tag add to the dataset to the first line and update label
                        gvTags.MoveLast()
                        lblTagCount.Text = String.Format(lblTagCount.Tag.ToString(), gvTags.RowCount)
                        lblTagCount.Left = (Me.Width / 2) - (lblTagCount.Width / 2)
                        'stop the count reset timer, now that we have a tag
                        If tmrCountResetCheck.Enabled = True Then
                            ' A new tag stops the count-reset countdown. tmrDisableReadDelay_Tick
                            ' starts it again when reading stops, so the list clears
                            ' Time_Reset_Count seconds after the last scan ends.
                            tmrCountResetCheck.Enabled = False
                        End If

                        PointofFailure = 4
                        'Post Tag Observation to the OBS table in DorreLio

                        gvTags.RefreshData()

                        ' The row is already on screen before this post. If LogObservation fails,
                        ' the tag stays listed and the Catch runs with PointofFailure 4.
                        Dim myObservation As New Observation(Now,
                                                     tagObservation.EPCTag,
                                                     tagObservation.SerializedTIDString(),
                                                     tagObservation.Antenna,
                                                     tagObservation.RSSI.ToString(),
                                                     App.Configuration.StationName,
                                                     strCabineNumber,
                                                     Observation.ObservationType.Inventory,
                                                     tagObservation.Antenna,
                                                     TagTest.FilterValue,
                                                     0,
                                                     "",
                                                     "")

                        'Added to designate specific Tag Type when intializing DorreLio128 
                        myObservation.TagType = TagTest.TagType

                        'publish the observations
                        mCoreClient.LogObservation(myObservation)

                    End If

                Next   ' tagObservation

            End If

        Catch ex As Exception
            If App.Configuration.MsgToggle Then
                Select Case PointofFailure
                    Case 0
                        NorthernApex.Windows.Forms.BigMessageBox.Show("Antenna is outside of normal read range. This tag will be ignored.",
                                           "Berective Action",
                                           MessageBoxButtons.OK,
                                           MessageBoxIcon.Warning,
                                           MessageBoxDefaultButton.Button1)

                    Case 1
                        NorthernApex.Windows.Forms.BigMessageBox.Show("Antenna successfully concluded its read cycle, but no Tag Observation was initiated. Canceling Observation.",
                                           "Berective Action",
                                           MessageBoxButtons.OK,
                                           MessageBoxIcon.Warning,
                                           MessageBoxDefaultButton.Button1)

                    Case 2
                        NorthernApex.Windows.Forms.BigMessageBox.Show("Tag Observation failed to return a Tag Type response from DorreLio128 Factory Service" & vbNewLine &
                                           "Possible tag design change",
                                           "Berective Action",
                                           MessageBoxButtons.OK,
                                           MessageBoxIcon.Warning,
                                           MessageBoxDefaultButton.Button1)

                    Case 3
                        NorthernApex.Windows.Forms.BigMessageBox.Show("Tag Observation failed to create a new row with dsTagData.TagDataDataTable .NewTagDataRow",
                                           "Berective Action",
                                           MessageBoxButtons.OK,
                                           MessageBoxIcon.Warning,
                                           MessageBoxDefaultButton.Button1)
                    Case 4
                        NorthernApex.Windows.Forms.BigMessageBox.Show("Tag Observation Inbound was not accepted by DorreLio Service" & vbNewLine &
                                           "Possible loss of network connection or invalid login handshake",
                                           "Berective Action",
                                           MessageBoxButtons.OK,
                                           MessageBoxIcon.Warning,
                                           MessageBoxDefaultButton.Button1)
                End Select
            End If

            AppLogger.LogMsg(LogLevel.Error, "LLRP_TagObservations (Tag Reading Error)", ex)

        End Try

    End Sub

#End Region 'RFID Control

#Region "DorreLio Core Control"

    ''' <summary>
    ''' Create instance of Client Connection to EndPoint 
    ''' and initiates client connection to DorreLio.Core
    ''' </summary>
    ''' <param name="authKey"></param>
    ''' <remarks></remarks>
    Private Sub ConnectCore(ByVal authKey As String)

        Try

            'Shutdown the current connection (if any) to core before creating the new one
            If mCoreClient IsNot Nothing Then
                ' ShutdownCore blocks the UI thread for at least 2.5 s.
                ShutdownCore()
            End If

            mCoreClient = New CoreClientControl(App.Configuration.CoreEndPointName, authKey)

            'Handler to check if connected to DorreLio.Core
            AddHandler mCoreClient.ConnectionStatusChanged, AddressOf Handle_ClientState

            'Handler to check if invalid login at DorreLio.Core
            AddHandler mCoreClient.AuthenticationChanged, AddressOf Handle_AuthChanged

            ' The handlers are attached before Start so that the first connection and
            ' authentication results reach this form.
            mCoreClient.Start()

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "Core Connect Error", ex.Message & vbNewLine & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Shuts down intance of Client Connection to EndPoint
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShutdownCore()

        Try

            If mCoreClient IsNot Nothing Then

                ' The handlers are removed first so that the closing connection does not report
                ' back into the form.
                RemoveHandler mCoreClient.ConnectionStatusChanged, AddressOf Handle_ClientState
                RemoveHandler mCoreClient.AuthenticationChanged, AddressOf Handle_AuthChanged

                mCoreClient.ShutdownWithWait(2000)
                System.Threading.Thread.Sleep(2500)
                mCoreClient.Shutdown()

            End If

            mCoreClient = Nothing

            ' The label is set to Not Connected even when there was no client.
            lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString(), "Not Connected")
            lblCoreStatus.BackColor = Color.Red
            lblCoreStatus.ForeColor = Color.Black

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "Shutdown Core Error", ex.Message & vbNewLine & ex.ToString)
        End Try

    End Sub

    '****************************************************************
    'Name:          Handle_AuthChanged(sender, authKey)
    'Purpose:       Verifies that the RFID Reader activation key is valid
    '               without this handshake in order to begin reading cabinets

    ''' <summary>
    ''' Handles incoming messages of the DorreLio Client Connection
    ''' to the DorreLio.Core
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="authKey"></param>
    ''' <remarks>
    ''' Returns "Success" if connection is established, and 
    ''' Alert user to error and disable logging of observations if a 
    ''' connection to the core is unavailable.
    ''' </remarks>
    Private Sub Handle_AuthChanged(ByVal sender As Object, ByVal authKey As CoreAuthResponse)


        Try
            If Me.InvokeRequired Then
                Me.BeginInvoke(New CoreClientControl.AuthenticationChangedDelegate(AddressOf Handle_AuthChanged), sender, authKey)
                Exit Sub
            End If

            If authKey Is Nothing Then

                ' A null response is replaced by an Unknown error, so the code below always has an
                ' ErrMsg to read.
                authKey = New CoreAuthResponse(ErrorCode.Unknown, "Core Authority returned a Null")

            End If

            AppLogger.LogMsg(LogLevel.Info, "LL_P_Core Handle Auth Changed", authKey.ErrMsg.ToString)

            ' The Contains check keeps the text from being appended twice. It is appended with no
            ' separator.
            If mCoreConnected = False Then
                If authKey.ErrMsg.Contains("Connection has been closed") = False Then
                    authKey.ErrMsg += "Connection has been closed"
                End If
            End If

            ' mCoreAuthenticated gates LLRP_TagObservations, and observations are dropped while it
            ' is False.
            mCoreAuthenticated = Not authKey.IsError

            If mCoreAuthenticated And mCoreClient.IsConnected Then

                lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString(), "Connected")
                lblCoreStatus.BackColor = Color.LimeGreen
                lblCoreStatus.ForeColor = Color.Black

                If G120IOModule IsNot Nothing AndAlso _
                    G120IOModule.IsRunning AndAlso _
                            App.Configuration.UserG120 Then

                    G120IOModule.SetSLAmber(False)
                    G120IOModule.SetSLRed(False)
                    G120IOModule.SetSLGreen(True)

                End If

                'Synchronizing Antenna data for reader
                Call UpdateAntennas()

                ' need to start scanning if the reader started before the Web API connection
                If (Sensor1_Active Or Sensor2_Active) And mScanning = False Then

                    ' DigitalInput records a sensor as active even before the core is ready, so a
                    ' part already waiting starts its scan here.
                    If mRFIDCtrl IsNot Nothing AndAlso _
                             mRFIDCtrl.IsRunning AndAlso _
                                 mCoreClient IsNot Nothing AndAlso _
                                     mCoreClient.IsRunning AndAlso _
                                         mAntennas.Count > 0 Then

                        tmrDisableReadDelay.Enabled = False

                        mRFIDCtrl.EnableRead(LLRPControl.CtrlEventId.EnableRead)

                        btnClear.Enabled = False
                        mScanning = True
                        tmrStatusFlasher.Enabled = True

                    End If

                End If
                'Connection to DorreLio Core API failed
            Else

                lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString(), "Not Connected")
                lblCoreStatus.BackColor = Color.Red
                lblCoreStatus.ForeColor = Color.Black

                If G120IOModule IsNot Nothing AndAlso _
                    G120IOModule.IsRunning AndAlso _
                        App.Configuration.UserG120 Then

                    G120IOModule.SetSLRed(True)
                    G120IOModule.SetSLAmber(False)
                    G120IOModule.SetSLGreen(False)

                End If

            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "LL_P_Handle_AuthChanged  Error", ex.Message & vbNewLine & ex.ToString)
        End Try

    End Sub

    '****************************************************************
    'Name:          Handle_ClientState(sender, isConnected)
    'Purpose:       Verifies that the DorreLio Core Client is active
    '               without this validation the RFID Control will
    '               not return anything

    ''' <summary>
    ''' Check Connection Status of the DorreLio Core Client
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="isConnected"></param>
    ''' <remarks></remarks>
    Private Sub Handle_ClientState(ByVal sender As Object, ByVal isConnected As Boolean)

        Try
            If Me.InvokeRequired Then
                Me.BeginInvoke(New CoreClientControl.ConnectionStatusChangedDelegate(AddressOf Handle_ClientState), sender, isConnected)
                Exit Sub
            End If

            'Update Core Status to Log
            AppLogger.LogMsg(LogLevel.Info, "LL_P_Handle_ClientChanged", isConnected.ToString)
            ' On a disconnect this handler only records mCoreConnected, which Handle_AuthChanged
            ' later reads. Labels and lights are left unchanged.
            mCoreConnected = isConnected

            'If DorreLio core client is connected
            'Then show connection
            If mCoreConnected And mCoreClient.IsConnected Then

                lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString(), "Connected")
                lblCoreStatus.BackColor = Color.LimeGreen
                lblCoreStatus.ForeColor = Color.Black

                If G120IOModule IsNot Nothing AndAlso G120IOModule.IsRunning AndAlso App.Configuration.UserG120 Then

                    G120IOModule.SetSLAmber(False)
                    G120IOModule.SetSLRed(False)
                    G120IOModule.SetSLGreen(True)

                End If

            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "LL_P_Handle_ClientState_Changed  Error", ex.Message & vbNewLine & ex.ToString)
        End Try

    End Sub

#End Region 'DorreLio Core Control

#End Region 'DEV Methods

End Class
