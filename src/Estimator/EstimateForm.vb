' Collects two numeric values for the row passed to the constructor, checks the second against a
' limit loaded in the background, and writes the results onto App.AppStartup.SelectedRow. Load
' shows the row's fields, starts the background load, and arms a timer that puts focus on
' MyTextBox2. The worker stores its result in drr. Its completion handler shows Amount1 and
' enables Button1. Button1 validates both boxes and, if they pass, copies the row fields and the
' computed product to the selected row and returns OK; Escape returns No.
Imports App.Settings
Imports App.Ui
Namespace Estimator
Partial Friend Class EstimateForm
    Inherits ae.BaseForm
    ''' <summary>
    ''' Row given to the constructor; every use casts it to SessionDefaults, so any other type fails
    ''' at the first cast in Load.
    ''' </summary>
    Private sd As Object
    Private maxid As Long
    ''' <summary>
    ''' Set by DoWork and read as bm.WorkerResult by the completion handler and by Button1's
    ''' upper-bound check.
    ''' </summary>
    Private drr As Object

    Public Sub New(ByVal row As Object)
        InitializeComponent()
        sd = row
    End Sub

    Private Sub EstimateForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' KeyPreview lets the form see Escape in KeyDown1 even while a text box has focus.
        Me.KeyPreview = True
        Me.Movable = False
        ' Focus is deferred to the first tick because controls cannot take focus before the form
        ' is shown; the tick handler disables the timer, so it runs once.
        Timer1.Enabled = True
        ShowDefaults(DirectCast(sd, SessionDefaults))

        Dim hasMaxid As Boolean
        hasMaxid = maxid > 0
        If hasMaxid Then
            MyTextBox2.Text = maxid.ToString
        End If

        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        Dim BackgroundWorker1Busy As Boolean
        ' True when the worker is idle, so RunWorkerAsync is called only then; calling it while
        ' the worker is running would throw.
        BackgroundWorker1Busy = Not (BackgroundWorker1.IsBusy)
        If BackgroundWorker1Busy = True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        MyTextBox2.Focus()
        MyTextBox2.SelectionStart = 0
        MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
    End Sub

    Private Sub KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = System.Windows.Forms.DialogResult.No
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub MouseClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()

    End Sub

    Private Sub ShowDefaults(ByVal defaults As SessionDefaults)
        Me.Label11.Text = defaults.Locale
        Me.Label12.Text = defaults.Currency
        Me.Label13.Text = defaults.TimeZone
        Me.Label14.Text = defaults.Language
        Me.Label15.Text = defaults.Encoding
        Me.Label16.Text = defaults.Culture
        ' Formatted with the invariant culture because Val reads only a period as the decimal
        ' separator, so a value such as 0.5 survives the round trip.
        MyTextBox1.Text = defaults.Opacity.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Val returns 0 for non-numeric or empty text, so "abc" is rejected here, while "12abc"
        ' reads as 12 and passes.
        If Val(MyTextBox1.Text) <= 0 Then
            Dim priceDialog As New WelcomeDialog(hh.ResourceStrings.ahak(36684), hh.ResourceStrings.ahak(3964))
            priceDialog.ShowDialog()
            MyTextBox1.Focus()
            MyTextBox1.SelectionStart = 0
            MyTextBox1.SelectionLength = Len(MyTextBox1.Text)
        ElseIf Val(MyTextBox2.Text) <= 0 Then
            Dim quantityDialog As New WelcomeDialog(hh.ResourceStrings.ahak(36704), hh.ResourceStrings.ahak(3964))
            quantityDialog.ShowDialog()
            MyTextBox2.Focus()
            MyTextBox2.SelectionStart = 0
            MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
        ElseIf Val(MyTextBox2.Text) > DirectCast(drr, bm.WorkerResult).Amount1 Then
            Dim limitDialog As New WelcomeDialog(hh.ResourceStrings.ahak(36724), hh.ResourceStrings.ahak(3964))
            limitDialog.ShowDialog()
            MyTextBox2.Focus()
            MyTextBox2.SelectionStart = 0
            MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
        Else
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Title = DirectCast(sd, SessionDefaults).Locale
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Prefix = DirectCast(sd, SessionDefaults).Currency
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Suffix = DirectCast(sd, SessionDefaults).TimeZone
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Notes = DirectCast(sd, SessionDefaults).Language
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Summary = DirectCast(sd, SessionDefaults).Encoding
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Caption = DirectCast(sd, SessionDefaults).Culture
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Weight = Val(MyTextBox1.Text)
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Ratio = Val(MyTextBox2.Text)
            ' The stored product matches what Label18 shows, e.g. 2.5 and 4 give 10.
            DirectCast(App.AppStartup.SelectedRow, bg.GridRow).Scale = Val(MyTextBox1.Text) * Val(MyTextBox2.Text)
            ' Setting DialogResult closes a form shown modally and returns OK to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub MyTextBox2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox2.KeyPress
        Dim kj As Boolean
        If e.KeyChar = ControlChars.Cr Then
            kj = True
        End If

        If kj = True Then
            ' Handled stops the Enter character from reaching the box; PerformClick runs the same
            ' validation as clicking Button1.
            e.Handled = True
            Button1.PerformClick()
        End If


    End Sub

    Private Sub MyTextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox2.TextChanged
        ' Live product of both boxes, e.g. "3" and "1.5" show 4.5; MyTextBox1_TextChanged runs the
        ' same line.
        Me.Label18.Text = CStr(Val(MyTextBox1.Text) * Val(MyTextBox2.Text))
    End Sub

    Private Sub MyTextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        Dim kj As Boolean
        If e.KeyChar = ControlChars.Cr Then
            kj = True
        End If

        If kj = True Then
            e.Handled = True
            ' Enter in the first box moves to the second box with its text selected, ready to
            ' overwrite.
            MyTextBox2.Focus()
            MyTextBox2.SelectionStart = 0
            MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
        End If
    End Sub

    Private Sub MyTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox1.TextChanged
        Me.Label18.Text = CStr(Val(MyTextBox1.Text) * Val(MyTextBox2.Text))
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, _
        ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on a worker thread and only stores the result; the UI is updated in
        ' RunWorkerCompleted.
        drr = DataAccess6.AccessDataGateway.LoadRecordFromFields(DirectCast(sd, SessionDefaults).Locale, DirectCast(sd, SessionDefaults).Currency, DirectCast(sd, SessionDefaults).TimeZone, DirectCast(sd, SessionDefaults).Language, DirectCast(sd, SessionDefaults).Encoding, DirectCast(sd, SessionDefaults).Culture)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' On error drr is not read and this handler does not enable Button1.
        If e.Error IsNot Nothing Then Exit Sub
        Me.Label17.Text = CStr(DirectCast(drr, bm.WorkerResult).Amount1)
        Button1.Enabled = True
    End Sub

End Class
End Namespace
