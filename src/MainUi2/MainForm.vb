' Keeps a form from closing, recentres Panel3 inside Panel1 on every resize, and turns each of
' eight command-link clicks into one call on the default BSForm instance.
Namespace MainUi2
Partial Class MainForm
    Public Sub New()
        InitializeComponent()
    End Sub
    Sub CloseForm(ByVal s As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling every closing request that reaches this handler keeps the form open.
        e.Cancel = True
    End Sub
    Private Sub LoadForm(s As Object, e As EventArgs) Handles Me.Load

    End Sub
    Private Sub ResizeForm(s As Object, e As EventArgs) Handles Me.Resize
        Me.Refresh()
        ' Halves the leftover space: Panel1 height 401 and Panel3 height 100 give 150.5, which
        ' CInt rounds to the even 150, and a Panel3 taller than Panel1 gives a negative Top.
        Me.Panel3.Top = CInt((Me.Panel1.Height - Me.Panel3.Height) / 2)
        Me.Panel3.Left = CInt((Me.Panel1.Width - Me.Panel3.Width) / 2)
    End Sub

    Private Sub CommandLink1_Click(sender As Object, e As EventArgs) Handles CommandLink1.Click
        ' My.Forms creates the BSForm default instance on first access, so every link calls that
        ' one object.
        My.Forms.BSForm.InitializeRequests()
    End Sub

    Private Sub CommandLink2_Click(sender As Object, e As EventArgs) Handles CommandLink2.Click
        My.Forms.BSForm.ReloadCustomers()
    End Sub

    Private Sub CommandLink3_Click(sender As Object, e As EventArgs) Handles CommandLink3.Click
        My.Forms.BSForm.PrepareOrder()
    End Sub

    Private Sub CommandLink4_Click(sender As Object, e As EventArgs) Handles CommandLink4.Click
        My.Forms.BSForm.ConfirmPayment()
    End Sub

    Private Sub CommandLink5_Click(sender As Object, e As EventArgs) Handles CommandLink5.Click
        My.Forms.BSForm.ApplyDiscounts()
    End Sub

    Private Sub CommandLink6_Click(sender As Object, e As EventArgs) Handles CommandLink6.Click
        My.Forms.BSForm.RefreshStock()
    End Sub
    Private Sub CommandLink7_Click(sender As Object, e As EventArgs) Handles CommandLink7.Click
        My.Forms.BSForm.LoadInventory()
    End Sub

    Private Sub CommandLink8_Click_1(sender As Object, e As EventArgs) Handles CommandLink8.Click
        My.Forms.BSForm.ResetSession()
    End Sub
End Class
End Namespace
