Imports App
Imports ai
Imports Resources2

Namespace Configuration
''' <summary>
''' Holds five text settings as late-bound Object fields. The constructor fills each one by passing
''' a resource string, plus a resource string shared by all five, through AppStartup.dvb.
''' BuildSettings then overwrites only Title, Footer and Suffix from a source string, so BaseUrl and
''' Prefix keep their constructor values.
''' </summary>
Friend Class ConfigLoader
  Public BaseUrl As Object = ""
  Public Prefix As Object = ""
  Public Title As Object = ""
  Public Footer As Object = ""
  Public Suffix As Object = ""

  Public Sub New()
    BaseUrl = AppStartup.dvb(ResourceStrings.ahak(45906), ResourceStrings.ahak(20038))
    Prefix = AppStartup.dvb(ResourceStrings.ahak(46326), ResourceStrings.ahak(20038))
    Title = AppStartup.dvb(ResourceStrings.ahak(46458), ResourceStrings.ahak(20038))
    Footer = AppStartup.dvb(ResourceStrings.ahak(46622), ResourceStrings.ahak(20038))
    Suffix = AppStartup.dvb(ResourceStrings.ahak(46786), ResourceStrings.ahak(20038))
  End Sub

  Public Sub BuildSettings(ByVal source As String, ByVal footerText As String)
    Dim text As String = ""
    Dim length As Integer = source.Length
    ' Walks from the last character to the first, so "abc" yields "cba". An empty source skips the
    ' loop and leaves text empty. A Nothing source has already thrown at .Length.
    For i As Integer = length To 1 Step -1
      text = text & Mid(source, i, 1)
    Next
    Title = ResourceStrings.ahak(46982) & text
    Footer = footerText & ResourceStrings.ahak(46982)
    ' Reuses text because Title has already taken the reversed value. From here on it holds the
    ' Encryptor.edt result instead.
    text = CStr(Encryptor.edt(source))
    text = text.Replace(ResourceStrings.ahak(13466), "")
    Suffix = ResourceStrings.ahak(46990) & text
  End Sub
End Class
End Namespace
