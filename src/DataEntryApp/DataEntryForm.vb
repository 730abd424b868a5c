' Lets a user build an order line by line in a grid and save it with stock checks. Text typed into
' the search box opens a lookup dialog. Its choice comes back through App.AppStartup.SelectedRow
' and is added as a row. Each change to the rows reruns CalculateTotals, which fills the subtotal
' column and the two totals that saving reads. Saving checks the order number and every line's
' stock first, then writes the order header, each line under the header's number, and the reduced
' stock. Load builds the grid columns and picks the first free order number for today, and
' ClearForm repeats both to start a new order.
Imports App.Dialogs
Imports App.Ui
Imports Records
Imports GridScreens
Imports DataAccess4
Imports DataAccess6

Namespace DataEntryApp
Partial Class DataEntryForm


    Private bsform As Object
    Private repeatEventMosedown As Boolean
    ''' <summary>
    ''' Sum of the quantity column, rounded to a whole number by CalculateTotals; saved as the
    ''' order's Amount.
    ''' </summary>
    Private addTotalmoney As Long = 0
    ''' <summary>
    ''' Sum of the subtotal column with two decimals; saved as the order's Total.
    ''' </summary>
    Private addMaxDiscount As Double = 0

    ''' <summary>
    ''' DoWork and CellMouseDown carry no Handles clause, so they are attached here, after
    ''' InitializeComponent has created the controls.
    ''' </summary>
    Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler DataGridView1.CellMouseDown, AddressOf DataGridView1_CellMouseDown
    End Sub

#Region "dtdoVipmain"


    Private Sub OrderReceisp_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        My.Forms.BSForm.HasShopInfo = False
    End Sub
    Private Sub OrderReceisp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dataGridsp()

        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is still running, hence the IsBusy check; DoWork is
        ' empty, so the worker finishes at once.
        If BackgroundWorker1.IsBusy <> True Then
            ' Start the asynchronous operation.
            BackgroundWorker1.RunWorkerAsync()
        End If
        SetNewOrderNo()
    End Sub

    ''' <summary>
    ''' Rebuilds the ten columns from scratch. Clearing the columns also drops every row, which is
    ''' how ClearForm empties the order. Columns are named "0" to "9", so index and name agree.
    ''' </summary>
    Private Sub dataGridsp()
        With DataGridView1

            '定义使用一个名为Columns的属性和一个名为Add的方法
            .Columns.Clear()
            .DataSource = Nothing
            .Columns.Add(CStr(0), "商品名称")
            .Columns.Add(CStr(1), "厂商")
            .Columns.Add(CStr(2), "规格")
            .Columns.Add(CStr(3), "品号")
            .Columns.Add(CStr(4), "条码")
            .Columns.Add(CStr(5), "数量")
            .Columns.Add(CStr(6), "单位")
            .Columns.Add(CStr(7), "单价")
            .Columns.Add(CStr(8), "小计")
            .Columns.Add(CStr(9), "备注")


            .Columns(0).Width = 170
            .Columns(1).Width = 70
            .Columns(2).Width = 60
            .Columns(3).Width = 80
            .Columns(4).Width = 60
            .Columns(5).Width = 60
            .Columns(6).Width = 60
            .Columns(7).Width = 60
            .Columns(8).Width = 60
            .Columns(9).Width = 120


            ' Only quantity (5), unit price (7) and note (9) stay editable; subtotal (8) is
            ' written by CalculateTotals.
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
            .Columns(2).ReadOnly = True
            .Columns(3).ReadOnly = True
            .Columns(4).ReadOnly = True
            .Columns(6).ReadOnly = True
            .Columns(8).ReadOnly = True

        End With
    End Sub

    Private Sub SetNewOrderNo()
        ' Order numbers are the date as yyyyMMdd plus a three-digit sequence: if 001 and 002
        ' already exist for today, the box gets today's date followed by 003.
        Dim datePart As String = Now.Year.ToString & Format(Now.Month, "00") & Format(Now.Day, "00")
        Try
            ' If all 999 numbers are taken, the loop ends without touching the text box.
            For i As Integer = 1 To 999
                If Not OleDbHelper.CheckRecordExists(datePart & Format(i, "000")) Then
                    Me.MyTextBox2.Text = datePart & Format(i, "000")
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            ' A check that cannot run (its SQL is missing) leaves the number as it was: Mono ends
            ' the program when a page's Load throws.
        End Try
    End Sub

    Private Sub MyTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress

        ' Enter starts a lookup. The first character of the trimmed text picks the mode passed to
        ' GridForm: a digit gives 1, an upper- or lower-case letter gives 2, and anything else,
        ' such as a Chinese character or a symbol, gives 3.
        If e.KeyChar = Chr(13) Then
            If MyTextBox1.Text.Trim <> "" Then
                If Char.IsDigit(CChar(Mid(MyTextBox1.Text.Trim, 1, 1))) Then
                    ' The dialog opens only when the matching check returns True; otherwise the
                    ' key is not marked handled and nothing is added.
                    If Tokens.DataAccess15.TryReadStatusFlag(MyTextBox1.Text.Trim) Then
                        e.Handled = True
                        ' Reset before the dialog, so an empty Title afterwards means nothing was
                        ' picked.
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim frm As New GridForm(MyTextBox1.Text.Trim, 1)
                        frm.ShowDialog()
                        If App.AppStartup.SelectedRow.Title <> "" Then
                            AddGridRow(App.AppStartup.SelectedRow)
                        End If
                    End If
                ElseIf Char.IsLower(CChar(Mid(MyTextBox1.Text.Trim, 1, 1))) Or Char.IsUpper(CChar(Mid(MyTextBox1.Text.Trim, 1, 1))) Then
                    If Tokens.DataAccess15.TryReadEntries(MyTextBox1.Text.Trim) Then
                        e.Handled = True
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim frm As New GridForm(MyTextBox1.Text.Trim, 2)
                        frm.ShowDialog()
                        If App.AppStartup.SelectedRow.Title <> "" Then
                            AddGridRow(App.AppStartup.SelectedRow)
                        End If
                    End If
                Else
                    If Tokens.DataAccess15.TryLoadStatusRows(MyTextBox1.Text.Trim) Then
                        e.Handled = True
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim frm As New GridForm(MyTextBox1.Text.Trim, 3)
                        frm.ShowDialog()
                        If App.AppStartup.SelectedRow.Title <> "" Then
                            AddGridRow(App.AppStartup.SelectedRow)
                        End If
                    End If
                End If
                ' Whatever the outcome, the text is selected so the next entry replaces it.
                MyTextBox1.Focus()
                MyTextBox1.SelectionStart = 0
                MyTextBox1.SelectionLength = Len(MyTextBox1.Text)
            End If
        End If

    End Sub



#End Region


    ''' <summary>
    ''' Adds the item picked in the lookup as a new line: its six keys, quantity and unit price;
    ''' CalculateTotals fills the subtotal.
    ''' </summary>
    Private Sub AddGridRow(ByVal item As bg.GridRow)
        DataGridView1.Rows.Add(item.Title, item.Prefix, item.Suffix, item.Notes, item.Summary, item.Ratio.ToString, item.Caption, item.Weight.ToString, "", "")
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' Reads row n back into a GridRow in the same column order AddGridRow wrote. Val parses the
    ''' quantity, price and subtotal text, so blank text reads as 0.
    ''' </summary>
    Private Function GetDataGridSp(ByVal n As Integer) As bg.GridRow

        Dim row As New bg.GridRow
        With row

            .Title = DataGridView1.Rows(n).Cells(0).Value
            .Prefix = DataGridView1.Rows(n).Cells(1).Value
            .Suffix = DataGridView1.Rows(n).Cells(2).Value
            .Notes = DataGridView1.Rows(n).Cells(3).Value
            .Summary = DataGridView1.Rows(n).Cells(4).Value
            .Ratio = Val(DataGridView1.Rows(n).Cells(5).Value)
            .Caption = DataGridView1.Rows(n).Cells(6).Value
            .Weight = Val(DataGridView1.Rows(n).Cells(7).Value)
            .Scale = Val(DataGridView1.Rows(n).Cells(8).Value)
            .Footer = DataGridView1.Rows(n).Cells(9).Value

        End With
        Return row
    End Function

    Private Sub CalculateTotals()
        Dim qtyTotal As Double = 0
        addTotalmoney = 0
        addMaxDiscount = 0
        ' Label7 shows the line count, Label8 the rounded quantity total and Label10 the money
        ' total.
        Label7.Text = DataGridView1.RowCount.ToString
        For i As Integer = 0 To DataGridView1.RowCount - 1
            ' The quantities are summed exactly and rounded once after the loop, half away from
            ' zero: 1.5 and 1.5 give 3. Val turns blank or non-numeric cells into 0.
            qtyTotal += Val(DataGridView1.Rows(i).Cells(5).Value)
            ' Subtotal is quantity times unit price, stored as text with two decimals; 3 times 2.5
            ' gives "7.50".
            DataGridView1.Rows(i).Cells(8).Value = Format(Val(DataGridView1.Rows(i).Cells(5).Value) * Val(DataGridView1.Rows(i).Cells(7).Value), "0.00")
            ' The money total adds the already-rounded subtotals, so it matches the sum of the
            ' displayed column.
            addMaxDiscount += Val(DataGridView1.Rows(i).Cells(8).Value)
        Next
        addTotalmoney = CLng(Math.Round(qtyTotal, MidpointRounding.AwayFromZero))
        Label8.Text = addTotalmoney.ToString
        Label10.Text = Format(addMaxDiscount, "0.00")
    End Sub

    Private Sub 删除Click(ByVal sender As Object, ByVal e As EventArgs) Handles 删除ToolStripMenuItem.Click
        Try
            ' With no current cell, CurrentCell is Nothing. The resulting exception is swallowed
            ' below, and nothing is deleted.
            Dim n As Integer = -1
            n = DataGridView1.CurrentCell.RowIndex
            Dim goodsName As String = ""
            goodsName = DataGridView1.Rows(n).Cells(0).Value
            ' A row whose name is blank or Nothing gets no dialog, since Nothing compares equal to
            ' "" here.
            If goodsName <> "" Then
                Dim dlg As New StartupDialog("确定要删除商品：" & goodsName, "确认")
                If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    DataGridView1.Rows.RemoveAt(n)
                    CalculateTotals()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both events rerun the totals after a quantity or price edit is committed.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated, DataGridView1.CellEndEdit
        CalculateTotals()
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' While validating, the cell still holds its old value. CellValidated and CellEndEdit
        ' recalculate once the edit is committed.
        CalculateTotals()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Dim dlg As New StartupDialog("确定要清空当前订货单吗？", "确认")
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ClearForm()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim dlg As New StartupDialog("确定要保存当前订货单吗？", "确认")
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Input stays disabled for the whole save, since DoEvents in the loops below would
            ' otherwise let the user edit rows or press Save again. Every exit path below calls
            ' EnableInput.
            DisableInput()
            If DataGridView1.RowCount = 0 Then
                Dim emptyMsg As New WelcomeDialog("没有可保存的商品！", "提示")
                emptyMsg.ShowDialog()
                EnableInput()
                Exit Sub
            End If

            Dim orderInfo As New SessionRecord
            ' Formatting and parsing back drops fractions of a second from the order time.
            orderInfo.OrderDate = CDate(Format(Now, "yyyy-MM-dd HH:mm:ss"))
            orderInfo.Label = MyTextBox2.Text
            orderInfo.Note = MyTextBox3.Text
            ' Both totals come from the last CalculateTotals run.
            orderInfo.Amount = addTotalmoney
            orderInfo.Total = addMaxDiscount
            orderInfo.Remark = MyTextBox5.Text
            Try
                ' A taken number aborts the save and proposes the next free one; the user must
                ' press Save again.
                If OleDbHelper.CheckRecordExists(orderInfo.Label) Then
                    Dim existsMsg As New WelcomeDialog("该单号已存在！", "提示")
                    existsMsg.ShowDialog()
                    SetNewOrderNo()
                    EnableInput()
                    Exit Sub
                End If

                ' All lines are checked against stock before anything is written, so a shortfall
                ' leaves the database untouched. Ordering 5 when Amount1 is 3 stops here with a
                ' message.
                For i As Integer = 0 To DataGridView1.RowCount - 1
                    Application.DoEvents()
                    Dim drnew As New bg.GridRow
                    drnew = GetDataGridSp(i)
                    Dim stock As New bm.WorkerResult
                    ' The stock record is looked up by the line's six key fields.
                    stock = AccessDataGateway.LoadRecordFromFields(drnew.Title, drnew.Prefix, drnew.Suffix, drnew.Notes, drnew.Summary, drnew.Caption)
                    If drnew.Ratio > stock.Amount1 Then
                        Dim stockMsg As New WelcomeDialog("商品【" & drnew.Title & "】库存：" & stock.Amount1.ToString & " " & drnew.Caption & "，订货：" & drnew.Ratio.ToString & " " & drnew.Caption, "提示")
                        stockMsg.ShowDialog()
                        EnableInput()
                        Exit Sub
                    End If
                Next

                ' Once the header is in, line failures are counted rather than stopping the loop,
                ' so the remaining lines and stock updates are still attempted.
                If OleDbHelper.InsertRecord(orderInfo) Then
                    Dim errCount As Long = 0
                    For j As Integer = 0 To DataGridView1.RowCount - 1
                        Application.DoEvents()
                        Dim item As New bg.GridRow
                        item = GetDataGridSp(j)
                        ' Each line is tied to its header through the order number.
                        item.Label = orderInfo.Label
                        If Not App.Data.DataAccess15.InsertKyRecord(item) Then
                            errCount += 1
                        End If
                        Dim itemStock As New bm.WorkerResult
                        itemStock = AccessDataGateway.LoadRecordFromFields(item.Title, item.Prefix, item.Suffix, item.Notes, item.Summary, item.Caption)
                        ' Stock is re-read and reduced by the ordered quantity: 10 in stock and 4
                        ' ordered saves 6.
                        itemStock.Amount1 = itemStock.Amount1 - item.Ratio
                        If Not AccessDataGateway.SaveRecordAmount(itemStock) Then
                            errCount += 1
                        End If
                    Next
                    ' After any failure the form keeps its rows; only a full success clears it for
                    ' a new order.
                    If errCount > 0 Then
                        Dim failMsg As New WelcomeDialog("部分明细保存失败！", "提示")
                        failMsg.ShowDialog()
                        EnableInput()
                        Exit Sub
                    Else
                        Dim okMsg As New WelcomeDialog("保存成功！", "提示")
                        okMsg.ShowDialog()
                        ClearForm()
                        EnableInput()
                    End If
                Else
                    Dim saveMsg As New WelcomeDialog("单据保存失败！", "提示")
                    saveMsg.ShowDialog()
                    EnableInput()
                    Exit Sub
                End If
            Catch ex As Exception
                ' A query that cannot run (its SQL is missing) ends like an order that was not
                ' saved.
                Dim saveMsg As New WelcomeDialog("单据保存失败！", "提示")
                saveMsg.ShowDialog()
                EnableInput()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs after a successful save or after confirmation from Button4. Since a saved number now
    ''' exists, SetNewOrderNo picks the next one.
    ''' </summary>
    Private Sub ClearForm()
        dataGridsp()
        SetNewOrderNo()
        MyTextBox3.Text = ""
        MyTextBox5.Text = ""
        MyTextBox1.Focus()
        MyTextBox1.Text = ""
        addTotalmoney = 0
        addMaxDiscount = 0
        Label8.Text = "0"
        Label10.Text = "0"
        Label7.Text = "0"
    End Sub

    ''' <summary>
    ''' The page has no list to fill in the background.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
    End Sub

    ''' <summary>
    ''' A right click makes the clicked row current, so that the context menu's 删除 removes it.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        ' Header cells report index -1 and are skipped.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        End If
    End Sub

    ''' <summary>
    ''' Locks the inputs that could change the order while Button2 saves; EnableInput re-enables the
    ''' same six controls.
    ''' </summary>
    Private Sub DisableInput()
        MyTextBox1.Enabled = False
        MyTextBox3.Enabled = False
        MyTextBox5.Enabled = False
        DataGridView1.Enabled = False
        Button2.Enabled = False
        Button4.Enabled = False
    End Sub

    Private Sub EnableInput()
        MyTextBox1.Enabled = True
        MyTextBox3.Enabled = True
        MyTextBox5.Enabled = True
        DataGridView1.Enabled = True
        Button2.Enabled = True
        Button4.Enabled = True
    End Sub


End Class
End Namespace
