Namespace ar
''' <summary>
''' One SMS verification code as DataAccess2.DatabaseHelper reads and writes it: serial, date added,
''' phone number, code and machine id. fbu names the columns, fbv the properties in the same order,
''' fbw their types (column 0, the serial, is never written).
''' </summary>
Friend Class SmsRecord
    Public Shared fbu As String() = {"XuHao", "TianJiaRiQi", "ShouJiHao", "YanZhengMa", "ShiBieMa"}
    Public Shared fbv As String() = {"XuHao", "TianJiaRiQi", "ShouJiHao", "YanZhengMa", "ShiBieMa"}
    Public Shared fbw As String() = {"Int32", "DateTime", "String", "String", "String"}

    Public Property XuHao As Integer
    Public Property TianJiaRiQi As Date
    Public Property ShouJiHao As String = ""
    Public Property YanZhengMa As String = ""
    Public Property ShiBieMa As String = ""
End Class
End Namespace
