' Holds one customer's account record as settable properties and renders it as an XML fragment.
' Three shared arrays, each filled from ResourceStrings.ahak, hold ten entries apiece, the same
' count as the properties. Any added or removed property therefore needs matching changes in those
' arrays and in BuildSummary. BuildSummary only reads the current property values and keeps no
' state.
Imports Resources2

Namespace Accounts
Class CustomerAccount

    ''' <summary>
    ''' Typed as Object although each holds a String array, so callers must cast before indexing.
    ''' </summary>
    Public Shared ColumnKeysPrimary As Object = New String() {ResourceStrings.ahak(13510), ResourceStrings.ahak(51546), ResourceStrings.ahak(51558), ResourceStrings.ahak(49476), ResourceStrings.ahak(49490), ResourceStrings.ahak(51570), ResourceStrings.ahak(49518), ResourceStrings.ahak(49534), ResourceStrings.ahak(49546), ResourceStrings.ahak(33034)}
    Public Shared ColumnKeys As Object = New String() {ResourceStrings.ahak(13574), ResourceStrings.ahak(51582), ResourceStrings.ahak(51612), ResourceStrings.ahak(49640), ResourceStrings.ahak(49678), ResourceStrings.ahak(51636), ResourceStrings.ahak(49752), ResourceStrings.ahak(49790), ResourceStrings.ahak(49812), ResourceStrings.ahak(49822)}
    ''' <summary>
    ''' Several positions reuse the same resource key, so those entries get identical text.
    ''' </summary>
    Public Shared ColumnTitles As Object = New String() {ResourceStrings.ahak(13712), ResourceStrings.ahak(13720), ResourceStrings.ahak(13720), ResourceStrings.ahak(13720), ResourceStrings.ahak(13720), ResourceStrings.ahak(13720), ResourceStrings.ahak(13720), ResourceStrings.ahak(14950), ResourceStrings.ahak(14968), ResourceStrings.ahak(13720)}

    Public Property SerialNumber As Integer                     ' 客户序号
    Public Property KeHuMingCheng As String = ""                ' 客户名称
    Public Property KeHuBianMa As String = ""                   ' 客户编码
    Public Property LianXiRenXingMing As String = ""            ' 联系人姓名
    Public Property LianXiRenDianHua As String = ""             ' 联系人电话
    Public Property Address As String = ""                      ' 客户地址
    Public Property QiTaLianXiFangShi As String = ""            ' 其它联系方式
    ''' <summary>
    ''' Each new instance formats the current time with a resource format string and parses it back
    ''' with CDate, so any part the format leaves out is dropped. Text that CDate cannot parse
    ''' raises InvalidCastException during construction.
    ''' </summary>
    Public Property OpenDate As Date = CDate(Format(Now, ResourceStrings.ahak(3860)))  ' 开户日期
    Public Property Balance As Double                           ' 余额
    Public Property Remarks As String = ""                      ' 备注


    ''' <summary>
    ''' Elements follow property order. Escape rewrites markup characters, so a name of A&amp;B is
    ''' written as A&amp;amp;B. The result has no XML declaration.
    ''' </summary>
    Public Function BuildSummary() As String
        ' Prefixing "" turns a Nothing string into "". The date and
        ' balance follow the current culture.
        Dim xmlstr As String = "<客户>" &
            "<序号>" & SerialNumber.ToString() & "</序号>" &
            "<客户名称>" & System.Security.SecurityElement.Escape("" & KeHuMingCheng) & "</客户名称>" &
            "<客户编码>" & System.Security.SecurityElement.Escape("" & KeHuBianMa) & "</客户编码>" &
            "<联系人姓名>" & System.Security.SecurityElement.Escape("" & LianXiRenXingMing) & "</联系人姓名>" &
            "<联系人电话>" & System.Security.SecurityElement.Escape("" & LianXiRenDianHua) & "</联系人电话>" &
            "<客户地址>" & System.Security.SecurityElement.Escape("" & Address) & "</客户地址>" &
            "<其它联系方式>" & System.Security.SecurityElement.Escape("" & QiTaLianXiFangShi) & "</其它联系方式>" &
            "<开户日期>" & OpenDate.ToString() & "</开户日期>" &
            "<余额>" & Balance.ToString() & "</余额>" &
            "<备注>" & System.Security.SecurityElement.Escape("" & Remarks) & "</备注>" &
        "</客户>"
        Return xmlstr
    End Function
End Class

End Namespace
