' A dialog that builds a session-defaults record from fourteen text fields, checks the required
' ones, and saves it through Tokens.DataAccess15, then passes the saved record to the
' RecordBrowser.MainForm given to the constructor. On load, and on a click of any of the five
' PngButtons, a BackgroundWorker reloads the lists in MyTextBox4 to MyTextBox8. DoWork fills
' 1-based string arrays and their _ok flags on the worker thread, and RunWorkerCompleted copies
' them into the lists on the UI thread. Those arrays and flags are the state the two handlers
' share. Typing in MyTextBox1 fills MyTextBox2 through a lookup.
Namespace App.Ui3
Partial Class MainForm
    ''' <summary>
    ''' The parent browser form. ApplyRecord is called on it after a successful save, so it has to
    ''' stay usable while this dialog is open.
    ''' </summary>
    Dim layer_work As RecordBrowser.MainForm
    ''' <summary>
    ''' Each list array is read from index 1 and is paired with an _ok flag. RunWorkerCompleted adds
    ''' that array's entries only when the flag is True.
    ''' </summary>
    Dim accessid As String()
    Dim accessid_ok As Boolean
    Dim accessdate As String()
    Dim accessdate_ok As Boolean
    Dim optionbar As String()
    Dim optionbar_ok As Boolean
    Dim reminder As String()
    Dim reminder_ok As Boolean
    Dim level_list As String()
    Dim level_list_ok As Boolean

    Public Sub New(ByVal parentForm As System.Windows.Forms.Form)
        InitializeComponent()
        ' CType fails with an exception if the parent is not a RecordBrowser.MainForm, so the
        ' dialog can only be opened from that form.
        layer_work = CType(parentForm, RecordBrowser.MainForm)
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler PngButton1.MouseClick, AddressOf PngButton1_MouseClick
        AddHandler PngButton5.MouseClick, AddressOf PngButton5_MouseClick
        AddHandler PngButton4.MouseClick, AddressOf PngButton4_MouseClick
        AddHandler PngButton3.MouseClick, AddressOf PngButton3_MouseClick
        AddHandler PngButton2.MouseClick, AddressOf PngButton2_MouseClick
    End Sub

    Private Sub 窗体加载(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FixedSingle keeps the user from resizing the dialog.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' ReDim(0) gives one-slot arrays with an upper bound of 0, so the fill loops, which start
        ' at 1, add nothing until a load has put rows in.
        ReDim accessid(0)
        ReDim accessdate(0)
        ReDim optionbar(0)
        ReDim reminder(0)
        ReDim level_list(0)
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is already running, so it is started only when
        ' IsBusy is False.
        If BackgroundWorker1.IsBusy <> True Then
            ' 开始执行后台操作
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub 保存等级(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim elements As New App.Settings.SessionDefaults
        elements = 获取所有元素()

        ' The required fields are checked in the order Locale, Theme, Region, Currency. The first
        ' empty one shows the dialog and ends the save before any database call.
        If elements.Locale = "" Then
            Dim tip As New App.Ui.WelcomeDialog("", "")
            tip.ShowDialog()
            Return
        End If
        If elements.Theme = "" Then
            Dim tip As New App.Ui.WelcomeDialog("", "")
            tip.ShowDialog()
            Return
        End If
        If elements.Region = "" Then
            Dim tip As New App.Ui.WelcomeDialog("", "")
            tip.ShowDialog()
            Return
        End If
        If elements.Currency = "" Then
            Dim tip As New App.Ui.WelcomeDialog("", "")
            tip.ShowDialog()
            Return
        End If

        ' If this query over six of the fields returns True, the save stops here and TrySaveRecord
        ' is never reached.
        If Tokens.DataAccess15.TryRunQuery(elements.Locale, elements.Currency, elements.TimeZone, elements.Language, elements.Encoding, elements.Culture) Then
            Dim tip As New App.Ui.WelcomeDialog("", "")
            tip.ShowDialog()
            Return
        End If

        If Tokens.DataAccess15.TrySaveRecord(elements) Then
            ' The parent form receives the same record object, and only when TrySaveRecord returns
            ' True.
            layer_work.ApplyRecord(elements)
            Dim tip As New App.Ui.WelcomeDialog("", "")
            tip.ShowDialog()
        Else
            Dim tip As New App.Ui.WelcomeDialog("", "")
            tip.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Fills the lists from index 1 on the worker thread; each flag tells whether its list found
    ''' rows. Of the five, only the dates in use (MyTextBox5) have a query in the program:
    ''' Tokens.DataAccess15.LoadDefaultTable. The other four lists have none and stay empty.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim dates As DataTable = Tokens.DataAccess15.LoadDefaultTable()
        ' The array is sized to the row count, so its upper bound equals that count. For example,
        ' 3 rows give slots 0 to 3: rows 0 to 2 go into slots 1 to 3, and slot 0 stays unused.
        ReDim accessdate(dates.Rows.Count)
        For i As Integer = 1 To dates.Rows.Count
            accessdate(i) = dates.Rows(i - 1)(0).ToString()
        Next
        ' With zero rows the flag is False, so MyTextBox5 is cleared and left empty on completion.
        accessdate_ok = dates.Rows.Count > 0
    End Sub

    ''' <summary>
    ''' Each button beside a list reloads the lists; a click while they load is ignored.
    ''' </summary>
    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub PngButton2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PngButton1_MouseClick(sender, e)
    End Sub

    Private Sub PngButton3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PngButton1_MouseClick(sender, e)
    End Sub

    Private Sub PngButton4_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PngButton1_MouseClick(sender, e)
    End Sub

    Private Sub PngButton5_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PngButton1_MouseClick(sender, e)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Each list is cleared before it is refilled, so a reload replaces entries instead of
        ' adding to them. DoEvents lets the form handle pending messages between added items.
        MyTextBox4.Items.Clear()
        If accessid_ok Then
            For i As Long = 1 To UBound(accessid)
                Application.DoEvents()
                MyTextBox4.Items.Add(accessid(i))
            Next
        End If

        MyTextBox5.Items.Clear()
        If accessdate_ok Then
            For i As Long = 1 To UBound(accessdate)
                Application.DoEvents()
                MyTextBox5.Items.Add(accessdate(i))
            Next
        End If

        MyTextBox6.Items.Clear()
        If optionbar_ok Then
            For i As Long = 1 To UBound(optionbar)
                Application.DoEvents()
                MyTextBox6.Items.Add(optionbar(i))
            Next
        End If

        MyTextBox7.Items.Clear()
        If reminder_ok Then
            For i As Long = 1 To UBound(reminder)
                Application.DoEvents()
                MyTextBox7.Items.Add(reminder(i))
            Next
        End If

        MyTextBox8.Items.Clear()
        If level_list_ok Then
            For i As Long = 1 To UBound(level_list)
                Application.DoEvents()
                MyTextBox8.Items.Add(level_list(i))
            Next
        End If
    End Sub

    Private Sub MyTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox1.TextChanged
        If MyTextBox1.Text.Trim() <> "" Then
            ' MyTextBox2 follows MyTextBox1, so clearing MyTextBox1 empties it and makes Save stop
            ' at the Theme check. Where the lookup's COM class is missing, MyTextBox2 keeps what
            ' was typed into it.
            Try
                MyTextBox2.Text = CStr(App.AppStartup.ProcessRecords(MyTextBox1.Text.Trim(), 2))
            Catch ex As Exception
            End Try
        Else
            ' Because of Trim, whitespace-only text also counts as empty and clears MyTextBox2.
            MyTextBox2.Text = ""
        End If
    End Sub

    Private Function 获取所有元素() As App.Settings.SessionDefaults
        Dim elements As New App.Settings.SessionDefaults
        ' Every value is trimmed, so a field holding only spaces counts as empty in the save
        ' checks.
        elements.Locale = MyTextBox1.Text.Trim()
        elements.Theme = MyTextBox2.Text.Trim()
        elements.Region = MyTextBox3.Text.Trim()
        elements.Currency = MyTextBox4.Text.Trim()
        elements.TimeZone = MyTextBox5.Text.Trim()
        elements.Language = MyTextBox6.Text.Trim()
        elements.Encoding = MyTextBox7.Text.Trim()
        elements.Culture = MyTextBox8.Text.Trim()
        ' Val reads only the leading number and ignores the rest. "3.5x" gives 3.5, and "" or
        ' "abc" gives 0, so these four fields never throw while the record is being collected.
        elements.Opacity = Val(MyTextBox9.Text.Trim())
        elements.Scale = Val(MyTextBox10.Text.Trim())
        elements.Volume = Val(MyTextBox11.Text.Trim())
        elements.Brightness = Val(MyTextBox12.Text.Trim())
        elements.Remark = MyTextBox13.Text.Trim()
        elements.Token = MyTextBox14.Text.Trim()
        Return elements
    End Function

    Private Sub 取消(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing here discards the typed values. Nothing is saved and the parent form is not
        ' updated.
        Me.Close()
    End Sub

    Private Sub 关闭窗体(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Close()
    End Sub
End Class
End Namespace
