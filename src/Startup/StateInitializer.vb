Namespace Startup
Class StateInitializer
    Public Offset As Int64                  ' 序号
    ''' <summary>
    ''' Fields declared without As are Object and accept any value; the constructor sets them to
    ''' empty strings.
    ''' </summary>
    Public Label                           '商品编号
    Public Title                           '单据编号
    Public Caption '仓库编号
    Public Description              '行业名称
    Public Prefix             '客户名称id
    Public Suffix                   ' 持有人
    Public Weight As Double           ' 库存量
    Public Tag '单位编号
    Public Ratio As Double           ' 预警库存量
    Public Scale As Double           ' 预警库存量
    Public Note                         '商品名称
    ''' <summary>
    ''' Sets the text fields to empty strings so a new record never holds Nothing.
    ''' </summary>
    Sub New()

        Offset = 0 '编号
        Label = "" '多种商品“编号”
        Title = "" '多单据"号"用，分隔
        Caption = "" '多仓库"编号"用，分隔
        Description = "" '多行业”名称“用，分隔
        Prefix = "" '多客户”编号“用，分隔
        Suffix = "" '持有人
        Weight = 0.0    '库存量
        Tag = "" ' 单位编号
        Ratio = 0.0 '预警库存量
        Scale = 0.0 '预警盘亏起始数量或累计金额或累计重量
        Note = "" ' 商品名.
    End Sub


End Class
End Namespace
