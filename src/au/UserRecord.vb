Namespace au
''' <summary>
''' One `xiaofeileixin` row as DataAccess3.MySqlHelper reads and writes it: id, date, name and
''' number, in the table's column order (its plain SQL reads them by position 0 to 3). ffj names
''' the columns, ffk the properties in the same order, ffl their types.
''' </summary>
Friend Class UserRecord
    Public Shared ffj As String() = {"id", "chufarq", "name", "bianhao"}
    Public Shared ffk As String() = {"XuHao", "ZhuCeRiQi", "ZhangHao", "ShiBieMa"}
    Public Shared ffl As String() = {"Int32", "DateTime", "String", "String"}

    Public Property XuHao As Integer
    Public Property ZhuCeRiQi As Date
    Public Property ZhangHao As String = ""
    Public Property ShiBieMa As String = ""
End Class
End Namespace
