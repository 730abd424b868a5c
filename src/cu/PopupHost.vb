Namespace cu
''' <summary>
''' A borderless pop-up that shows one control at a screen point and closes when the user clicks
''' elsewhere.
''' </summary>
Friend Class PopupHost
    Inherits ToolStripDropDown

    Public Sub New(ByVal content As Control)
        Padding = Padding.Empty
        Items.Add(New ToolStripControlHost(content) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = content.Size})
    End Sub

End Class
End Namespace
