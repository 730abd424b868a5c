Imports App
Imports App.Dialogs
Imports App.Ui

''' <summary>
''' Purchase, return and inventory pages, the Excel export and the stock dialogs, over a database
''' made from the shipped schema, behind the login: the pages open from the main window's entries.
''' </summary>
Public Class StockPagesTests
    Implements IDisposable

    Private ReadOnly _path As String = NewDatabasePath()
    Private ReadOnly _main As App3.BSForm = MainWindow()

    Public Sub New()
        ConnectDatabase(_path)
        _main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DropMainWindow(_main)
        CloseDatabase(_path)
    End Sub

    ''' <summary>
    ''' Answers every message and confirmation the code opens while a test runs: confirmations get
    ''' the answer given, messages are closed. Each dialog's kind is kept in order.
    ''' </summary>
    Private NotInheritable Class DialogAnswerer
        Implements IDisposable
        Private ReadOnly _timer As New Timer With {.Interval = 50}
        Public ReadOnly Seen As New List(Of String)
        ''' <summary>The path a save dialog is answered with.</summary>
        Public SaveAs As String
        Public Sub New(confirm As Boolean)
            AddHandler _timer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                            If TypeOf open Is WelcomeDialog Then
                                                Seen.Add("message")
                                                CType(open, WelcomeDialog).Button1.PerformClick()
                                            ElseIf TypeOf open Is StartupDialog Then
                                                Seen.Add("confirm")
                                                If confirm Then CType(open, StartupDialog).CommandLink1.PerformClick() Else open.Close()
                                            ElseIf open.GetType().Name = "DialogForm" Then
                                                Seen.Add("save")
                                                open.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = SaveAs
                                                open.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                            ElseIf TypeOf open Is App.Security.PasswordForm OrElse TypeOf open Is App.Forms8.MainForm Then
                                                Seen.Add("lookup")
                                                open.Close()
                                            ElseIf open.Modal AndAlso TypeOf open Is App.Forms3.ConfigForm Then
                                                Seen.Add("split:" & CType(open, App.Forms3.ConfigForm).MyTextBox1.Text)
                                                open.Close()
                                            ElseIf open.Modal AndAlso TypeOf open Is App.Ui2.ConfigForm Then
                                                Seen.Add("merge:" & CType(open, App.Ui2.ConfigForm).MyTextBox1.Text)
                                                open.Close()
                                            ElseIf open.Modal AndAlso TypeOf open Is FieldEntry.FieldEntryDialog Then
                                                Seen.Add("details:" & CType(open, FieldEntry.FieldEntryDialog).MyTextBox1.Text)
                                                open.Close()
                                            End If
                                        Next
                                    End Sub
            _timer.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

    ''' <summary>A stock row in the column order of the stock table (bm.WorkerResult).</summary>
    Private Shared Function StockTable() As DataTable
        Dim table As New DataTable()
        For Each name As String In {"Id", "Key1", "Key2", "Key3", "Key4", "Key5", "Amount1", "Key6", "Amount2", "Amount3", "Amount4", "Text1", "Text2", "Text3", "Amount5", "Text4"}
            table.Columns.Add(name)
        Next
        table.Rows.Add(1, "可乐", "饮料", "330ml", "罐", "百事", 24, "箱", 40, 50, 1, "", "", "", 0, "")
        table.Rows.Add(2, "雪碧", "饮料", "330ml", "罐", "可口", 6, "箱", 38, 48, 1, "", "", "", 0, "")
        Return table
    End Function

    Private Shared Sub WaitFor(worker As ComponentModel.BackgroundWorker)
        Do
            Application.DoEvents()
        Loop While worker.IsBusy
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ReturnOrderPageRefusesToExportAnEmptyOrderAndExportsItsLinesToAnXlsName()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Using answers As New DialogAnswerer(True) With {.SaveAs = file}
            Dim page As App.Forms7.PurchaseOrderForm = OpenPage(Of App.Forms7.PurchaseOrderForm)(_main, _main.confirmWholesaleMenuItem)
            page.Button3.PerformClick()
            Assert.Equal({"message"}, answers.Seen)
            page.DataGridView1.DataSource = StockTable()
            page.Button3.PerformClick()
            Assert.Equal({"message", "save", "message"}, answers.Seen)
            ' The writer writes only .xls, so an .xlsx name is not written.
            answers.SaveAs = IO.Path.ChangeExtension(file, ".xlsx")
            page.Button3.PerformClick()
        End Using
        Assert.False(IO.File.Exists(IO.Path.ChangeExtension(file, ".xlsx")))
        Using stream As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sheet As NPOI.SS.UserModel.ISheet = NPOI.SS.UserModel.WorkbookFactory.Create(stream).GetSheetAt(0)
            Assert.Equal(2, sheet.LastRowNum)
            Assert.Equal("雪碧", sheet.GetRow(2).GetCell(1).StringCellValue)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub PurchasePageOpensItsLookupOnlyForANumericOrderCode()
        Using answers As New DialogAnswerer(True)
            Dim page As App.Export.PurchaseOrderForm = OpenPage(Of App.Export.PurchaseOrderForm)(_main, _main.confirmPurchaseMenuItem)
            page.添加ToolStripMenuItem.PerformClick()
            page.MyTextBox1.Text = "A12"
            page.添加ToolStripMenuItem.PerformClick()
            Assert.Empty(answers.Seen)
            page.MyTextBox1.Text = "1001"
            page.添加ToolStripMenuItem.PerformClick()
            Assert.Equal({"lookup"}, answers.Seen)
        End Using
    End Sub

    ''' <summary>
    ''' The third order page opens empty; the two browsers clear the main window's flag when they
    ''' close, so their entries open them again.
    ''' </summary>
    <Fact>
    Public Sub ThirdOrderPageOpensEmptyAndTheBrowsersOpenAgainAfterTheyClose()
        Dim orders As App2.DataImportForm = OpenPage(Of App2.DataImportForm)(_main, _main.confirmReturnMenuItem)
        Assert.Equal(0, orders.DataGridView1.Rows.Count)
        Dim statistics As DataBrowser.MainForm = OpenPage(Of DataBrowser.MainForm)(_main, _main.lossQueryMenuItem)
        Dim history As DataBrowser4.DataBrowserForm = OpenPage(Of DataBrowser4.DataBrowserForm)(_main, _main.wholesaleOrderQueryMenuItem)
        Assert.True(_main.ExportSent And _main.HasSalesHistory)
        statistics.Close()
        history.Close()
        Assert.False(_main.ExportSent Or _main.HasSalesHistory)
        Assert.NotSame(statistics, OpenPage(Of DataBrowser.MainForm)(_main, _main.lossQueryMenuItem))
        Assert.NotSame(history, OpenPage(Of DataBrowser4.DataBrowserForm)(_main, _main.wholesaleOrderQueryMenuItem))
    End Sub

    <Fact>
    Public Sub InventoryPageOpensTheSplitMergeAndDetailsDialogsOnTheCurrentRowAndDropsADeletedRow()
        Using answers As New DialogAnswerer(False)
            Dim page As App.Forms2.MainForm = OpenPage(Of App.Forms2.MainForm)(_main, _main.inventoryQueryMenuItem)
            page.DataGridView1.DataSource = StockTable()
            page.DataGridView1.CurrentCell = page.DataGridView1.Rows(1).Cells(1)
            page.SplitMenuItem.PerformClick()
            page.MergeMenuItem.PerformClick()
            page.DetailsMenuItem.PerformClick()
            Assert.Equal({"split:雪碧", "merge:雪碧", "details:雪碧"}, answers.Seen)
            page.ise(0)
            Assert.Equal(1, page.DataGridView1.Rows.Count)
            Assert.Equal("1", page.Label12.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Both unit dialogs find the goods record by the six keys, then refuse to take out more than
    ''' the stock on hand, before any confirmation or write; within the stock they ask to confirm.
    ''' </summary>
    <Fact>
    Public Sub UnitDialogsRefuseToTakeMoreThanTheStockOnHand()
        Execute(_path, "insert into CheckAd (ADCode, Type, Price, ContentFreq, OpenTime, Period, Status) values ('可乐', '饮料', '330ml', '罐', '百事', '瓶', '1')")
        Dim record As New bm.WorkerResult With {.Id = 1, .Key1 = "可乐", .Key2 = "饮料", .Key3 = "330ml", .Key4 = "罐", .Key5 = "百事", .Amount1 = 5, .Key6 = "箱"}
        Using split As New App.Forms3.ConfigForm(record), answers As New DialogAnswerer(False)
            split.Show()
            WaitFor(split.BackgroundWorker1)
            split.MyComboBox4.Text = "瓶"
            split.MyTextBox17.Text = "6"
            split.MyTextBox18.Text = "144"
            split.Button2.PerformClick()
            split.MyTextBox17.Text = "2"
            split.Button2.PerformClick()
            Assert.Equal({"message", "confirm"}, answers.Seen)
            Assert.Equal(DialogResult.None, split.DialogResult)
        End Using
        Using merge As New App.Ui2.ConfigForm(record), answers As New DialogAnswerer(False)
            merge.Show()
            WaitFor(merge.BackgroundWorker1)
            merge.MyComboBox4.Text = "瓶"
            merge.MyTextBox17.Text = "6"
            merge.MyTextBox18.Text = "1"
            merge.Button2.PerformClick()
            merge.MyTextBox17.Text = "2"
            merge.Button2.PerformClick()
            Assert.Equal({"message", "confirm"}, answers.Seen)
            Assert.Equal(DialogResult.None, merge.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub NameListEditorRefusesAnEmptyName()
        Using editor As New App.Forms5.MainForm(), answers As New DialogAnswerer(True)
            editor.Show()
            WaitFor(editor.BackgroundWorker1)
            editor.MyComboBox1.Text = "  "
            editor.Button1.PerformClick()
            editor.Button2.PerformClick()
            Assert.Equal({"message", "message"}, answers.Seen)
        End Using
    End Sub

End Class
