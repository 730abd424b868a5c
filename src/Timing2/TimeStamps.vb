Namespace Timing2
    Partial Friend Class TimeStamps
        Public Offset As Long
        Public EntryDate As Date
        Public Title, Note, Detail As Object
        Public Weight, Scale, Amount, Rate As Double
        Public Tag As Object
        Public ModifiedOn As Date
        Public Remark As Object

        Public Sub New()
            Reset()
            adbu(Me)
            Offset = 0
            ' Now is formatted with a resource pattern and parsed back, so EntryDate keeps only
            ' the parts that pattern writes out.
            EntryDate = ParseDate(FormatValue(ReadCurrentTime(), Resources2.ResourceStrings.ahak(3860)))
            Title = ""
            Note = ""
            Detail = ""
            Weight = 0
            Scale = 0
            Amount = 0
            Rate = 0
            Tag = Resources2.ResourceStrings.ahak(53204)
            ' The clock is read again here, so ModifiedOn can differ from EntryDate.
            ModifiedOn = ParseDate(FormatValue(ReadCurrentTime(), Resources2.ResourceStrings.ahak(3860)))
            Remark = ""
        End Sub

        Friend Shared Sub Reset()
            Host.StartupHelper.ahcu()
        End Sub

        Friend Shared Function ReadCurrentTime() As Date
            Return Now
        End Function

        Friend Shared Function FormatValue(e As Object, o As Object) As Object
            Return Format(e, CStr(o))
        End Function

        Friend Shared Function ParseDate(e As Object) As Date
            ' CDate parses with the current culture and throws InvalidCastException on text it
            ' cannot read.
            Return CDate(CStr(e))
        End Function

        Friend Shared Function IsEnabled() As Boolean
            Return True
        End Function

        Friend Shared Function IsDisabled() As Boolean
            Return False
        End Function
    End Class
End Namespace
