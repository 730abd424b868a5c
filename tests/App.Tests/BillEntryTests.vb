Imports App

''' <summary>
''' The five bill-entry pages, each opened as the main window opens it, over a database made from
''' the schema. Lines come through the lookup chain: the scan box, the lookup list and the price ×
''' quantity dialog. The numbering and saving SQL of these pages is hidden, so a save ends in the
''' page's own save-failed message (also hidden, so its text is blank).
''' </summary>
Public Class BillEntryTests
    Implements IDisposable

    Private ReadOnly _path As String = NewDatabasePath()
    Private ReadOnly _notices As New List(Of String)
    Private ReadOnly _main As App3.BSForm = MainWindow()

    ''' <summary>Two goods that the scan box finds by their codes B0001 and B0002.</summary>
    Public Sub New()
        ConnectDatabase(_path, TwoGoods)
        _main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DropMainWindow(_main)
        CloseDatabase(_path)
    End Sub

    ''' <summary>Closing the page clears the main window's flag, so its entry opens a new one.</summary>
    Private Function ClosesAndClears(page As Form, flag As Func(Of Boolean)) As Boolean
        page.Close()
        Return Not flag()
    End Function

    Private Function Save(button As Button) As List(Of String)
        _notices.Clear()
        Answering(Sub() button.PerformClick(), _notices)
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
        ScanTwoGoods(scanBox, _notices)
        Assert.Equal({"2", "5", "13"}, totals.Select(Function(l) l.Text))
        EndsInItsSaveFailedMessage(saveButton, grid)
    End Sub

    <Fact>
    Public Sub WholesaleOrderNeedsACustomerAndLinesTotalsThemAndEndsInItsSaveFailedMessage()
        Dim page As DataEntry.MainForm = OpenPage(Of DataEntry.MainForm)(_main, _main.newWholesaleOrderMenuItem)
        RefusesAnEmptyBill(page.Button2, page.MyComboBox1)
        ScanTwoGoods(page.MyTextBox1, _notices)
        With page.DataGridView1.Rows(0)
            Assert.Equal({"1", "B0001", "可乐", "4", "2.5", "10"}, { .Cells(0).Value, .Cells(1).Value, .Cells(2).Value, .Cells(6).Value, .Cells(8).Value, .Cells(9).Value})
        End With
        Assert.Equal("13", page.Label4.Text)
        EndsInItsSaveFailedMessage(page.Button2, page.DataGridView1)
        Assert.True(ClosesAndClears(page, Function() _main.HasReportHistory))
    End Sub

    ''' <summary>
    ''' A quantity typed into the grid, 4 to 6, shows in the line amount and the total once the edit
    ''' ends. Text that is no number is refused, and the total stays.
    ''' </summary>
    <Fact>
    Public Sub AQuantityEditedInTheGridShowsInTheLineAmountAndTheTotal()
        Dim page As DataEntry.MainForm = OpenPage(Of DataEntry.MainForm)(_main, _main.newWholesaleOrderMenuItem)
        ScanTwoGoods(page.MyTextBox1, _notices)
        Dim grid As DataGridView = page.DataGridView1
        grid.Focus()
        grid.CurrentCell = grid.Rows(0).Cells(6)
        Assert.True(grid.BeginEdit(True))
        grid.EditingControl.Text = "6"
        grid.CurrentCell = grid.Rows(1).Cells(6)
        Assert.Equal({"15", "18"}, {grid.Rows(0).Cells(9).Value, page.Label4.Text})
        Assert.True(grid.BeginEdit(True))
        grid.EditingControl.Text = "abc"
        Assert.False(grid.EndEdit())
        grid.CancelEdit()
        Assert.Equal("18", page.Label4.Text)
        page.Close()
    End Sub

    <Fact>
    Public Sub OrderWithStockRefusesAnEmptyOrderTotalsTwoLinesAndEndsInItsSaveFailedMessage()
        Dim page As DataEntryApp.DataEntryForm = OpenPage(Of DataEntryApp.DataEntryForm)(_main, _main.productLossMenuItem)
        Assert.Equal({"没有可保存的商品！"}, Save(page.Button2))
        ScanTwoGoods(page.MyTextBox1, _notices)
        Assert.Equal({"2", "5", "13.00", "10.00"}, {page.Label7.Text, page.Label8.Text, page.Label10.Text, page.DataGridView1.Rows(0).Cells(8).Value})
        Assert.Equal({"单据保存失败！"}, Save(page.Button2))
        Assert.Equal(2, page.DataGridView1.RowCount)
        Assert.True(ClosesAndClears(page, Function() _main.HasShopInfo))
    End Sub

    <Fact>
    Public Sub StockReceiptRefusesAnEmptyBillTotalsTwoLinesAndEndsInItsSaveFailedMessage()
        Dim page As Reporting.ReportForm = OpenPage(Of Reporting.ReportForm)(_main, _main.productGainMenuItem)
        Assert.Single(Save(page.Button2))
        TotalsTwoLinesAndEndsInItsSaveFailedMessage(page.MyTextBox1, {page.Label7, page.Label8, page.Label10}, page.Button2, page.DataGridView1)
        ' A deleted line leaves the totals, which the save stores, to the line that is left.
        page.DataGridView1.CurrentCell = page.DataGridView1.Rows(0).Cells(1)
        Answering(Sub() page.删除ToolStripMenuItem.PerformClick(), _notices)
        Assert.Equal({"1", "1", "3"}, {page.Label7.Text, page.Label8.Text, page.Label10.Text})
        Assert.True(ClosesAndClears(page, Function() _main.HasMaintenance))
    End Sub

    <Fact>
    Public Sub MemberConsumptionNeedsAMemberAndLinesTotalsThemAndEndsInItsSaveFailedMessage()
        Dim page As Reporting3.MainForm = OpenPage(Of Reporting3.MainForm)(_main, _main.newReturnOrderMenuItem)
        RefusesAnEmptyBill(page.Button2, page.MyComboBox1)
        TotalsTwoLinesAndEndsInItsSaveFailedMessage(page.MyTextBox1, {page.Label7, page.Label8, page.Label10}, page.Button2, page.DataGridView1)
        Assert.True(ClosesAndClears(page, Function() _main.AuditSent))
    End Sub

    <Fact>
    Public Sub PurchaseBillNeedsASupplierAndLinesTotalsThemAndEndsInItsSaveFailedMessage()
        Dim page As ge.MainForm = OpenPage(Of ge.MainForm)(_main, _main.newPurchaseOrderMenuItem)
        RefusesAnEmptyBill(page.Button2, page.MyComboBox1)
        TotalsTwoLinesAndEndsInItsSaveFailedMessage(page.MyTextBox1, {page.Label7, page.Label8, page.Label10}, page.Button2, page.DataGridView1)
        Assert.True(ClosesAndClears(page, Function() _main.GridDirty))
    End Sub
End Class
