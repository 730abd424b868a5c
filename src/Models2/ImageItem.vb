' Serializable pairing of an arbitrary value with an image for ImageComboBox rows. ToString
' returns the value's text, so standard ComboBox text uses it too. Constructors without an image
' store a 1x1 bitmap, so GetImage returns something drawable.
Namespace Models2
<Serializable()> Friend Class ImageItem
#Region "属性"
    Private itemValue As Object
    Public Property Value As Object
        Get
            Return itemValue

        End Get
        Set(value As Object)

            itemValue = value
        End Set
    End Property
    Private imageObject As Object

    Public Function GetImage() As Image
        Return CType(imageObject, Image)
    End Function
    Public Sub SetImage(e As Image)
        imageObject = e
    End Sub

#End Region
#Region "构造函数"
    Public Sub New()
        ' Value starts non-Nothing so that ToString and Value.ToString in drawing succeed.
        itemValue = String.Empty
        imageObject = New Bitmap(1, 1)

    End Sub
    Public Sub New(tValue As Object)

        itemValue = tValue

        imageObject = New Bitmap(1, 1)
    End Sub
    Public Sub New(tValue As Object, tImage As Image)

        itemValue = tValue

        imageObject = tImage
    End Sub
#End Region
    Public Overrides Function ToString() As String

        ' Throws NullReferenceException if Value was set to Nothing.
        Return itemValue.ToString
    End Function

End Class
End Namespace
