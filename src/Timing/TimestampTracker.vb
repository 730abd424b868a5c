' Holds elapsed ticks, a start time, text labels and min/max/average/sum values for one tracked
' item; the constructor zeroes the numbers and stamps the start time.
Namespace Timing
Partial Class TimestampTracker

    Public ElapsedTicks As Long
    Public StartTime As DateTime
    Public Label
    Public Tag
    Public MinimumValue As Double
    Public MaximumValue As Double
    Public AverageValue As Double
    Public SumValue As Double
    Public acxe = ""

    Sub New()
        InitializeInstance(Me)
        ElapsedTicks = 0
        ' Formatting Now with a resource format string and parsing it back with CDate keeps only
        ' the date and time parts that format includes.
        StartTime = CDate(Format(Now, Resources2.ResourceStrings.ahak(3860)))
        Label = ""
        Tag = ""
        MinimumValue = 0
        MaximumValue = 0
        AverageValue = 0
        SumValue = 0

    End Sub
End Class
End Namespace
