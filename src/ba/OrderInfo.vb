Namespace ba
''' <summary>
''' A renewal order as App.Orders.OrderDataAccess reads and writes it: its columns, their types and
''' the property that holds each, in one order (column 0, the row number, is never written).
''' </summary>
Friend Class OrderInfo
    Public Shared ColumnNames As String() = {"XuHao", "TianJiaRiQi", "DingDanHao", "BiaoMing", "ZhangHao", "DingDanZhuangTai"}
    Public Shared PropertyNames As String() = {"XuHao", "TianJiaRiQi", "DingDanHao", "BiaoMing", "ZhangHao", "DingDanZhuangTai"}
    Public Shared ColumnTypes As String() = {"Int32", "DateTime", "String", "String", "String", "String"}

    Public Property XuHao As Integer
    Public Property TianJiaRiQi As Date
    Public Property DingDanHao As String = ""
    Public Property BiaoMing As String = ""
    Public Property ZhangHao As String = ""
    Public Property DingDanZhuangTai As String = ""
End Class
End Namespace
