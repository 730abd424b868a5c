' Shows six session defaults in labels and takes two positive numbers. On confirmation it writes
' the defaults, both numbers and their product into AppStartup.dum. Loading fills the labels from
' item and starts a background worker, which loads a record from the same six fields; its gyf
' value then appears in Label17. Enter in the first box moves to the second, Enter in the second
' confirms, and Escape closes with No.
Imports System.ComponentModel
Imports App.Settings
Imports App.Ui
Imports bm
Imports DataAccess6
Namespace App.Estimates
Friend Class EstimateForm
    Inherits ae.BaseForm
    Private item As SessionDefaults
    Private style As Int64
    Private dang As WorkerResult
    Private Sub ce(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BorderStyle = FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Movable = False
        Timer1.Enabled = True
        ' item must already be set before the form loads, since its members are read here.
        zhuangtai(item)
        ' Only a positive style pre-fills the second box, so zero leaves the designer text in
        ' place.
        If style > 0 Then
            MyTextBox2.Text = style.ToString
        End If
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' Starting a busy worker throws, so the run is skipped if one is still going.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
    Private Sub Form13_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Dim pan As Boolean = e.KeyCode = Keys.Escape
        If pan = True Then
            DialogResult = Windows.Forms.DialogResult.No
            Close()
        End If
    End Sub
    Private Sub bt(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer fires once after Load, so focus and selection land once the form is actually
        ' shown.
        Timer1.Enabled = False
        MyTextBox2.Focus()
        MyTextBox2.SelectionStart = 0
        MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
    End Sub
    Private Sub zhuangtai(ByVal payload As SessionDefaults)
        Label11.Text = payload.Locale
        Label12.Text = payload.Currency
        Label13.Text = payload.TimeZone
        Label14.Text = payload.Language
        Label15.Text = payload.Encoding
        Label16.Text = payload.Culture
        MyTextBox1.Text = payload.Opacity
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Val reads only a leading number, so "2.5kg" gives 2.5 and "abc" or empty gives 0, which
        ' is rejected here like any non-positive value.
        If Val(MyTextBox1.Text) <= 0 Then
            Dim tishi As New WelcomeDialog(Resources2.ResourceStrings.ahak(36684), Resources2.ResourceStrings.ahak(3964))
            tishi.ShowDialog()
            MyTextBox1.Focus()
            MyTextBox1.SelectionStart = 0
            MyTextBox1.SelectionLength = Len(MyTextBox1.Text)
            Return
        End If
        If Val(MyTextBox2.Text) <= 0 Then
            Dim tishi2 As New WelcomeDialog(Resources2.ResourceStrings.ahak(36704), Resources2.ResourceStrings.ahak(3964))
            tishi2.ShowDialog()
            MyTextBox2.Focus()
            MyTextBox2.SelectionStart = 0
            MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
            Return
        End If
        AppStartup.dum.Title = item.Locale
        AppStartup.dum.Prefix = item.Currency
        AppStartup.dum.Suffix = item.TimeZone
        AppStartup.dum.Tag = item.Language
        AppStartup.dum.Caption = item.Encoding
        AppStartup.dum.Note = item.Culture
        AppStartup.dum.Weight = Val(MyTextBox1.Text)
        AppStartup.dum.Ratio = Val(MyTextBox2.Text)
        ' Margin is the product of the two entries, for example 2.5 × 4 = 10, the same value
        ' Label18 previews.
        AppStartup.dum.Margin = Val(MyTextBox1.Text) * Val(MyTextBox2.Text)
        ' Setting DialogResult on a modal form closes it and returns OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub ddd(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox2.KeyPress
        ' ChrW(13) is Enter; marking it handled stops the box from treating it as typed input.
        Dim pan As Boolean = e.KeyChar = ChrW(13)
        If pan = True Then
            e.Handled = True
            Button1.PerformClick()
        End If
    End Sub
    Private Sub liang(sender As Object, e As EventArgs) Handles MyTextBox1.TextChanged
        ' Both boxes recompute the preview on every edit, so Label18 shows 0 while either box is
        ' empty.
        Label18.Text = Val(MyTextBox1.Text) * Val(MyTextBox2.Text)
    End Sub
    Private Sub lol(sender As Object, e As EventArgs) Handles MyTextBox2.TextChanged
        Label18.Text = Val(MyTextBox1.Text) * Val(MyTextBox2.Text)
    End Sub
    Private Sub baba(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        Dim v As Boolean = e.KeyChar = ChrW(13)
        If v = True Then
            e.Handled = True
            MyTextBox2.Focus()
            MyTextBox2.SelectionStart = 0
            MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
        Else
            Return
        End If

    End Sub

    Private Sub mam(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on a worker thread and only stores the result, leaving all control updates to the
        ' completed handler.
        dang = AccessDataGateway.LoadRecordFromFields(item.Locale, item.Currency, item.TimeZone, item.Language, item.Encoding, item.Culture)
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' On failure Label17 keeps its designer text.
        If e.Error IsNot Nothing Then
            Return
        End If
        Label17.Text = dang.gyf
    End Sub
    Private Sub CloseOnMouseClick(sender As Object, e As MouseEventArgs)
        ' Closes with No, the same result as pressing Escape.
        DialogResult = Windows.Forms.DialogResult.No
        Close()
    End Sub
End Class
End Namespace
