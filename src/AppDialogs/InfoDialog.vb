' Handles events for a partial dialog: loading blanks one label, both buttons close the dialog,
' and the link label opens an error-report feedback page.
Namespace AppDialogs
Partial Friend Class InfoDialog

    Private Sub InfoDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs on every load, so any text the label held beforehand is not shown.
        Me.Label8.Text = ""

    End Sub

    Private Sub PngButton1_Click(sender As Object, e As EventArgs) Handles PngButton1.Click
        Me.Close()

    End Sub

    Private Sub CommandLink1_Click(sender As Object, e As EventArgs) Handles CommandLink1.Click
        Me.Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Hands the address to the system to open in its default handler.
        System.Diagnostics.Process.Start("https://feedback.example/f/error-report")

    End Sub
End Class
End Namespace
