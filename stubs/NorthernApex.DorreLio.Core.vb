' Stand-in for the DorreLio Core server and its client library (NorthernApex.DorreLio.Core and
' NorthernApex.DorreLio.v2.DAL), which cannot be had here. The server is a
' store in the running program's memory, one for the process; its data is gone when the program
' ends. The sign-in is a plain stand-in for a sign-in service: any key passes, an empty one fails.
Imports System.Threading
Imports CabineTRACK.DorreLio.TagStructure
Imports NorthernApex.DorreLio.v2.DAL

Namespace NorthernApex.DorreLio.v2.DAL

    ''' <summary>What the core knows of one tagged part.</summary>
    Public Class AssetMaster
        Public Property RFIDEPC As String
        Public Property JobNbr As String
        Public Property Assembly As String
        Public Property Component As String
        Public Property Type As String
        Public Property Height As Decimal
        Public Property Width As Decimal
        Public Property LastSeenStation As String
        Public Property LastSeen As Date
        Public Property LoadStatus As String
    End Class

    Public Class AssetMstrListResponse
        Public Property AssetList As New List(Of AssetMaster)
    End Class

End Namespace

Namespace NorthernApex.DorreLio.Core

    Public Enum ErrorCode
        Success
        Unknown
    End Enum

    Public Class CoreAuthResponse

        Private ReadOnly mCode As ErrorCode

        Public Sub New(code As ErrorCode, message As String)
            mCode = code
            ErrMsg = message
        End Sub

        Public Property ErrMsg As String

        Public ReadOnly Property IsError As Boolean
            Get
                Return mCode <> ErrorCode.Success
            End Get
        End Property

    End Class

    ''' <summary>One sighting of a tag, as a station posts it to the core.</summary>
    Public Class Observation

        Public Enum ObservationType
            Inventory
        End Enum

        Private ReadOnly mObsType As ObservationType

        ''' <summary>
        ''' The TID, the reader's name for the part, the read point, the filter value and the count are
        ''' taken as a station sends them; this store keeps only what is read back.
        ''' </summary>
        Public Sub New(observationTime As Date, epc As EpcTag, tid As String, antenna As Integer, rssi As String,
                       stationName As String, partName As String, obsType As ObservationType, readPoint As Integer,
                       filterValue As Integer, count As Integer, code1 As String, code2 As String)
            Me.ObservationTime = observationTime
            TagName = "C-" & epc.GetHexStringFull()
            Me.Antenna = antenna
            Me.RSSI = CDbl(rssi)
            Me.StationName = stationName
            mObsType = obsType
            Me.Code1 = code1
        End Sub

        ''' <summary>The core's name for the tag: "C-" and its EPC.</summary>
        Friend ReadOnly Property TagName As String
        Public Property TagType As Integer
        Public ReadOnly Property ObservationTime As Date
        Public ReadOnly Property StationName As String
        Public ReadOnly Property Antenna As Integer
        Public ReadOnly Property RSSI As Double
        Public ReadOnly Property Code1 As String

        ''' <summary>The observation type's name in capitals.</summary>
        Public ReadOnly Property ObsTypeAsString As String
            Get
                Return mObsType.ToString().ToUpperInvariant()
            End Get
        End Property

    End Class

    Public Class ObservationLogListResponse
        Public Property ObservationList As New List(Of Observation)
    End Class

    Public Class CoreClientControl

        Public Delegate Sub ConnectionStatusChangedDelegate(sender As Object, isConnected As Boolean)
        Public Delegate Sub AuthenticationChangedDelegate(sender As Object, response As CoreAuthResponse)

        Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
        Public Event AuthenticationChanged As AuthenticationChangedDelegate

        ''' <summary>The server's observations: one store for the process.</summary>
        Private Shared ReadOnly Store As New List(Of Observation)

        Private ReadOnly mAuthKey As String
        Private mThread As Thread
        Private mRunning As Boolean
        Private mConnected As Boolean

        Public Sub New(endPointName As String, authKey As String)
            mAuthKey = authKey
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return mConnected
            End Get
        End Property

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return mRunning
            End Get
        End Property

        ''' <summary>Connects on a thread of its own, then signs in with the key.</summary>
        Public Sub Start()
            mRunning = True
            mThread = New Thread(AddressOf Connect) With {.IsBackground = True, .Name = "CoreClientControl"}
            mThread.Start()
        End Sub

        Public Sub Shutdown()
            mRunning = False
            mConnected = False
        End Sub

        Public Sub ShutdownWithWait(waitMs As Integer)
            Shutdown()
            If mThread IsNot Nothing Then mThread.Join(waitMs)
        End Sub

        Private Sub Connect()
            mConnected = True
            RaiseEvent ConnectionStatusChanged(Me, True)
            Dim response As CoreAuthResponse
            If String.IsNullOrEmpty(mAuthKey) Then
                response = New CoreAuthResponse(ErrorCode.Unknown, "Sign-in refused: no authentication key was given")
            Else
                response = New CoreAuthResponse(ErrorCode.Success, "Success")
            End If
            RaiseEvent AuthenticationChanged(Me, response)
        End Sub

        Public Sub LogObservation(observation As Observation)
            If Not mConnected Then Return
            SyncLock Store
                Store.Add(observation)
            End SyncLock
        End Sub

        ''' <summary>The observations of the tag the core names tagName ("C-" and its EPC).</summary>
        Public Function GetObservationByTagEPC(tagName As String, ByRef response As ObservationLogListResponse) As Boolean
            If Not mConnected Then Return False
            response = New ObservationLogListResponse()
            SyncLock Store
                response.ObservationList.AddRange(Store.Where(Function(o) o.TagName = tagName))
            End SyncLock
            Return True
        End Function

        ''' <summary>One asset for each tag in the store whose DorreLio128 job number is jobNbr.</summary>
        Public Function AssetMaster_GetByJobNbr(jobNbr As String, ByRef response As AssetMstrListResponse) As Boolean
            If Not mConnected Then Return False
            response = New AssetMstrListResponse()
            Dim tags As List(Of IGrouping(Of String, Observation))
            SyncLock Store
                tags = Store.GroupBy(Function(o) o.TagName).ToList()
            End SyncLock
            For Each tag As IGrouping(Of String, Observation) In tags
                Dim epc As String = tag.Key.Substring(2)
                Dim layout As DorreLio128 = DorreLio128.TryConvertTagHexToDorreLio128(epc)
                If layout Is Nothing OrElse layout.JobNbr <> jobNbr Then Continue For
                Dim newest As Observation = tag.OrderBy(Function(o) o.ObservationTime).Last()
                response.AssetList.Add(New AssetMaster With {
                    .RFIDEPC = epc,
                    .JobNbr = layout.JobNbr,
                    .Assembly = layout.AssemblyPrefix & layout.AssemblySuffix,
                    .Component = layout.Component,
                    .Type = CInt(layout.TagType).ToString(),
                    .Height = layout.HeightIN + CDec(layout.Height32nd / 32),
                    .Width = layout.WidthIN + CDec(layout.Width32nd / 32),
                    .LastSeenStation = newest.StationName,
                    .LastSeen = newest.ObservationTime,
                    .LoadStatus = ""})
            Next
            Return True
        End Function

    End Class

End Namespace
