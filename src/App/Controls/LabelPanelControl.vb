Namespace App.Controls
''' <summary>The login's pop-up message: a caption on a panel that fits it.</summary>
Friend Class LabelPanelControl
    Inherits Panel

    Private ReadOnly _caption As New Label With {.AutoSize = True, .Location = New Point(6, 6)}

    Public Sub New()
        BackColor = Color.LightYellow
        BorderStyle = BorderStyle.FixedSingle
        Controls.Add(_caption)
        SetCaptionText("")
    End Sub

    Public Sub SetCaptionText(ByVal text As String)
        _caption.Text = text
        Size = New Size(_caption.PreferredWidth + 12, _caption.PreferredHeight + 12)
    End Sub

End Class
End Namespace
