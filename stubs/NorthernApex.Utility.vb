' Stand-in for the company library's NorthernApex.Utility.Security, which cannot be had here.
Imports System.Security.Cryptography
Imports System.Text

Namespace NorthernApex.Utility

    Public NotInheritable Class Security

        Private Sub New()
        End Sub

        ''' <summary>The Base64 of the SHA-256 of the text's UTF-8 bytes.</summary>
        Public Shared Function EncryptStringSHA256(text As String) As String
            Using sha As SHA256 = SHA256.Create()
                Return Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes(text)))
            End Using
        End Function

    End Class

End Namespace
