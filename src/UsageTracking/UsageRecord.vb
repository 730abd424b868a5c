Namespace UsageTracking
Class UsageRecord
    Public Sequence As Long
    Public StartDate As Date
    Public Prefix As Object
    Public Suffix As Object
    Public Separator As Object
    Public Footer As Object
    Public Ratio As Double
    Public Threshold As Double
    Public Label As Object
    Public Tag As Object
    Public LastCheck As Date

    Sub New()
        Sequence = 0
        ' Formatting to a date-only string and back drops the time, leaving midnight today.
        StartDate = CDate(Format(Now, "yyyy年MM月dd日"))
        ' The Object fields start as empty strings, not Nothing.
        Prefix = ""
        Suffix = ""
        Separator = ""
        Footer = ""
        Ratio = 0.0
        Threshold = 0.0
        Label = ""
        Tag = ""
        LastCheck = CDate(Format(Now, "yyyy年MM月dd日"))
    End Sub
End Class
End Namespace
