''' <summary>
''' Asks for the configuration password. OK (Enter) closes it with DialogResult OK, Cancel (Esc) with
''' Cancel.
''' </summary>
Public Class FrmEnterPassword

    ''' <summary>What was typed.</summary>
    Public ReadOnly Property Password As String
        Get
            Return txtPassword.Text
        End Get
    End Property

End Class
