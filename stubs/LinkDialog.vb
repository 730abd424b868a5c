' Stand-in for the login's "forgot password" dialog (ay.LinkDialog), which the source lacks. Its job,
' recovering an account's password on the maker's server, is not rebuilt: this is an empty dialog
' under the link's caption.
Namespace ay
Friend Class LinkDialog
    Inherits Form

    Public Sub New()
        Text = "忘记登录密码"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class
End Namespace
