''' <summary>
''' The station's settings, shown in a property grid over App.Configuration. OK writes them to
''' Visibility.xml; Cancel reads them back from it.
''' </summary>
Public Class FrmOptions

    ''' <param name="readOnlyView">True shows the settings without letting them be changed.</param>
    ''' <param name="readerControl">The reader control; FrmMain shuts it down first and passes Nothing.</param>
    Public Sub New(readOnlyView As Boolean, readerControl As NorthernApex.LLRPControl)

        InitializeComponent()

        pgSettings.SelectedObject = App.Configuration
        pgSettings.Enabled = Not readOnlyView

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        App.Configuration.Write()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        App.Configuration.Read()
        DialogResult = DialogResult.Cancel
    End Sub

End Class
