Imports App
Imports Mono.Data.Sqlite

''' <summary>
''' The counter sale page and the receipt history, each opened as the main window opens it, over a
''' database made from the schema, with Debian's CUPS PDF printer as this machine's default printer
''' (.ci/run sets it up). The sale's numbering and saving SQL and the receipt list's SQL are hidden.
''' </summary>
Public Class CounterSaleTests
    Implements IDisposable

    Private Shared ReadOnly StockRow As Reflection.FieldInfo = GetType(Estimator.EstimateForm).GetField("drr", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
    Private ReadOnly _path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".db")
    Private ReadOnly _pdfFolder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
    Private ReadOnly _notices As New List(Of String)

    ' The main window as the login shows it: the program's My.Forms default instance, which the
    ' pages reach when they close. This project's own My namespace hides the program's.
    Private Shared ReadOnly DefaultInstance As Reflection.PropertyInfo = GetType(App3.BSForm).Assembly.GetType("My.MyProject+MyForms").GetProperty("BSForm")
    Private Shared ReadOnly Forms As Object = GetType(App3.BSForm).Assembly.GetType("My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
    Private ReadOnly _main As App3.BSForm = CType(DefaultInstance.GetValue(Forms), App3.BSForm)

    ''' <summary>Two goods that the code box finds by their codes B0001 and B0002.</summary>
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
        AppStartup.Settings.PrinterName = Nothing
        ' Dropping the status worker unhooks its retries against the licence server.
        _main.statusWorker = Nothing
        DefaultInstance.SetValue(Forms, Nothing)
        CType(AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection().Close()
        IO.File.Delete(_path)
    End Sub

    Private Function OpenPage(Of T As Form)(entry As ToolStripItem) As T
        entry.PerformClick()
        Dim page As T = CType(_main.tabControl1.SelectedTab.Form, T)
        PumpUntil(Function() page.IsHandleCreated)
        Return page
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

    Private Function Receipts() As String()
        If Not IO.Directory.Exists(_pdfFolder) Then Return New String() {}
        Return IO.Directory.GetFiles(_pdfFolder, "*.pdf")
    End Function

    ''' <summary>The PDF printer writes its file a moment after the job is sent.</summary>
    Private Function NewReceipt(before As String()) As String
        Dim deadline As Date = Now.AddSeconds(30)
        Do
            Dim added As String() = Receipts().Except(before).ToArray()
            If added.Length > 0 AndAlso New IO.FileInfo(added(0)).Length > 0 Then Return added(0)
            Threading.Thread.Sleep(200)
        Loop While Now < deadline
        Return Nothing
    End Function

    ''' <summary>
    ''' Two goods through the code box, the lookup list and the price × quantity dialog: 4 × 2.5 and
    ''' 1 × 3 make 13. The order-number check is hidden SQL, so the save ends in the page's own
    ''' save-failed message before anything is written or printed.
    ''' </summary>
    <Fact>
    Public Sub SellsTwoItemsTotalsThemAndEndsItsSaveInItsSaveFailedMessage()
        Dim page As App.Import.BarCodePrintForm = OpenPage(Of App.Import.BarCodePrintForm)(_main.retailMenuItem)
        Assert.True(_main.HasPrintTemplates)
        For Each line As String() In {New String() {"B0001", "2.5", "4"}, New String() {"B0002", "3", "1"}}
            page.MyTextBox1.Text = line(0)
            Answering(Sub() Raise(page.MyTextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(13))), line(1), line(2))
        Next
        With page.DataGridView1.Rows(0)
            Assert.Equal({"1", "B0001", "4", "2.5", "10"}, { .Cells(0).Value, .Cells(2).Value, .Cells(6).Value, .Cells(8).Value, .Cells(9).Value})
        End With
        Assert.Equal(2, page.DataGridView1.RowCount)
        Assert.Equal("13", page.Label4.Text)

        Answering(Sub() page.Button2.PerformClick())
        Assert.Single(_notices)
        Using connection As New SqliteConnection("Data Source=" & _path)
            connection.Open()
            Using command As New SqliteCommand("select count(*) from db_vipcard_info", connection)
                Assert.Equal(0L, CLng(command.ExecuteScalar()))
            End Using
        End Using
        Assert.Equal(2, page.DataGridView1.RowCount)
        Assert.True(page.Button2.Enabled)

        page.Close()
        Assert.False(_main.HasPrintTemplates)
    End Sub

    <Fact>
    Public Sub ReprintsAReceiptFromTheHistoryOnThePrinterTheSettingsName()
        Dim history As BarCodePrint.BarCodePrintForm = OpenPage(Of BarCodePrint.BarCodePrintForm)(_main.retailRecordsMenuItem)
        ' The list of receipts is read with hidden SQL: the worker fails and the list stays empty.
        PumpUntil(Function() Not history.MyProgress1.Visible)
        Assert.Empty(history.ListView1.Items)
        history.MyTextBox2.Text = "202612150001"

        ' The settings file's name is a hidden string, so the settings name no printer: the
        ' default printer prints.
        AppStartup.LoadSettings()
        Dim before As String() = Receipts()
        history.ToolStripButton2.PerformClick()
        Assert.NotNull(NewReceipt(before))

        ' A printer name that this machine lacks: the print fails and the button swallows it.
        AppStartup.Settings.PrinterName = "NoSuchPrinter"
        before = Receipts()
        history.ToolStripButton2.PerformClick()
        Threading.Thread.Sleep(2000)
        Assert.Equal(before, Receipts())

        AppStartup.Settings.PrinterName = "PDF"
        history.ToolStripButton2.PerformClick()
        Assert.NotNull(NewReceipt(before))

        history.Close()
        Assert.False(_main.AlignDirty)
    End Sub
End Class
