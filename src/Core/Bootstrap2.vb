' Holds a record of numeric fields and Object-typed fields, which the constructor sets to zero and
' empty strings after first passing the new instance to Prepare.
Namespace Core
Partial Friend Class Bootstrap2
    Public Ordinal As Long
    Public Label As Object
    Public Title As Object
    Public Prefix As Object
    Public Suffix As Object
    Public Tag As Object
    Public Caption As Object
    Public Ratio As Double
    Public Note As Object
    Public Weight As Double
    Public Margin As Double
    Public Summary As Object

    Public Sub New()
        ' Prepare runs before the defaults, so any field values it sets are replaced by the
        ' assignments that follow.
        Prepare(Me)
        Ordinal = 0
        Label = ""
        Title = ""
        Prefix = ""
        Suffix = ""
        Tag = ""
        Caption = ""
        Ratio = 0
        Note = ""
        Weight = 0
        Margin = 0
        Summary = ""
    End Sub
End Class
End Namespace
