' Stand-in for the program's hidden string table. The source has no string table, so this class
' decodes nothing: every id gives String.Empty. The files also call it hh.ResourceStrings (a
' project Import alias) and call GetString by its old name ahak.
Namespace Resources2
Public Class ResourceStrings
    Public Shared Function GetString(id As Integer) As String
        Return String.Empty
    End Function

    Public Shared Function ahak(id As Integer) As String
        Return GetString(id)
    End Function
End Class
End Namespace
