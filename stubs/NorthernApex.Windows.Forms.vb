' Stand-ins for the company library's Windows Forms helpers (NorthernApex.Windows.Forms.BigMessageBox
' and NorthernApex.ControlApp), which cannot be had here: plain stand-ins on Windows Forms' own
' message box and controls.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraGrid

Namespace NorthernApex.Windows.Forms

    Public NotInheritable Class BigMessageBox

        Private Sub New()
        End Sub

        ''' <summary>Shows the message with these arguments and returns the button that closed it.</summary>
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon,
                                    Optional defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1,
                                    Optional options As MessageBoxOptions = 0) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton, options)
        End Function

    End Class

End Namespace

Namespace NorthernApex

    Public NotInheritable Class ControlApp

        Private Sub New()
        End Sub

        ''' <summary>Shows a small splash with the form's text until the form is shown.</summary>
        Public Shared Sub ShowSplash(form As Form)
            Dim splash As New Form With {
                .FormBorderStyle = FormBorderStyle.None,
                .StartPosition = FormStartPosition.CenterScreen,
                .Size = New Size(300, 80),
                .ShowInTaskbar = False}
            splash.Controls.Add(New Label With {.Text = form.Text, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            AddHandler form.Shown, Sub() splash.Close()
            splash.Show()
        End Sub

        ''' <summary>Shows each grid on the form with its view's columns.</summary>
        Public Shared Sub LoadGridColumns(form As Control)
            For Each child As Control In form.Controls
                Dim grid As GridControl = TryCast(child, GridControl)
                If grid IsNot Nothing Then grid.LoadGrid() Else LoadGridColumns(child)
            Next
        End Sub

    End Class

End Namespace
