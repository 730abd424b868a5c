Namespace fz
''' <summary>
''' An order header row, in the column order App.Data5.DataAccess15 reads and writes.
''' </summary>
Friend Class DataRecord
    Public Id As Long
    Public EntryDate As Date
    Public Code As Object
    Public Name As Object
    Public Category As Object
    Public Description As Object
    Public Quantity As Double
    Public Amount As Double
    Public Remark As Object
    Public Status As Object
    Public StatusDate As Date

    Public Sub New()
        Id = 0
        EntryDate = Today
        Code = ""
        Name = ""
        Category = ""
        Description = ""
        Quantity = 0
        Amount = 0
        Remark = ""
        Status = ""
        StatusDate = Today
    End Sub
End Class
End Namespace
