' Shows one tagged component's observation history in a grid dialog. The constructor stores the
' core client, serial number and type, fills the header labels, binds the grid to a typed dataset
' and then loads the data at once. HandleGetObsInfo fetches observations by tag EPC, orders them
' newest first and turns each into a grid row, using GetReadableObsType for the type text. A
' pending flag keeps refreshes from overlapping. The close button ends the dialog with OK.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports NorthernApex
Imports NorthernApex.Logger
Imports NorthernApex.DorreLio.Core

Public Class FrmReportDetail

    Private tblInfo As dsTagData.TagDataDataTable
    Private dsInfo As dsTagData

    Private INSTATS As Boolean
    ''' <summary>
    ''' Set for the length of a refresh and cleared when it ends or fails.
    ''' </summary>
    Private bRunPending As Boolean
    Private coreClientCtrl As CoreClientControl
    Private serialNumber As String
    Private tagType As String
    Private bInitialized As Boolean

    Public Sub New(coreClient As CoreClientControl, id As String, jobNbr As String, assembly As String, component As String, type As String)

        InitializeComponent()

        coreClientCtrl = coreClient
        serialNumber = id
        tagType = type

        lblJobNum.Text = jobNbr
        lblAssembly.Text = assembly
        lblComponent.Text = serialNumber
        lblType.Text = tagType

        dsInfo = New dsTagData
        ' Binding to the "TagData" member means rows added to that table show up in the grid
        ' directly.
        gcReportDetailList.DataSource = dsInfo
        gcReportDetailList.DataMember = "TagData"

        ' The fetch runs before the form loads, and only if the core client is already running.
        HandleGetObsInfo()

    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ControlApp.LoadGridColumns(Me)
    End Sub
    Protected Sub HandleGetObsInfo()

        Try
            ' Skips the refresh while one is already running or the core client is missing or
            ' stopped.
            If Not bRunPending AndAlso coreClientCtrl IsNot Nothing AndAlso coreClientCtrl.IsRunning Then
                bRunPending = True

                Dim i As Integer = 1
                ' Clearing and then accepting changes starts each refresh from an empty table with
                ' no pending edits.
                dsInfo.TagData.Clear()
                dsInfo.TagData.AcceptChanges()
                Dim obsResponse As ObservationLogListResponse = Nothing

                Dim observationList As List(Of Observation) = New List(Of Observation)()

                ' The EPC is the serial number with a "C-" prefix. If the call returns False the
                ' list stays empty, so the grid shows no rows.
                If coreClientCtrl.GetObservationByTagEPC("C-" + serialNumber, obsResponse) Then
                    For Each obs As Observation In obsResponse.ObservationList
                        observationList.Add(obs)
                    Next

                End If
                ' An ascending sort followed by Reverse gives newest first: times 08:00, 09:00 and
                ' 10:00 become the rows with Id 1 = 10:00, Id 2 = 09:00 and Id 3 = 08:00.
                observationList.Sort(Function(x, y) x.ObservationTime.CompareTo(y.ObservationTime))
                observationList.Reverse()

                For Each observation In observationList
                    Dim obsType = GetReadableObsType(observation.ObsTypeAsString)

                    Dim newRow As dsTagData.TagDataRow = dsInfo.TagData.NewTagDataRow
                    newRow._Id = i
                    newRow.JobNbr = lblJobNum.Text

                    ' Station "Paint" with code "HOLD" becomes "Paint HOLD**". With code "ROUTED"
                    ' it becomes "Paint (routed)". A blank code leaves just the name.
                    If observation.Code1 = "ROUTED" Then
                        newRow.Station = observation.StationName & " (routed)"
                    ElseIf observation.Code1 <> "" Then
                        newRow.Station = observation.StationName + " " + observation.Code1 + "**"
                    Else
                        newRow.Station = observation.StationName
                    End If
                    newRow.ObsType = obsType
                    ' A zero antenna or RSSI counts as no reading and is shown blank.
                    If observation.Antenna = 0 Then
                        newRow.Antenna = ""
                    Else
                        newRow.Antenna = observation.Antenna
                    End If
                    If observation.RSSI = 0 Then
                        newRow.RSSI = ""
                    Else
                        newRow.RSSI = observation.RSSI
                    End If
                    ' A round trip through the sortable "s" format drops fractions of a second, so
                    ' 10:15:30.789 is stored as 10:15:30.
                    newRow.Timestamp = CDate(observation.ObservationTime.ToString("s"))

                    newRow.EndEdit()
                    dsInfo.TagData.AddTagDataRow(newRow)
                    i = i + 1
                Next

                ' Accepting changes marks the new rows as unchanged.
                dsInfo.TagData.AcceptChanges()
                bRunPending = False

            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Warning, "NA-WDC_FrmReportDetail.InitList:", ex)
            ' A failed fetch clears the flag as well, so it does not block later refreshes.
            bRunPending = False
        End Try

    End Sub


    ''' <summary>
    ''' Matching is exact and case-sensitive. Both unable-to-locate codes give the same text, and
    ''' any unlisted code gives "Unknown".
    ''' </summary>
    Private Function GetReadableObsType(obsTypeCode As String) As String

        Dim readable As String = ""
        Select Case obsTypeCode
            Case "UNABLE_TO_LOCATE"
                readable = "Unable to Locate"
            Case "UNABLE_TO_LOCATE_SHIPPABLE"
                readable = "Unable to Locate"
            Case "SHIPPED"
                readable = "Shipped"
            Case "PICKED_UP"
                readable = "Picked Up"
            Case "LOCATED"
                readable = "Located"
            Case "ROUTED"
                readable = "Routed"
            Case "ARRIVED"
                readable = "Arrived"
            Case "CUSTOM1"
                readable = "Custom1"
            Case "CUSTOM2"
                readable = "Custom2"
            Case Else
                readable = "Unknown"
        End Select
        Return readable
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
