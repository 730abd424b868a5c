' Edits one SessionDefaults record in a form opened from MainForm and writes it back. The
' constructor takes the record and its row index. Loading fills the text boxes from the record and
' starts a BackgroundWorker that fetches dropdown entries into arrays; the completion handler then
' copies those arrays into the combo boxes on the UI thread. Saving reads the boxes into a new
' record, checks the required fields and the revision, and inserts the record through
' DataAccess15. On success it updates the main form's row and replaces the held record, so the
' next save compares against it.
Imports System.ComponentModel
Imports App
Imports App.Settings
Imports App.Ui
Imports DataAccess6
Imports RecordBrowser
Imports Tokens
Namespace fh
Friend Class DetailsForm
#Region "定义变量"
    ''' <summary>
    ''' Owner form. The constructor casts the passed Form with CType, so passing any other form type
    ''' throws InvalidCastException there.
    ''' </summary>
    Private current As MainForm
    ''' <summary>
    ''' Dropdown entry arrays are filled from index 1. Index 0 is left unused, so UBound equals the
    ''' entry count.
    ''' </summary>
    Private zhshu As String()
    Private hydengj As String()
    Private beiz As String()
    Private qianb As String()
    Private wchi As String()

    ''' <summary>
    ''' Set on the worker thread and read in RunWorkerCompleted. A combo box gets its array's
    ''' entries only when its flag is True.
    ''' </summary>
    Private bunad As Boolean
    Private bundwd As Boolean
    Private bunxzq As Boolean
    Private bundoo As Boolean
    Private bundh As Boolean

    ''' <summary>
    ''' Row index in the main form, passed unchanged to MainForm.UpdateRecord on each successful
    ''' save.
    ''' </summary>
    Private dqcx As Integer
    ''' <summary>
    ''' Record being edited and the baseline that Button2_Click compares against. It is replaced by
    ''' the saved record after each successful insert.
    ''' </summary>
    Private cxbianliang As SessionDefaults = New SessionDefaults
#End Region
#Region "窗体构造"
    Public Sub New(e As Form, o As SessionDefaults, s As Integer)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        current = CType(e, MainForm)

        '在 InitializeComponent() 调用之后添加任何初始化。

        dqcx = s
        cxbianliang = o

        ' DoWork and the five buttons are wired here, while RunWorkerCompleted and Load are wired
        ' with Handles.
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler PngButton5.MouseClick, AddressOf PngButton5_MouseClick
        AddHandler PngButton4.MouseClick, AddressOf PngButton4_MouseClick
        AddHandler PngButton3.MouseClick, AddressOf PngButton3_MouseClick
        AddHandler PngButton2.MouseClick, AddressOf PngButton2_MouseClick
        AddHandler PngButton1.MouseClick, AddressOf PngButton1_MouseClick
    End Sub
#End Region
#Region "加载窗体"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        ' Each array starts with one unused slot, so UBound is 0 and the completion loops add
        ' nothing until the worker resizes an array.
        ReDim zhshu(0)
        ReDim hydengj(0)
        ReDim beiz(0)
        ReDim qianb(0)
        ReDim wchi(0)
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True

        ' RunWorkerAsync throws if the worker is already busy, and a second run would also write
        ' the same shared arrays.
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
        ' Runs on the UI thread while the worker may still be loading. Setting MyTextBox1 fires
        ' its TextChanged lookup into MyTextBox2, but the next line writes record.Theme over it,
        ' so the stored Theme wins.
        Call FillForm(cxbianliang)
    End Sub
