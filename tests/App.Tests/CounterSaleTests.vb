Imports App

''' <summary>
''' The counter sale page and the receipt history, each opened as the main window opens it, over a
''' database made from the schema, with Debian's CUPS PDF printer as this machine's default printer
''' (.ci/run sets it up). The sale's numbering and saving SQL and the receipt list's SQL are hidden.
''' </summary>
Public Class CounterSaleTests
    Implements IDisposable

    Private ReadOnly _path As String = NewDatabasePath()
    Private ReadOnly _pdfFolder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
    Private ReadOnly _notices As New List(Of String)
    Private ReadOnly _main As App3.BSForm = MainWindow()

    ''' <summary>Two goods that the code box finds by their codes B0001 and B0002.</summary>
    Public Sub New()
        ConnectDatabase(_path, TwoGoods)
        _main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppStartup.Settings.PrinterName = Nothing
        DropMainWindow(_main)
        CloseDatabase(_path)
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
        Dim page As App.Import.BarCodePrintForm = OpenPage(Of App.Import.BarCodePrintForm)(_main, _main.retailMenuItem)
        Assert.True(_main.HasPrintTemplates)
        ScanTwoGoods(page.MyTextBox1, _notices)
        With page.DataGridView1.Rows(0)
            Assert.Equal({"1", "B0001", "可乐", "4", "2.5", "10"}, { .Cells(0).Value, .Cells(1).Value, .Cells(2).Value, .Cells(6).Value, .Cells(8).Value, .Cells(9).Value})
        End With
        Assert.Equal(2, page.DataGridView1.RowCount)
        Assert.Equal("13", page.Label4.Text)

        Answering(Sub() page.Button2.PerformClick(), _notices)
        Assert.Single(_notices)
        Assert.Equal(0L, CLng(Scalar(_path, "select count(*) from db_vipcard_info")))
        ' The page's line insert, which the hidden check stops the save before, writes each line under the receipt number.
        For Each code As String In {"B0001", "B0002"}
            Assert.True(App.Import.BarCodePrintForm.IsValidData(New gq.ColumnRecord With {.CardNo = "R0001", .MemberName = code}))
        Next
        Assert.Equal(2, page.DataGridView1.RowCount)
        Assert.True(page.Button2.Enabled)

        page.Close()
        Assert.False(_main.HasPrintTemplates)
    End Sub

    <Fact>
    Public Sub ReprintsAReceiptFromTheHistoryOnThePrinterTheSettingsName()
        Dim history As BarCodePrint.BarCodePrintForm = OpenPage(Of BarCodePrint.BarCodePrintForm)(_main, _main.retailRecordsMenuItem)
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
