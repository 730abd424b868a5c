Namespace App.Imaging
''' <summary>The program's images. The source holds no art, so each is a blank placeholder bitmap.</summary>
Friend Module ImageResources

    Private Function Placeholder() As Bitmap
        Return New Bitmap(16, 16)
    End Function

    Friend ReadOnly Property BitmapResource34 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource56 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource78 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource212 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource348 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource484 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource790 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1442 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1482 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1582 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1616 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1650 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1698 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1718 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1738 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1758 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1778 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1810 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource1854 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2004 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2032 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2076 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2232 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2354 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2394 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2410 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2458 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2516 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2584 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2600 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

    Friend ReadOnly Property BitmapResource2620 As Bitmap
        Get
            Return Placeholder()
        End Get
    End Property

End Module
End Namespace
