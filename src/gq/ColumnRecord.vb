Namespace gq
''' <summary>
''' A member card row, in the column order DataAccess14.RecordRepository reads.
''' </summary>
Friend Class ColumnRecord
    Public Id As Object
    Public CardNo As Object
    Public MemberName As Object
    Public IdCardNumber As Object
    Public Telephone As Object
    Public BornDay As Object
    Public Memo As Object
    Public Discount As Object
    Public DatabaseId As Object
    Public PhoneNo As Object
    Public BirthMonth As Object
    Public BirthYear As Object
    Public Balance As Object

    Public Sub New()
        Id = 0
        CardNo = ""
        MemberName = ""
        IdCardNumber = ""
        Telephone = ""
        BornDay = ""
        Memo = ""
        Discount = 0
        DatabaseId = ""
        PhoneNo = ""
        BirthMonth = ""
        BirthYear = ""
        Balance = 0
    End Sub
End Class
End Namespace
