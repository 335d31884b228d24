''' <summary>
''' CRI_String and CRI_Bool stand for a string table that FrmReport hides from a reader. The table is
''' not decoded here: CRI_String returns an empty string and CRI_Bool False for every index, so the
''' Tag Resolver's own texts and column field names stay blank.
''' </summary>
Friend Module CriStrings

    Friend Function CRI_String(index As Integer) As String
        Return String.Empty
    End Function

    Friend Function CRI_Bool(index As Integer) As Boolean
        Return False
    End Function

End Module