#End Region

    ''' <summary>
    ''' Checks Locale, Theme, Region and Currency in that order and stops at the first empty one. It
    ''' then branches on whether the six key fields still match the held record. For example,
    ''' editing only Remark takes the first branch, and changing Currency from one code to another
    ''' takes the second.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim record As SessionDefaults = New SessionDefaults
        record = ReadForm()

        If record.Locale = "" Then
            Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(60548), hh.ResourceStrings.GetString(3964))
            tip.ShowDialog()
            Return
        End If
        If record.Theme = "" Then
            Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(60568), hh.ResourceStrings.GetString(3964))
            tip.ShowDialog()
            Return
        End If
        If record.Region = "" Then
            Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(60586), hh.ResourceStrings.GetString(3964))
            tip.ShowDialog()
            Return
        End If
        If record.Currency = "" Then
            Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(60606), hh.ResourceStrings.GetString(3964))
            tip.ShowDialog()
            Return
        End If

        ' And evaluates all six comparisons; every one must match for the edit to keep the same
        ' key.
        If cxbianliang.Locale = record.Locale And cxbianliang.Currency = record.Currency And cxbianliang.TimeZone = record.TimeZone And cxbianliang.Language = record.Language And cxbianliang.Encoding = record.Encoding And cxbianliang.Culture = record.Culture Then
            Dim existing As SessionDefaults = New SessionDefaults
            existing = CType(DataAccess15.ReadRecordWithArgs(record.Locale, record.Currency, record.TimeZone, record.Language, record.Encoding, record.Culture), SessionDefaults)
            ' The save is refused when a row is found under this key (its Locale is non-empty) and
            ' that row's Revision differs from the held record's.
            If Not (existing.Revision = cxbianliang.Revision) And existing.Locale <> "" Then
                Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(60626), hh.ResourceStrings.GetString(3964))
                tip.ShowDialog()
                Return
            End If
            ' ReadForm never sets Revision, so it is copied from the held record before inserting.
            record.Revision = cxbianliang.Revision
            If DataAccess15.TryInsertRecord(record) Then
                current.UpdateRecord(record, dqcx)
                AccessDataGateway.SaveProfile(record)
                Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(57652), hh.ResourceStrings.GetString(3964))
                tip.ShowDialog()
                ' The baseline moves to the saved values only after a successful insert. On
                ' failure the old baseline stays, so a retry takes the same branch.
                cxbianliang = record
            Else
                Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(57666), hh.ResourceStrings.GetString(3964))
                tip.ShowDialog()
            End If
        Else
            Dim existing As SessionDefaults = New SessionDefaults
            existing = CType(DataAccess15.ReadRecordWithArgs(record.Locale, record.Currency, record.TimeZone, record.Language, record.Encoding, record.Culture), SessionDefaults)
            If Not (existing.Revision = cxbianliang.Revision) And existing.Locale <> "" Then
                Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(60626), hh.ResourceStrings.GetString(3964))
                tip.ShowDialog()
            ElseIf AccessDataGateway.ProbeRecordByFields(record.Locale, record.Currency, record.TimeZone, record.Language, record.Encoding, record.Culture) Then
                Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(60648), hh.ResourceStrings.GetString(3964))
                tip.ShowDialog()
            Else
                record.Revision = cxbianliang.Revision
                If DataAccess15.TryInsertRecord(record) Then
                    current.UpdateRecord(record, dqcx)
                    ' Unlike the first branch, this call receives both the old record and the new
                    ' one, because their key fields differ.
                    AccessDataGateway.SaveProfileWithTarget(cxbianliang, record)
                    Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(57652), hh.ResourceStrings.GetString(3964))
                    tip.ShowDialog()
                    cxbianliang = record
                Else
                    Dim tip As WelcomeDialog = New WelcomeDialog(hh.ResourceStrings.GetString(57666), hh.ResourceStrings.GetString(3964))
                    tip.ShowDialog()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the dropdown lists from index 1 on the worker thread; each flag tells whether its
    ''' list found rows. Of the five, only the dates in use (MyTextBox5) have a query in the
    ''' program: DataAccess15.LoadDefaultTable. The other four lists have none and stay empty.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As DoWorkEventArgs)
        ' An exception here is not caught; BackgroundWorker passes it to RunWorkerCompleted as
        ' e.Error.
        Dim dates As DataTable = DataAccess15.LoadDefaultTable()
        ' Sizes the array to the row count so rows 0..n-1 land at indexes 1..n. For example, three
        ' rows give UBound 3.
        ReDim hydengj(dates.Rows.Count)
        For i As Integer = 1 To dates.Rows.Count
            hydengj(i) = dates.Rows(i - 1)(0).ToString()
        Next
        ' With zero rows the flag stays False, and the completion handler leaves MyTextBox5's list
        ' empty.
        bundwd = dates.Rows.Count > 0
    End Sub

    ''' <summary>
    ''' Each button beside a dropdown reloads the lists; a click while they load is ignored.
    ''' </summary>
    Private Sub PngButton1_MouseClick(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub PngButton2_MouseClick(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        PngButton1_MouseClick(sender, e)
    End Sub

    Private Sub PngButton3_MouseClick(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        PngButton1_MouseClick(sender, e)
    End Sub

    Private Sub PngButton4_MouseClick(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        PngButton1_MouseClick(sender, e)
    End Sub

    Private Sub PngButton5_MouseClick(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        PngButton1_MouseClick(sender, e)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork, so the arrays and flags written there are complete. On
    ''' error it shows the message and returns before enabling Button2, leaving every combo list as
    ''' it was.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            Dim tip As WelcomeDialog = New WelcomeDialog(e.Error.Message, hh.ResourceStrings.GetString(3964))
            tip.ShowDialog()
            Return
        End If
        MyTextBox4.Items.Clear()
        If bunad Then
            ' Loops start at 1 to skip the unused slot. DoEvents lets the form repaint while items
            ' are added.
            For i As Long = 1 To UBound(zhshu)
                Application.DoEvents()
                MyTextBox4.Items.Add(zhshu(i))
            Next
        End If
        MyTextBox5.Items.Clear()
        If bundwd Then
            For i As Long = 1 To UBound(hydengj)
                Application.DoEvents()
                MyTextBox5.Items.Add(hydengj(i))
            Next
        End If
        MyTextBox6.Items.Clear()
        If bunxzq Then
            For i As Long = 1 To UBound(beiz)
                Application.DoEvents()
                MyTextBox6.Items.Add(beiz(i))
            Next
        End If
        MyTextBox7.Items.Clear()
        If bundoo Then
            For i As Long = 1 To UBound(qianb)
                Application.DoEvents()
                MyTextBox7.Items.Add(qianb(i))
            Next
        End If
        MyTextBox8.Items.Clear()
        If bundh Then
            For i As Long = 1 To UBound(wchi)
                Application.DoEvents()
                MyTextBox8.Items.Add(wchi(i))
            Next
        End If
        ' Saving is enabled here once a load completes without error.
        Button2.Enabled = True
    End Sub

    Private Sub MyTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox1.TextChanged
        If MyTextBox1.Text.Trim <> "" Then
            ' MyTextBox2 is rewritten from MyTextBox1, and clearing MyTextBox1 clears it too.
            ' Where the lookup's COM class is missing, MyTextBox2 keeps its text.
            Try
                MyTextBox2.Text = CStr(AppStartup.ProcessRecords(MyTextBox1.Text.Trim, 2))
            Catch ex As Exception
            End Try
        Else
            MyTextBox2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Builds a new record from the trimmed boxes without touching cxbianliang. Val reads the
    ''' leading number and stops at the first character it can't use, so "12px" gives 12 and an
    ''' empty box gives 0.
    ''' </summary>
    Private Function ReadForm() As SessionDefaults
        Dim dixin As SessionDefaults
        Dim record As SessionDefaults = New SessionDefaults
        record.Locale = MyTextBox1.Text.Trim
        record.Theme = MyTextBox2.Text.Trim
        record.Region = MyTextBox3.Text.Trim
        record.Currency = MyTextBox4.Text.Trim
        record.TimeZone = MyTextBox5.Text.Trim
        record.Language = MyTextBox6.Text.Trim
        record.Encoding = MyTextBox7.Text.Trim
        record.Culture = MyTextBox8.Text.Trim
        record.Opacity = Val(MyTextBox9.Text.Trim)
        record.Scale = Val(MyTextBox10.Text.Trim)
        record.Volume = Val(MyTextBox11.Text.Trim)
        record.Brightness = Val(MyTextBox12.Text.Trim)
        record.Remark = MyTextBox13.Text.Trim
        record.Token = MyTextBox14.Text.Trim
        dixin = record
        Return dixin
    End Function

    ''' <summary>
    ''' Writes the numeric fields with InvariantCulture so the period decimal separator matches what
    ''' Val reads back in ReadForm. For example, 0.5 shows as "0.5" in every culture, whereas a
    ''' comma culture would give "0,5" and Val would return 0.
    ''' </summary>
    Private Sub FillForm(ByVal record As SessionDefaults)
        Me.MyTextBox1.Text = record.Locale
        Me.MyTextBox2.Text = record.Theme
        Me.MyTextBox3.Text = record.Region
        Me.MyTextBox4.Text = record.Currency
        Me.MyTextBox5.Text = record.TimeZone
        Me.MyTextBox6.Text = record.Language
        Me.MyTextBox7.Text = record.Encoding
        Me.MyTextBox8.Text = record.Culture
        Me.MyTextBox9.Text = record.Opacity.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Me.MyTextBox10.Text = record.Scale.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Me.MyTextBox11.Text = record.Volume.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Me.MyTextBox12.Text = record.Brightness.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Me.MyTextBox13.Text = record.Remark
        Me.MyTextBox14.Text = record.Token
    End Sub

    ''' <summary>
    ''' Closing discards edits not yet saved. The main form has already received each successful
    ''' save through UpdateRecord.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Me.Close()
    End Sub

    Private Sub CloseForm_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Call Me.Close()
    End Sub

End Class
End Namespace
