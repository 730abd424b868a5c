Namespace Records
''' <summary>
''' An order header row, in the column order DataAccess4.OleDbHelper reads and writes. The files
''' also write the namespace as be (a project Import alias).
''' </summary>
Friend Class SessionRecord
    Public Sequence As Long
    Public Label As Object
    Public Note As Object
    Public Amount As Double
    Public Total As Double
    Public OrderDate As Date
    Public Remark As Object

    Public Sub New()
        Sequence = 0
        Label = ""
        Note = ""
        Amount = 0
        Total = 0
        OrderDate = Today
        Remark = ""
    End Sub
End Class
End Namespace
