' Shows a modal dialog that displays six text fields from a session-defaults object, takes two
' numbers from the user and shows their product as they type. On load it fills the labels and
' starts a background lookup keyed by the same six fields; the lookup's Amount appears in Label17
' when it finishes. Enter moves from MyTextBox1 to MyTextBox2 and then submits through Button1,
' while Escape closes the dialog with No. Submitting checks that both numbers are positive, copies
' the fields and numbers into the state object from App.AppStartup.CurrentState, and closes the
' dialog with OK.
Namespace Estimates
Friend Class EstimateForm
    Dim Changeobj As Object
    Dim rownumber As Long
    ''' <summary>
    ''' DoWork writes this on a worker thread, and RunWorkerCompleted reads it afterwards.
    ''' </summary>
    Dim getrow As Object
    Private Sub EstimateForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' Lets Form_KeyDown see Escape even while a text box has focus.
        Me.KeyPreview = True
        Timer1.Enabled = True
        Changeobjinvokerz(CType(Changeobj, App.Settings.SessionDefaults))
        If rownumber > 0 Then
            MyTextBox2.Text = rownumber.ToString()
        End If
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' Calling RunWorkerAsync while the worker is already running throws, so it is only started
        ' when the worker is idle.
        If BackgroundWorker1.IsBusy <> True Then
            ' Start the asynchronous operation.
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim keyvaluepreview As Boolean
        keyvaluepreview = e.KeyCode = Keys.Escape
        If keyvaluepreview = True Then
            Me.DialogResult = Windows.Forms.DialogResult.No
            Me.Close()
        End If

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled first so the focus step runs once, on the first tick after loading.
        Timer1.Enabled = False
        MyTextBox2.Focus()
        MyTextBox2.SelectionStart = 0
        ' Selects all the text so that typing replaces the whole value.
        MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
    End Sub
    Private Sub Changeobjinvokerz(ByVal _result As App.Settings.SessionDefaults) '赋值信息
        Label11.Text = _result.Locale
        Label12.Text = _result.Currency
        Label13.Text = _result.TimeZone
        Label14.Text = _result.Language
        Label15.Text = _result.Encoding
        Label16.Text = _result.Culture
        MyTextBox1.Text = CStr(_result.Opacity)
    End Sub
    Private Sub updateflagz(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        Dim keyquery As Boolean
        ' ChrW(Keys.Enter) is the carriage-return character. Marking it handled keeps the text box
        ' from processing the key itself.
        keyquery = e.KeyChar = ChrW(Keys.Enter)
        If keyquery = True Then
            e.Handled = True
            MyTextBox2.Focus()
            MyTextBox2.SelectionStart = 0
            MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
        End If
    End Sub

    Private Sub MyTextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox2.KeyPress
        Dim keywordz As Boolean
        keywordz = e.KeyChar = ChrW(Keys.Enter)
        If keywordz = True Then
            e.Handled = True
            ' Pressing Enter runs the same validation and submit path as clicking the button.
            Button1.PerformClick()
        End If
    End Sub

    Private Sub MyTextBox2_TextChanged(sender As Object, e As EventArgs) Handles MyTextBox2.TextChanged
        ' Val reads the leading number and gives 0 for empty or non-numeric text. For example,
        ' "2.5" and "4" show "10", and "abc" and "4" show "0".
        Label18.Text = CStr(Val(MyTextBox1.Text) * Val(MyTextBox2.Text))
    End Sub

    ''' <summary>
    ''' Uses the same formula as the handler above, so the product refreshes whichever box changes.
    ''' </summary>
    Private Sub MyTextBox1_TextChanged(sender As Object, e As EventArgs) Handles MyTextBox1.TextChanged
        Label18.Text = CStr(Val(MyTextBox1.Text) * Val(MyTextBox2.Text))
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' Empty or non-numeric text is read as 0, so it fails this check too. Focus returns to the
        ' bad box with its text selected.
        If Val(MyTextBox1.Text) <= 0 Then
            Dim quantitydialog As New App.Ui.WelcomeDialog("", "")
            quantitydialog.ShowDialog()
            quantitydialog.Dispose()
            MyTextBox1.Focus()
            MyTextBox1.SelectionStart = 0
            MyTextBox1.SelectionLength = Len(MyTextBox1.Text)
            Exit Sub
        End If
        If Val(MyTextBox2.Text) <= 0 Then
            Dim ratedialog As New App.Ui.WelcomeDialog("", "")
            ratedialog.ShowDialog()
            ratedialog.Dispose()
            MyTextBox2.Focus()
            MyTextBox2.SelectionStart = 0
            MyTextBox2.SelectionLength = Len(MyTextBox2.Text)
            Exit Sub
        End If
        ' The state is written only after both numbers pass the checks.
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Title = CType(Changeobj, App.Settings.SessionDefaults).Locale
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Prefix = CType(Changeobj, App.Settings.SessionDefaults).Currency
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Suffix = CType(Changeobj, App.Settings.SessionDefaults).TimeZone
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Notes = CType(Changeobj, App.Settings.SessionDefaults).Language
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Summary = CType(Changeobj, App.Settings.SessionDefaults).Encoding
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Caption = CType(Changeobj, App.Settings.SessionDefaults).Culture
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Weight = Val(MyTextBox1.Text)
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Ratio = Val(MyTextBox2.Text)
        ' Uses the same product that is shown in Label18, for example 2.5 × 4 = 10.
        CType(App.AppStartup.CurrentState, Effects.StateMachine).Scale = Val(MyTextBox1.Text) * Val(MyTextBox2.Text)
        ' Setting DialogResult on a modal form closes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' This runs off the UI thread, so it touches no controls and leaves its result in getrow.
        getrow = DataAccess6.AccessDataGateway.LoadRecordFromFields(CType(Changeobj, App.Settings.SessionDefaults).Locale, CType(Changeobj, App.Settings.SessionDefaults).Currency, CType(Changeobj, App.Settings.SessionDefaults).TimeZone, CType(Changeobj, App.Settings.SessionDefaults).Language, CType(Changeobj, App.Settings.SessionDefaults).Encoding, CType(Changeobj, App.Settings.SessionDefaults).Culture)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception thrown in DoWork arrives here as e.Error. In that case getrow is not read.
        If e.Error IsNot Nothing Then
            Label17.Text = e.Error.Message
            Exit Sub
        End If
        ' This handler runs on the UI thread, so the label can be set directly.
        Label17.Text = CStr(CType(getrow, bm.WorkerResult).Amount)
    End Sub
End Class
End Namespace
