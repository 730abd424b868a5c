Namespace My.Resources
''' <summary>The images that the designers load from My.Resources: blank placeholders, as the source holds no art.</summary>
Friend Module Resources

    Friend ReadOnly Property ButtonImage As Bitmap
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property

    Friend ReadOnly Property ButtonIcon As Bitmap
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property

    Friend ReadOnly Property Button1Image As Bitmap
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property

    Friend ReadOnly Property Button3Image As Bitmap
        Get
            Return New Bitmap(16, 16)
        End Get
    End Property

End Module
End Namespace
