Imports App
Imports App.Settings

''' <summary>
''' The record browser page, its dialogs and the code lookup chain, on a database made from the
''' schema that ships with the program.
''' </summary>
Public Class RecordBrowserTests
    Implements IDisposable

    Private ReadOnly _path As String = NewDatabasePath()
    Private ReadOnly _forms As New List(Of Form)
    Private ReadOnly _answered As New List(Of Form)
    Private ReadOnly _answerer As New Timer With {.Interval = 50}

    Public Sub New()
        ConnectDatabase(_path)
        ' Message boxes answer OK and confirmations answer with their first button, as a user would.
        AddHandler _answerer.Tick, Sub()
                                       For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If TypeOf form Is App.Ui.WelcomeDialog Then
                                               _answered.Add(form)
                                               DirectCast(form, App.Ui.WelcomeDialog).Button1.PerformClick()
                                           ElseIf TypeOf form Is App.Dialogs.StartupDialog Then
                                               _answered.Add(form)
                                               DirectCast(form, App.Dialogs.StartupDialog).CommandLink1.PerformClick()
                                           End If
                                       Next
                                   End Sub
        _answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _answerer.Stop()
        For Each form As Form In _forms
            form.Dispose()
        Next
        CloseDatabase(_path)
    End Sub

    Private Sub AddRecord(code As String, theme As String)
        Execute(_path, "insert into CheckAd (ADCode, Type, Price, ContentFreq, OpenTime, Period, Status, Comment, items) values (@p0, @p1, '12', '3', '2026-12', '30', '启用', '备注', 1.5)", code, theme)
    End Sub

    Private Function Shown(Of T As Form)(form As T) As T
        _forms.Add(form)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Function OpenBrowser() As RecordBrowser.MainForm
        Dim browser As RecordBrowser.MainForm = Shown(New RecordBrowser.MainForm())
        Assert.True(PumpUntil(Function() Not browser.BackgroundWorker1.IsBusy AndAlso Not browser.Button1.Visible))
        Return browser
    End Function

    Private Shared Function GridCodes(browser As RecordBrowser.MainForm) As String()
        Return browser.Dashboard1.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    <Fact>
    Public Sub BrowserListsTheRecordsFindsOneBySearchAndShowsItWhenPicked()
        AddRecord("B1001", "卡")
        AddRecord("B2002", "券")
        Dim browser As RecordBrowser.MainForm = OpenBrowser()
        Assert.Equal({"B1001", "B2002"}, GridCodes(browser))
        Dim first As DataGridViewRow = browser.Dashboard1.DataGridView1.Rows(0)
        Assert.Equal({"12", "卡", "1.5"}, {CStr(first.Cells(10).Value), CStr(first.Cells(9).Value), CStr(first.Cells(6).Value)})

        browser.Label2.Text = "2002"
        Raise(browser.Label2, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.True(PumpUntil(Function() Not browser.BackgroundWorker3.IsBusy AndAlso browser.lvwDanju.Items.Count = 1))
        Assert.Equal("B2002", browser.lvwDanju.Items(0).Text)

        browser.lvwDanju.Items(0).Selected = True
        Raise(browser.lvwDanju, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.True(PumpUntil(Function() Not browser.BackgroundWorker5.IsBusy AndAlso GridCodes(browser).Length = 1))
        Assert.Equal({"B2002"}, GridCodes(browser))

        ' Enter on a blank box lists every code again.
        browser.Label2.Text = ""
        Raise(browser.Label2, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.True(PumpUntil(Function() Not browser.BackgroundWorker4.IsBusy AndAlso browser.lvwDanju.Items.Count = 2))
    End Sub

    <Fact>
    Public Sub AddDialogSavesANewRecordAndRefusesADuplicateAndAnEmptyRequiredField()
        Dim browser As RecordBrowser.MainForm = OpenBrowser()
        Dim dialog As App.Ui3.MainForm = Shown(New App.Ui3.MainForm(browser))
        ' The name box also asks the pinyin lookup, whose COM class is not there: the dialog
        ' carries on and the second box keeps what is typed into it.
        dialog.MyTextBox1.Text = "B3003"
        dialog.MyTextBox2.Text = "A"
        For Each box As Control In {dialog.MyTextBox3, dialog.MyTextBox4, dialog.MyTextBox5, dialog.MyTextBox6, dialog.MyTextBox7, dialog.MyTextBox8}
            box.Text = "A"
        Next
        dialog.MyTextBox9.Text = "2.5"
        dialog.Button2.PerformClick()
        Assert.True(PumpUntil(Function() Not browser.BackgroundWorker2.IsBusy AndAlso GridCodes(browser).Length = 1))
        Assert.Equal({"B3003"}, GridCodes(browser))
        Assert.Equal(2.5, CDbl(Scalar(_path, "select items from CheckAd where ADCode = 'B3003'")))

        ' The same six key fields again are a duplicate; a blank third field is refused first.
        dialog.Button2.PerformClick()
        dialog.MyTextBox3.Text = ""
        dialog.MyTextBox1.Text = "B4004"
        dialog.Button2.PerformClick()
        Assert.Equal(1L, CLng(Scalar(_path, "select count(*) from CheckAd")))
        Assert.Equal(3, _answered.Count)
    End Sub

    <Fact>
    Public Sub EditDialogChangesTheRecordAndTheBrowserRow()
        AddRecord("B1001", "卡")
        Dim browser As RecordBrowser.MainForm = OpenBrowser()
        Dim record As SessionDefaults = Tokens.DataAccess15.ReadRecordWithArgs("B1001", "卡", "12", "3", "2026-12", "30")
        Dim dialog As fh.DetailsForm = Shown(New fh.DetailsForm(browser, record, 0))
        Assert.True(PumpUntil(Function() dialog.Button2.Enabled))
        Assert.Equal("卡", dialog.MyTextBox2.Text)
        Assert.Equal({"2026-12"}, dialog.MyTextBox5.Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToArray())
        dialog.MyTextBox2.Text = "新卡"
        dialog.MyTextBox11.Text = "20"
        ' The profile kept under the same key has hidden SQL: that last step fails on its own,
        ' after the record and the browser row are changed.
        Dim failure As Exception = Assert.ThrowsAny(Of Exception)(Sub() dialog.Button2.PerformClick())
        Assert.Contains("AccessDataGateway.SaveProfile", failure.StackTrace)
        Assert.Equal("新卡", CStr(Scalar(_path, "select Type from CheckAd where ADCode = 'B1001'")))
        Assert.Equal(20.0, CDbl(Scalar(_path, "select AdPrice from CheckAd where ADCode = 'B1001'")))
        Assert.Equal("新卡", CStr(browser.Dashboard1.DataGridView1.Rows(0).Cells(9).Value))
    End Sub

    <Fact>
    Public Sub DeleteDialogStopsAtItsStockCheckWhoseSqlIsHidden()
        AddRecord("B1001", "卡")
        Dim browser As RecordBrowser.MainForm = OpenBrowser()
        Dim record As SessionDefaults = Tokens.DataAccess15.ReadRecordWithArgs("B1001", "卡", "12", "3", "2026-12", "30")
        Dim dialog As DataEntry2.DataEntryForm = Shown(New DataEntry2.DataEntryForm(browser, record, 0))
        Assert.Equal("B1001", dialog.MyTextBox1.Text)
        Dim failure As Exception = Assert.ThrowsAny(Of Exception)(Sub() dialog.Button2.PerformClick())
        Assert.Contains("AccessDataGateway.LoadRecordFromFields", failure.StackTrace)
        Assert.Single(_answered)
        Assert.Equal(1L, CLng(Scalar(_path, "select count(*) from CheckAd")))
        Assert.Single(GridCodes(browser))
    End Sub

    <Fact>
    Public Sub SearchBoxOpensTheLookupListWithTheMatchesForATypedCode()
        Execute(_path, "insert into Advertisement (ADCode, AdContent, AdPrice) values ('B100', '甲', '3'), ('B200', '乙', '4'), ('B1001', '丙', '5')")
        Dim listed As String() = Nothing
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick, Sub()
                                     Dim lookup As GridScreens.GridForm = Application.OpenForms.OfType(Of GridScreens.GridForm)().FirstOrDefault()
                                     If lookup IsNot Nothing AndAlso Not lookup.BackgroundWorker1.IsBusy AndAlso lookup.DataGridView1.RowCount > 0 Then
                                         listed = lookup.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("ADCode").Value)).ToArray()
                                         lookup.Close()
                                     End If
                                 End Sub
        watcher.Start()
        AppStartup.SelectedRow = Nothing
        Dim search As App.Security.PasswordForm = Shown(New App.Security.PasswordForm())
        search.MyTextBox1.Text = "B100"
        Raise(search.MyTextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        watcher.Stop()
        Assert.Equal({"B100", "B1001"}, listed)
        Assert.IsType(Of bg.GridRow)(AppStartup.SelectedRow)
        Assert.True(search.IsDisposed)
    End Sub

    <Fact>
    Public Sub EstimateDialogRefusesZeroAndAboveStockAndHandsBackTheTotal()
        Dim item As New SessionDefaults With {.Locale = "B100", .Currency = "件", .Opacity = 2.5}
        Dim dialog As New Estimator.EstimateForm(item)
        StockRow.SetValue(dialog, New bm.WorkerResult With {.Amount1 = 5})
        AppStartup.SelectedRow = New bg.GridRow()
        Shown(dialog)
        ' The stock lookup's SQL is hidden, so its worker fails, and the dialog keeps Button1 off
        ' rather than reading a stock row that the failed load never gave. The row it would give
        ' is the one held above.
        Assert.True(PumpUntil(Function() Not dialog.BackgroundWorker1.IsBusy))
        Assert.False(dialog.Button1.Enabled)
        dialog.Button1.Enabled = True
        Assert.Equal("2.5", dialog.MyTextBox1.Text)

        dialog.MyTextBox2.Text = "0"
        dialog.Button1.PerformClick()
        dialog.MyTextBox2.Text = "6"
        dialog.Button1.PerformClick()
        Assert.Equal(2, _answered.Count)
        Assert.Equal(DialogResult.None, dialog.DialogResult)

        dialog.MyTextBox2.Text = "4"
        Assert.Equal("10", dialog.Label18.Text)
        dialog.Button1.PerformClick()
        Assert.Equal(DialogResult.OK, dialog.DialogResult)
        Dim row As bg.GridRow = DirectCast(AppStartup.SelectedRow, bg.GridRow)
        Assert.Equal({"B100", "件"}, {CStr(row.Title), CStr(row.Prefix)})
        Assert.Equal({2.5, 4.0, 10.0}, {row.Weight, row.Ratio, row.Scale})
    End Sub

End Class
