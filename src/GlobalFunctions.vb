Public Module GlobalFunctions

    ''' <summary>The directory the application runs from.</summary>
    Public Function GetApplicationDirectory() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

End Module
