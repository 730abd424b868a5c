Namespace App.Ui
''' <summary>The program's OK-only message box: the message in a label, the title as the caption.</summary>
Friend Class WelcomeDialog
    Inherits Form

    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button

    Public Sub New(message As String, title As String)
        Label1 = New Label With {.AutoSize = False, .Location = New Point(14, 13), .Size = New Size(370, 80), .Text = message}
        Button1 = New Button With {.Location = New Point(306, 102), .Size = New Size(81, 29), .Text = "确定", .DialogResult = DialogResult.OK}
        Controls.Add(Label1)
        Controls.Add(Button1)
        AcceptButton = Button1
        ClientSize = New Size(399, 143)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = title
    End Sub

End Class
End Namespace
