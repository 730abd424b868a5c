Imports App
Imports Mono.Data.Sqlite

''' <summary>
''' The five bill-entry pages, each opened as the main window opens it, over a database made from
''' the schema. Lines come through the lookup chain: the scan box, the lookup list and the price ×
''' quantity dialog. The numbering and saving SQL of these pages is hidden, so a save ends in the
''' page's own save-failed message (also hidden, so its text is blank).
''' </summary>
Public Class BillEntryTests
    Implements IDisposable

    Private Shared ReadOnly StockRow As Reflection.FieldInfo = GetType(Estimator.EstimateForm).GetField("drr", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
    Private ReadOnly _path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".db")
    Private ReadOnly _notices As New List(Of String)

    ' The main window as the login shows it: the program's My.Forms default instance, which the
    ' pages reach when they close. This project's own My namespace hides the program's.
    Private Shared ReadOnly DefaultInstance As Reflection.PropertyInfo = GetType(App3.BSForm).Assembly.GetType("My.MyProject+MyForms").GetProperty("BSForm")
    Private Shared ReadOnly Forms As Object = GetType(App3.BSForm).Assembly.GetType("My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
    Private ReadOnly _main As App3.BSForm = CType(DefaultInstance.GetValue(Forms), App3.BSForm)

    ''' <summary>Two goods that the scan box finds by their codes B0001 and B0002.</summary>
    Public Sub New()
        SqliteConnection.CreateFile(_path)
        Using connection As New SqliteConnection("Data Source=" & _path)
            connection.Open()
            Using command As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "schema.sql")) &
                                               "insert into Advertisement (ADCode, AdContent, AdPrice, OpenTime, ReleaseTime, items) values ('B0001', '可乐', '箱', '330ml', '6901', '1'), ('B0002', '雪碧', '箱', '500ml', '6902', '2');", connection)
                command.ExecuteNonQuery()
            End Using
        End Using
        Assert.True(CType(AppStartup.Database, App.Data2.DatabaseGateway).TryConnect(_path, ""))
        _main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dropping the status worker unhooks its retries against the licence server.
        _main.statusWorker = Nothing
        DefaultInstance.SetValue(Forms, Nothing)
        CType(AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection().Close()
        IO.File.Delete(_path)
    End Sub

    ''' <summary>Opens a page from its menu entry, as a tab of the main window.</summary>
    Private Function OpenPage(Of T As Form)(entry As ToolStripItem) As T
        entry.PerformClick()
        Dim page As T = CType(_main.tabControl1.SelectedTab.Form, T)
        PumpUntil(Function() page.IsHandleCreated)
        Return page
    End Function

    ''' <summary>Closing the page clears the main window's flag, so its entry opens a new one.</summary>
    Private Function ClosesAndClears(page As Form, flag As Func(Of Boolean)) As Boolean
        page.Close()
        Return Not flag()
    End Function

    Private Shared Sub PumpUntil(done As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(10)
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>
    ''' Runs act while answering the dialogs it opens: a confirmation is confirmed, each notice is
    ''' closed and its text kept, the lookup list takes its first match with Enter and the price ×
    ''' quantity dialog gets price and quantity.
    ''' </summary>
    Private Sub Answering(act As Action, Optional price As String = "", Optional quantity As String = "")
        Using responder As New Timer With {.Interval = 50}
            AddHandler responder.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If TypeOf f Is App.Ui.WelcomeDialog Then
                            _notices.Add(CType(f, App.Ui.WelcomeDialog).Label1.Text)
                            f.Close()
                        ElseIf TypeOf f Is App.Dialogs.StartupDialog Then
                            CType(f, App.Dialogs.StartupDialog).CommandLink1.PerformClick()
                        ElseIf TypeOf f Is GridScreens.GridForm AndAlso CType(f, GridScreens.GridForm).DataGridView1.RowCount > 0 AndAlso f.Tag Is Nothing Then
                            f.Tag = "taken"
                            ' Enter opens the next dialog modally, so it runs after this tick.
                            f.BeginInvoke(New Action(Sub() Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Enter))))
                        ElseIf TypeOf f Is Estimator.EstimateForm AndAlso Not CType(f, Estimator.EstimateForm).BackgroundWorker1.IsBusy Then
                            Dim estimate As Estimator.EstimateForm = CType(f, Estimator.EstimateForm)
                            ' The stock query's SQL is hidden, so the worker finds no stock row;
                            ' the dialog gets the row that query would give.
                            If StockRow.GetValue(estimate) Is Nothing Then
                                StockRow.SetValue(estimate, New bm.WorkerResult With {.Amount1 = 100})
                                estimate.Button1.Enabled = True
                            End If
                            estimate.MyTextBox1.Text = price
                            estimate.MyTextBox2.Text = quantity
                            estimate.Button1.PerformClick()
                        End If
                    Next
                End Sub
            responder.Start()
            act()
        End Using
    End Sub

    ''' <summary>Scans the two goods: 4 × 2.5 and 1 × 3, 5 pieces for 13 in all.</summary>
    Private Sub AddTwoLines(scanBox As Control)
        For Each line As String() In {New String() {"B0001", "2.5", "4"}, New String() {"B0002", "3", "1"}}
            scanBox.Text = line(0)
            Answering(Sub() Raise(scanBox, "OnKeyPress", New KeyPressEventArgs(ChrW(13))), line(1), line(2))
        Next
    End Sub

    Private Function Save(button As Button) As List(Of String)
        _notices.Clear()
        Answering(Sub() button.PerformClick())
        Return _notices
    End Function

    ''' <summary>
    ''' An empty bill is refused: first for the missing name, then, with a name, for the missing
    ''' lines. Each refusal is one notice (the hidden texts are blank).
    ''' </summary>
    Private Sub RefusesAnEmptyBill(saveButton As Button, nameBox As ComboBox)
        Assert.Single(Save(saveButton))
        nameBox.Text = "王记商行"
        Assert.Single(Save(saveButton))
    End Sub

    ''' <summary>The save ends in one message and leaves the lines on the page, ready again.</summary>
    Private Sub EndsInItsSaveFailedMessage(saveButton As Button, grid As DataGridView)
        Assert.Single(Save(saveButton))
        Assert.Equal(2, grid.RowCount)
        Assert.True(saveButton.Enabled)
    End Sub

    ''' <summary>
    ''' The stock receipt, member consumption and purchase bill share one layout: two lines make
    ''' 2 rows, 5 pieces and 13 in Label7, 8 and 10, and the save ends in its save-failed message.
    ''' </summary>
    Private Sub TotalsTwoLinesAndEndsInItsSaveFailedMessage(scanBox As Control, totals As Label(), saveButton As Button, grid As DataGridView)
        AddTwoLines(scanBox)
        Assert.Equal({"2", "5", "13"}, totals.Select(Function(l) l.Text))
        EndsInItsSaveFailedMessage(saveButton, grid)
    End Sub

    <Fact>
    Public Sub WholesaleOrderNeedsACustomerAndLinesTotalsThemAndEndsInItsSaveFailedMessage()
        Dim page As DataEntry.MainForm = OpenPage(Of DataEntry.MainForm)(_main.newWholesaleOrderMenuItem)
        RefusesAnEmptyBill(page.Button2, page.MyComboBox1)
        AddTwoLines(page.MyTextBox1)
        With page.DataGridView1.Rows(0)
            Assert.Equal({"1", "B0001", "4", "2.5", "10"}, { .Cells(0).Value, .Cells(2).Value, .Cells(6).Value, .Cells(8).Value, .Cells(9).Value})
        End With
        Assert.Equal("13", page.Label4.Text)
        EndsInItsSaveFailedMessage(page.Button2, page.DataGridView1)
        Assert.True(ClosesAndClears(page, Function() _main.HasReportHistory))
    End Sub

    <Fact>
    Public Sub OrderWithStockRefusesAnEmptyOrderTotalsTwoLinesAndEndsInItsSaveFailedMessage()
        Dim page As DataEntryApp.DataEntryForm = OpenPage(Of DataEntryApp.DataEntryForm)(_main.productLossMenuItem)
        Assert.Equal({"没有可保存的商品！"}, Save(page.Button2))
        AddTwoLines(page.MyTextBox1)
        Assert.Equal({"2", "5", "13.00", "10.00"}, {page.Label7.Text, page.Label8.Text, page.Label10.Text, page.DataGridView1.Rows(0).Cells(8).Value})
        Assert.Equal({"单据保存失败！"}, Save(page.Button2))
        Assert.Equal(2, page.DataGridView1.RowCount)
        Assert.True(ClosesAndClears(page, Function() _main.HasShopInfo))
    End Sub

    <Fact>
    Public Sub StockReceiptRefusesAnEmptyBillTotalsTwoLinesAndEndsInItsSaveFailedMessage()
        Dim page As Reporting.ReportForm = OpenPage(Of Reporting.ReportForm)(_main.productGainMenuItem)
        Assert.Single(Save(page.Button2))
        TotalsTwoLinesAndEndsInItsSaveFailedMessage(page.MyTextBox1, {page.Label7, page.Label8, page.Label10}, page.Button2, page.DataGridView1)
        Assert.True(ClosesAndClears(page, Function() _main.HasMaintenance))
    End Sub

    <Fact>
    Public Sub MemberConsumptionNeedsAMemberAndLinesTotalsThemAndEndsInItsSaveFailedMessage()
        Dim page As Reporting3.MainForm = OpenPage(Of Reporting3.MainForm)(_main.newReturnOrderMenuItem)
        RefusesAnEmptyBill(page.Button2, page.MyComboBox1)
        TotalsTwoLinesAndEndsInItsSaveFailedMessage(page.MyTextBox1, {page.Label7, page.Label8, page.Label10}, page.Button2, page.DataGridView1)
        Assert.True(ClosesAndClears(page, Function() _main.AuditSent))
    End Sub

    <Fact>
    Public Sub PurchaseBillNeedsASupplierAndLinesTotalsThemAndEndsInItsSaveFailedMessage()
        Dim page As ge.MainForm = OpenPage(Of ge.MainForm)(_main.newPurchaseOrderMenuItem)
        RefusesAnEmptyBill(page.Button2, page.MyComboBox1)
        TotalsTwoLinesAndEndsInItsSaveFailedMessage(page.MyTextBox1, {page.Label7, page.Label8, page.Label10}, page.Button2, page.DataGridView1)
        Assert.True(ClosesAndClears(page, Function() _main.GridDirty))
    End Sub
End Class
