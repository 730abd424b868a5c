Namespace ap
''' <summary>
''' An account's machine binding: the machine id and the date it last logged in, and the same pair
''' for the app. eyj names the columns (as ReportQueries' plain SQL spells them), eyk the
''' properties in the same order, eyl their types.
''' </summary>
Friend Class MachineRecord
    Public Shared eyj As String() = {"id", "zhanghao", "dianneshibiema", "dianneririqi", "appshibiema", "apprilqi"}
    Public Shared eyk As String() = {"XuHao", "ZhangHao", "DianNaoShiBieMa", "DianNaoRiQi", "APPShiBieMa", "APPRiQi"}
    Public Shared eyl As String() = {"Int32", "String", "String", "String", "String", "String"}

    Public Property XuHao As Integer
    Public Property ZhangHao As String = ""
    Public Property DianNaoShiBieMa As String = ""
    Public Property DianNaoRiQi As String = ""
    Public Property APPShiBieMa As String = ""
    Public Property APPRiQi As String = ""
End Class
End Namespace
