Namespace aw
''' <summary>
''' One account of the maker's server: serial, registration and expiry dates, account, password and
''' e-mail. fio names the columns, fip the properties in the same order, fiq their types.
''' </summary>
Friend Class AccountCredentials
    Public Shared fio As String() = {"XuHao", "ZhuCeRiQi", "DaoQiRiQi", "ZhangHao", "MiMa", "YouXiang"}
    Public Shared fip As String() = {"XuHao", "ZhuCeRiQi", "DaoQiRiQi", "ZhangHao", "MiMa", "YouXiang"}
    Public Shared fiq As String() = {"Int32", "DateTime", "DateTime", "String", "String", "String"}

    Public Property XuHao As Integer
    Public Property ZhuCeRiQi As Date
    Public Property DaoQiRiQi As Date
    Public Property ZhangHao As String = ""
    Public Property MiMa As String = ""
    Public Property YouXiang As String = ""
End Class
End Namespace
