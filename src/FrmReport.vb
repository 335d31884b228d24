Imports Westwind.Utilities
Imports NorthernApex
Imports NorthernApex.Logger

Imports NorthernApex.DorreLio.v2.DAL
Imports NorthernApex.DorreLio.Core

Imports NorthernApex.Windows
Imports NorthernApex.Windows.Forms


Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen


Public Class FrmReport

#Region "Form Scope Variables"

    Private dsDB_TagData As dsTagData.TagDataDataTable
    Private dsPjMgmtReport As dsTagData
    ''' <summary>
    ''' Blocks a second submission while one is still filling the grid.
    ''' </summary>
    Private _InEditMode As Boolean = False
    ''' <summary>
    ''' Shared by the Enter key and the Search button, so only one of them starts a submission at a
    ''' time.
    ''' </summary>
    Private _InjobNbrHandlingMode As Boolean = False
    Private CoreClientCtrl As CoreClientControl
    Private _strDefault As String = CRI_String(17112)
    Private _bDefault As Boolean = False


#End Region

    ''' <summary>
    ''' Rebinds the grid to a new dsTagData instead of the designer's binding source.
    ''' </summary>
    Public Sub New(CoreCtrl As CoreClientControl)

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.CoreClientCtrl = CoreCtrl

        ' Create a new DataSet including the tables and relations
        dsPjMgmtReport = New dsTagData

        ' Point the report grid to the DataTable in the DataSet
        gcReportList.DataSource = dsPjMgmtReport
        ' Must name the TagData table in dsTagData, or the grid shows no columns.
        gcReportList.DataMember = CRI_String(1188)

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ControlApp.ShowSplash(Me)
    End Sub


    ' Handle the KeyPress event of txtJobNum to detect the Enter key press
    Private Sub txtJobNum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJobNum.KeyPress
        Try

            ' Check if the pressed key is Enter
            If e.KeyChar = CChar(vbCr) Then

                ' To avoid TextChanged firing before KeyPress completes
                If Not _InjobNbrHandlingMode Then
                    _InjobNbrHandlingMode = True
                    HandleJobNumberSubmission()
                    _InjobNbrHandlingMode = False
                End If

            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, CRI_String(17134), Me.Text, ex.Message & CRI_String(2000) & ex.ToString)
        End Try
    End Sub

    Protected Sub HandleJobNumberSubmission()

        If CRI_Bool(124) Then Exit Sub

        Try

            ' To avoid TextChanged firing before KeyPress completes
            If Not _InEditMode Then

                ' Check if the ThreadManager is running
                If CoreClientCtrl IsNot Nothing AndAlso CoreClientCtrl.IsRunning Then
                    ' Set only when the controller is running. It is reset after the Catch, so a
                    ' logged failure still leaves the form usable.
                    _InEditMode = True

                    ' Clear existing data in the data grid and dataset
                    dsPjMgmtReport.TagData.Clear()
                    ' Committing right after Clear leaves no deleted rows pending in the table.
                    dsPjMgmtReport.TagData.AcceptChanges()

                    ' Get the job number entered in one of the controls
                    Dim strInJobNumber As String = txtJobNum.Text ' Assuming txtJobNum is an input field where the job number is entered

                    ' Create a response object to hold the fetched data
                    Dim assetResponse As AssetMstrListResponse = Nothing

                    ' Fetch the asset data for the job number
                    If CoreClientCtrl.AssetMaster_GetByJobNbr(strInJobNumber, assetResponse) Then

                        ' An empty list adds no rows and leaves the grid empty.
                        For Each assElem As AssetMaster In assetResponse.AssetList

                            ' An empty Assembly gives an empty last character.
                            Dim lastDigit As String = Strings.Right(assElem.Assembly, 1)

                            ' Team says there's some missing types from MES
                            If (assElem.Type = "") OrElse (assElem.Type.Length <= 2) Then
                                If lastDigit = CRI_String(17234) Then
                                    ' The integer is converted to the string "1", which is the
                                    ' form CnvType matches.
                                    assElem.Type = 1
                                ElseIf lastDigit = CRI_String(17240) Then
                                    assElem.Type = 3
                                ElseIf lastDigit = CRI_String(17246) Then
                                    assElem.Type = 2
                                Else
                                    ' Falls back to code 15 when the last character matches none
                                    ' of the three above.
                                    assElem.Type = 15
                                End If
                            End If

                            ' Now do actual type conversion
                            Dim convType As String = CnvType(assElem.Type)

                            ' Create a new row in the data grid
                            Dim newRow As dsTagData.TagDataRow = dsPjMgmtReport.TagData.NewTagDataRow()

                            newRow._Id = assElem.RFIDEPC
                            newRow.JobNbr = assElem.JobNbr
                            newRow._Assembly = assElem.Assembly
                            ' Only the type CnvType returns for code "3" keeps the source
                            ' Component, Height and Width. Every other type gets a component from
                            ' Assembly and zero sizes.
                            If convType = CRI_String(4442) Then
                                newRow.Component = assElem.Component
                            Else

                                ' Component is built from the digits of Assembly in order, so
                                ' "A12B3" gives 123 and "A007" gives 7. With no digits, or more than
                                ' Integer.MaxValue, Component is left blank.
                                Dim numericPart As String = ""
                                Dim textPart As String = ""

                                ' Iterate through each character in the string
                                For Each c As Char In assElem.Assembly
                                    ' Check if the character is a digit
                                    If Char.IsDigit(c) Then
                                        ' Append digits to numericPart
                                        numericPart += c
                                    Else
                                        ' Append non-digits to textPart
                                        textPart += c
                                    End If
                                Next

                                ' Convert the numeric part into an integer
                                Dim intValue As Integer

                                If Integer.TryParse(numericPart, intValue) Then newRow.Component = intValue
                            End If
                            newRow.Type = convType

                            If convType = CRI_String(4442) Then
                                newRow.Height = assElem.Height
                                ' Decimal.Round rounds half to even, so 2.00005 becomes 2.0000 and
                                ' 2.00015 becomes 2.0002.
                                newRow.Height = Decimal.Round(newRow.Height, 4)
                                newRow.Width = assElem.Width
                                newRow.Width = Decimal.Round(newRow.Width, 4)
                            Else
                                newRow.Height = 0
                                newRow.Width = 0
                            End If

                            newRow.LastSeen = assElem.LastSeenStation
                            ' Uses the same format string as colTimestamp's display format, so the
                            ' two must be changed together.
                            newRow.Timestamp = assElem.LastSeen.ToString(CRI_String(16734))
                            ' Either of the two load statuses gives one text. Any other status
                            ' gives the other text.
                            newRow.ShippedSuccess = If(assElem.LoadStatus = CRI_String(17252) Or assElem.LoadStatus = CRI_String(17260), CRI_String(17278), CRI_String(17270))

                            ' Mark that we've finished editing the row
                            newRow.EndEdit()

                            ' Add the new row to the data grid
                            dsPjMgmtReport.TagData.AddTagDataRow(newRow)

                        Next

                    End If

                    ' Accept changes to the data grid and dataset
                    dsPjMgmtReport.TagData.AcceptChanges()

                Else
                    ' Display a message to the user if the ThreadManager is not running
                    BigMessageBox.Show(CRI_String(17288), CRI_String(17386),
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        Catch ex As Exception
            ' Log any errors that occur during processing
            AppLogger.LogMsg(LogLevel.Error, CRI_String(17416),
                   ex)
        End Try

        ' Runs after the Catch, so the guard is always cleared once the Try is entered.
        _InEditMode = False
    End Sub

    ''' <summary>
    ''' Maps the codes "1", "2", "3", "4" and "15". Any other value is returned unchanged.
    ''' </summary>
    Private Function CnvType(inType As String) As String

        If CRI_Bool(128) Then Exit Function

        Dim retVal As String = ""
        Select Case inType
            Case "1"
                retVal = CRI_String(4406)
            Case "2"
                retVal = CRI_String(4424)
            Case "3"
                retVal = CRI_String(4442)
            Case "4"
                retVal = CRI_String(4456)
            Case "15"
                retVal = CRI_String(4472)
            Case Else
                retVal = inType.ToString
        End Select

        Return retVal

    End Function

    Private Sub gvReportList_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) _
        Handles gvReportList.RowClick

        If e.RowHandle <> -1 Then
            btnTagDetail.Enabled = True
        Else
            btnTagDetail.Enabled = False
        End If

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        If Not _InjobNbrHandlingMode Then
            _InjobNbrHandlingMode = True
            HandleJobNumberSubmission()
            _InjobNbrHandlingMode = False
        End If
    End Sub

    Private Sub btnClearScreen_Click(sender As Object, e As EventArgs) Handles btnClearScreen.Click

        dsPjMgmtReport.TagData.Clear()
        dsPjMgmtReport.TagData.AcceptChanges()
        txtJobNum.Text = ""

    End Sub

    Private Sub btnTagDetail_Click(sender As Object, e As EventArgs) Handles btnTagDetail.Click

        If CRI_Bool(132) Then Exit Sub

        Try
            If gvReportList.RowCount > 0 Then

                ' With nothing selected, rowSelected(0) throws and the Catch logs it.
                Dim rowSelected As Integer() = gvReportList.GetSelectedRows()
                Dim drSelected As dsTagData.TagDataRow = CType(CType(gvReportList.GetRow(rowSelected(0)), DataRowView).Row,
                                                           dsTagData.TagDataRow)
                Dim strId = CStr(gvReportList.GetRowCellValue(rowSelected(0), CRI_String(6482)))
                Dim strJobNbr = CStr(gvReportList.GetRowCellValue(rowSelected(0), CRI_String(6522)))
                Dim strAssy = CStr(gvReportList.GetRowCellValue(rowSelected(0), CRI_String(6560)))
                Dim strType = CStr(gvReportList.GetRowCellValue(rowSelected(0), CRI_String(6606)))
                Dim strPanel = CStr(gvReportList.GetRowCellValue(rowSelected(0), CRI_String(6656)))

                ' A form shown with ShowDialog is not disposed on close, so Using disposes it
                ' afterwards.
                Using FrmTagDetail As New FrmReportDetail(CoreClientCtrl, strId, strJobNbr, strAssy, strType, strPanel)
                    FrmTagDetail.ShowDialog()
                End Using

            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Warning, "FrmReport.btnTagDetail_Click:", ex)
        End Try

    End Sub

End Class
