' Holds session default values; the constructor hands the new instance to tad, then sets each
' field to an empty string or zero, except Token, which comes from ahak.
Namespace App.Settings
Partial Friend Class SessionDefaults
    Public Revision As Long
    Public Locale As Object
    Public Theme As Object
    Public Region As Object
    Public Currency As Object
    Public TimeZone As Object
    Public Language As Object
    Public Encoding As Object
    Public Culture As Object
    Public Opacity As Double
    Public Scale As Double
    Public Volume As Double
    Public Brightness As Double
    Public Token As Object
    Public Remark As Object

    Public Sub New()
        ' Runs before the assignments below, so they overwrite any of these fields it sets.
        tad(Me)
        Revision = 0L
        Locale = ""
        Theme = ""
        Region = ""
        Currency = ""
        TimeZone = ""
        Language = ""
        Encoding = ""
        Culture = ""
        Opacity = 0.0
        Scale = 0.0
        Volume = 0.0
        Brightness = 0.0
        Token = Resources2.ResourceStrings.ahak(53204)
        Remark = ""
    End Sub

End Class

End Namespace
