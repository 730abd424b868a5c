' Lists orders, shows one order's header in text boxes and its lines in a grid, and adds, edits
' and finalizes order lines. BackgroundWorker2 fills the order list from the search text in
' _pendingText, and BackgroundWorker1 fills the grid for the order number in MyTextBox1. The add
' and edit handlers pass data to and from their dialogs through the shared AppStartup.SelectedRow.
' They then recompute the order's two totals (read by ReadStringValue and ReadFirstString), store
' them on the header record and reload the grid. The Button1 handler checks those totals against
' the stored ones before changing the record's Tag and saving every grid line through
' AccessDataGateway.
#Region "公共命名空间"
Imports System.Text
Imports System.Math
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
#End Region

Imports App
Imports App.Ui
Imports App.Dialogs
Imports App.Settings
Imports App.Security
Imports UsageTracking
Imports Effects
Imports Estimates
Imports Resources2
Imports bm

Namespace App.Export
Partial Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Search text for the order list. It starts as Nothing, and VB compares Nothing equal to "",
    ''' so the first load takes the all-orders branch just as a cleared value does.
    ''' </summary>
    Private _pendingText As Object

    ''' <summary>
    ''' Parallel key and value arrays, filled by the list worker and read by its completion handler.
    ''' Slot 0 is never shown, so one empty slot means no orders.
    ''' </summary>
    Private _orderKeys As String() = New String(0) {}
    Private _orderValues As String() = New String(0) {}
    ''' <summary>
    ''' Set by the list worker's read. When False, the completion handler leaves the list empty
    ''' instead of reading the arrays.
    ''' </summary>
    Private _hasOrders As Boolean

    ''' <summary>
    ''' Gives the progress control the grid, then loads the order list. The IsBusy check skips the
    ''' start if a load is already running, since RunWorkerAsync throws on a busy worker.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        MyProgress1.SetTag(DataGridView1)
        If Not BackgroundWorker2.IsBusy Then
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the search text makes the next list load return every order.
    ''' </summary>
    Private Sub OnRefreshClicked(ByVal sender As Object, ByVal e As EventArgs) Handles 刷新ToolStripMenuItem.Click
        _pendingText = ""
        If Not BackgroundWorker2.IsBusy Then
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' The order list, all orders or those for the pending search text, in slots 1 to UBound.
    ''' </summary>
    Private Sub OnListDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Runs on the worker thread. The results go into fields rather than e.Result, which is
        ' safe because RunWorkerCompleted only fires after this method returns.
        If CStr(_pendingText) = "" Then
            _hasOrders = DataAccess10.OleDbHelper.ReadColumnRows(_orderKeys, _orderValues)
        Else
            _hasOrders = DataAccess10.OleDbHelper.ReadKeyRows(_orderKeys, _orderValues, _pendingText)
        End If
    End Sub

    Private Sub OnListCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ' Items are cleared even when the read failed, so a failed refresh leaves an empty list
        ' rather than stale rows.
        ListView1.Items.Clear()
        If _hasOrders Then
            For i As Integer = 1 To UBound(_orderKeys)
                ' The key becomes the item's Text, which OnListClicked later passes to ReadRecord
                ' to load the header.
                ListView1.Items.Add(New ListViewItem(New String() {_orderKeys(i), _orderValues(i)}))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the clicked order and loads its lines, as the twin browsers do.
    ''' </summary>
    Private Sub OnListClicked(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListView1.MouseClick
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' The header is filled before the grid load starts, so MyTextBox1 already holds the
        ' record's Label that is passed as the worker argument.
        FillFromRecord(DataAccess10.OleDbHelper.ReadRecord(ListView1.SelectedItems(0).Text))
        ' If the grid worker is busy, the header changes but the grid keeps its old lines until
        ' another load runs.
        If Not BackgroundWorker1.IsBusy Then
            MyProgress1.SpinTicks = 0L
            MyProgress1.Subtitle = ResourceStrings.GetString(35604)
            MyProgress1.PositionControls()
            MyProgress1.Visible = True
            BackgroundWorker1.RunWorkerAsync(MyTextBox1.Text)
        End If
    End Sub

    Private Sub OnGridDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Callers that call RunWorkerAsync() with no argument get e.Argument = Nothing, and the
        ' query then falls back to the current header text.
        e.Result = DataAccess11.OleDbQueries.QueryTable(If(e.Argument, MyTextBox1.Text))
    End Sub

    Private Sub OnGridCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The progress overlay is hidden in every case. On error the old DataSource stays and the
        ' count below still reflects it.
        MyProgress1.Visible = False
        If e.Error Is Nothing Then
            DataGridView1.DataSource = e.Result
        End If
        Label9.Text = CStr(DataGridView1.Rows.Count)
    End Sub

    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        ' A right-click moves the current cell to the clicked cell, so the edit menu, which reads
        ' CurrentCell.RowIndex, acts on that row. Header clicks have index -1 and are ignored.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        End If
    End Sub

    ''' <summary>
    ''' The order header in the header boxes; an empty record clears them.
    ''' </summary>
    Private Sub FillFromRecord(ByVal record As UsageRecord)
        ' Boxes 6 and 7 show Ratio and Threshold, the two totals the handlers below recompute and
        ' store on the record.
        MyTextBox1.Text = record.Label
        MyTextBox2.Text = CStr(record.StartDate)
        MyTextBox3.Text = record.Prefix
        MyTextBox4.Text = record.Suffix
        MyTextBox5.Text = record.Separator
        MyTextBox6.Text = CStr(record.Ratio)
        MyTextBox7.Text = CStr(record.Threshold)
    End Sub

    ''' <summary>
    ''' A line of the grid by column position: cells 0 to 8 as the line's fields, cell 9 its id.
    ''' </summary>
    Private Function GetRowState(ByVal rowIndex As Integer) As StateMachine
        ' Depends on the column order returned by QueryTable, so adding or reordering query
        ' columns shifts every field here.
        Dim cells As DataGridViewCellCollection = DataGridView1.Rows(rowIndex).Cells
        Dim row As New StateMachine()
        row.Title = CStr(cells(0).Value)
        row.Prefix = CStr(cells(1).Value)
        row.Suffix = CStr(cells(2).Value)
        row.Notes = CStr(cells(3).Value)
        row.Summary = CStr(cells(4).Value)
        ' Val reads the leading number and gives 0 for empty or non-numeric text, e.g. "12abc"
        ' gives 12.
        row.Ratio = Val(cells(5).Value)
        row.Caption = CStr(cells(6).Value)
        row.Weight = Val(cells(7).Value)
        row.Scale = Val(cells(8).Value)
        ' CLng rounds the Val result to the nearest whole number, with halves going to the even
        ' neighbour, e.g. "7.6" gives 8.
        row.Ticks = CLng(Val(cells(9).Value))
        Return row
    End Function

    Private Sub HandleFormLoad2(ByVal e As System.Object, ByVal o As System.EventArgs) Handles 添加ToolStripMenuItem.Click

        ' Nothing happens unless the trimmed header text is a non-empty number. Without a loaded
        ' order, no dialog opens.
        If CompareStrings(TrimText(MyTextBox1.Text), "", False) <> 0 Then
            If IsNumeric(TrimText(MyTextBox1.Text)) Then
                ' SelectedRow is replaced before the password dialog opens. The dialog reports
                ' back through it, and a non-empty Title afterwards is the only thing that lets
                ' this flow go on.
                AppStartup.SelectedRow = New StateMachine()
                Dim passwordDialog As New PasswordForm()
                passwordDialog.ShowDialog()
                If CompareStrings(CType(AppStartup.SelectedRow, StateMachine).Title, "", False) <> 0 Then
                    ' The order number is written into the dialog's result row so that
                    ' InsertRecord and the total lookups all use the same key.
                    CType(AppStartup.SelectedRow, StateMachine).Label = TrimText(MyTextBox1.Text)
                    Dim record As New UsageRecord()
                    record = CType(DataAccess10.OleDbHelper.ReadRecord(CType(AppStartup.SelectedRow, StateMachine).Label), UsageRecord)
                    ' Lines are added only to a record whose Tag equals resource string 53204 and
                    ' whose Prefix is non-empty. Any other record gets the failure message below.
                    If CompareStrings(record.Tag, ResourceStrings.GetString(53204), False) = 0 And CompareStrings(record.Prefix, "", False) <> 0 Then
                        ' From this insert on, a later failure only shows a message, and the new
                        ' line stays stored.
                        If DataAccess11.OleDbQueries.InsertRecord(AppStartup.SelectedRow) Then
                            Dim quantity As Long = 0L
                            Dim price As Double = 0.0
                            ' The first total is rounded to a whole number, with halves going to
                            ' even: "12.6" gives 13 and "2.5" gives 2.
                            quantity = CLng(Math.Round(Val(DataAccess11.OleDbQueries.ReadStringValue(CType(AppStartup.SelectedRow, StateMachine).Label))))
                            price = Val(DataAccess11.OleDbQueries.ReadFirstString(CType(AppStartup.SelectedRow, StateMachine).Label))
                            ' Both totals must be above zero before they are stored. Zero also
                            ' covers an empty or non-numeric reply from either lookup.
                            If quantity > 0L And price > 0.0 Then
                                record.Ratio = quantity
                                record.Threshold = price
                                If DataAccess10.OleDbHelper.UpdateRecord(record) Then
                                    ' The record is re-read after saving so the header shows what
                                    ' was stored, not the in-memory copy.
                                    record = CType(DataAccess10.OleDbHelper.ReadRecord(CType(AppStartup.SelectedRow, StateMachine).Label), UsageRecord)
                                    If CompareStrings(record.Prefix, "", False) <> 0 Then
                                        '加载货品信息
                                        FillFromRecord(record)
                                        BackgroundWorker1.WorkerReportsProgress = True
                                        BackgroundWorker1.WorkerSupportsCancellation = True
                                        If Not BackgroundWorker1.IsBusy Then
                                            MyProgress1.SpinTicks = 0L
                                            MyProgress1.Subtitle = ResourceStrings.GetString(35604)
                                            MyProgress1.PositionControls()
                                            MyProgress1.Visible = True
                                            ' Started without an argument, so the grid query uses
                                            ' MyTextBox1, which FillFromRecord has just set to the
                                            ' record's Label.
                                            BackgroundWorker1.RunWorkerAsync()
                                        End If
                                    Else
                                        Dim notFoundDialog As New WelcomeDialog(ResourceStrings.GetString(67780), ResourceStrings.GetString(3964))
                                        notFoundDialog.ShowDialog()
                                    End If
                                Else
                                    Dim saveFailedDialog As New WelcomeDialog(ResourceStrings.GetString(57638), ResourceStrings.GetString(3964))
                                    saveFailedDialog.ShowDialog()
                                End If
                            Else
                                Dim invalidValueDialog As New WelcomeDialog(ResourceStrings.GetString(57638), ResourceStrings.GetString(3964))
                                invalidValueDialog.ShowDialog()
                            End If
                        Else
                            Dim invalidDateDialog As New WelcomeDialog(ResourceStrings.GetString(57638), ResourceStrings.GetString(3964))
                            invalidDateDialog.ShowDialog()
                        End If
                    Else
                        Dim invalidRecordDialog As New WelcomeDialog(ResourceStrings.GetString(57638), ResourceStrings.GetString(3964))
                        invalidRecordDialog.ShowDialog()
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub HandleValidateAndSave(ByVal e As System.Object, ByVal o As System.EventArgs) Handles Button1.Click

        ' The trimmed header text is the order key for every read and write in this handler.
        Dim s As String = CStr(TrimText(MyTextBox1.Text))
        Dim record As New UsageRecord()
        record = CType(DataAccess10.OleDbHelper.ReadRecord(s), UsageRecord)
        ' The same Tag and Prefix check as the add path. A record that has already been given the
        ' Tag set below fails it and gets the message at the end.
        If CompareStrings(record.Tag, ResourceStrings.GetString(53204), False) = 0 And CompareStrings(record.Prefix, "", False) <> 0 Then
            Dim confirmDialog As New StartupDialog(CStr(ConcatThree(ResourceStrings.GetString(67594), s, ResourceStrings.GetString(67836))), ResourceStrings.GetString(12258))
            ' Cancelling the confirmation leaves everything unchanged.
            If confirmDialog.ShowDialog() = DialogResult.OK Then
                Dim quantity As Long = 0L
                Dim price As Double = 0.0
                quantity = CLng(Math.Round(Val(DataAccess11.OleDbQueries.ReadStringValue(s))))
                price = Val(DataAccess11.OleDbQueries.ReadFirstString(s))
                ' The order is finalized only when the stored Ratio and Threshold equal freshly
                ' computed totals. Otherwise the user is offered to store the new totals instead.
                If record.Ratio = quantity And record.Threshold = price Then
                    record.Tag = ResourceStrings.GetString(60474)
                    ' Formatting Now with resource format 3860 and parsing it back keeps only the
                    ' parts of the time that format writes out.
                    record.LastCheck = CDate(Format(Now, ResourceStrings.GetString(3860)))
                    ' The grid lines are saved only if this call on the changed record reports
                    ' success.
                    If DataAccess10.OleDbHelper.DeleteRecord(record) Then
                        Dim failedCount As Long = 0L
                        '逐行检查货品列表
                        For i As Integer = 0 To DataGridView1.Rows.Count - 1
                            ' Lets queued UI messages run between rows, so other handlers on this
                            ' form can fire while the loop is still running.
                            Application.DoEvents()
                            Dim rowState As New StateMachine()
                            rowState = GetRowState(i)
                            Dim result As New WorkerResult()
                            ' Looks up an existing entry by the row's six text fields. A non-empty
                            ' Key1 means one was found.
                            result = CType(DataAccess6.AccessDataGateway.LoadRecordFromFields(rowState.Title, rowState.Prefix, rowState.Suffix, rowState.Notes, rowState.Summary, rowState.Caption), WorkerResult)
                            If CompareStrings(result.Key1, "", False) <> 0 Then
                                ' Found entries are increased by the row's amount, e.g. a stored
                                ' Amount1 of 5 and a row Ratio of 3 saves 8.
                                result.Amount1 = result.Amount1 + rowState.Ratio
                                If Not DataAccess6.AccessDataGateway.SaveRecordAmount(result) Then
                                    failedCount = failedCount + 1L
                                End If
                            Else
                                Dim defaults As New SessionDefaults()
                                ' For a new entry, defaults are read by the same six fields. An
                                ' empty Locale means none exist, and the row counts as failed.
                                defaults = CType(Tokens.DataAccess15.ReadRecordWithArgs(rowState.Title, rowState.Prefix, rowState.Suffix, rowState.Notes, rowState.Summary, rowState.Caption), SessionDefaults)
                                If CompareStrings(defaults.Locale, "", False) <> 0 Then
                                    result.Key1 = rowState.Title
                                    result.Key2 = rowState.Prefix
                                    result.Key3 = rowState.Suffix
                                    result.Key4 = rowState.Notes
                                    result.Key5 = rowState.Summary
                                    result.Amount1 = rowState.Ratio
                                    result.Key6 = rowState.Caption
                                    result.Amount2 = rowState.Weight
                                    result.Amount3 = defaults.Scale
                                    result.Amount4 = defaults.Volume
                                    result.Text1 = defaults.Theme
                                    result.Text2 = defaults.Region
                                    result.Amount5 = defaults.Brightness
                                    result.Text4 = defaults.Remark
                                    If Not DataAccess6.AccessDataGateway.InsertRecord(result) Then
                                        failedCount = failedCount + 1L
                                    End If
                                Else
                                    ' Failed rows are only tallied. The loop continues with the
                                    ' next row.
                                    failedCount = failedCount + 1L
                                End If
                            End If
                        Next

                        BackgroundWorker2.WorkerReportsProgress = True
                        BackgroundWorker2.WorkerSupportsCancellation = True
                        If Not BackgroundWorker2.IsBusy Then
                            ' Reloads the order list so it reflects the changed record.
                            BackgroundWorker2.RunWorkerAsync()
                        End If
                        _pendingText = ""
                        BackgroundWorker1.WorkerReportsProgress = True
                        BackgroundWorker1.WorkerSupportsCancellation = True
                        If Not BackgroundWorker1.IsBusy Then
                            ' Reloads the grid with no argument, then the header boxes and
                            ' MyTextBox8 are cleared.
                            BackgroundWorker1.RunWorkerAsync()
                        End If
                        FillFromRecord(New UsageRecord())
                        MyTextBox8.Text = ""
                        Dim doneDialog As New WelcomeDialog(ResourceStrings.GetString(67636), ResourceStrings.GetString(3964))
                        doneDialog.ShowDialog()
                    Else
                        Dim failedDialog As New WelcomeDialog(ResourceStrings.GetString(67650), ResourceStrings.GetString(3964))
                        failedDialog.ShowDialog()
                    End If
                Else
                    '提示用户数量或价格已变更，询问是否保存
                    Dim changedDialog As New StartupDialog(ResourceStrings.GetString(67664), ResourceStrings.GetString(12258))
                    If changedDialog.ShowDialog() = DialogResult.OK Then
                        ' In this branch the recomputed totals are stored as they are and the grid
                        ' is reloaded, but the order is not finalized.
                        record.Ratio = quantity
                        record.Threshold = price
                        If DataAccess10.OleDbHelper.UpdateRecord(record) Then
                            FillFromRecord(record)
                            BackgroundWorker1.WorkerReportsProgress = True
                            BackgroundWorker1.WorkerSupportsCancellation = True
                            If Not BackgroundWorker1.IsBusy Then
                                MyProgress1.SpinTicks = 0L
                                MyProgress1.Subtitle = ResourceStrings.GetString(35604)
                                MyProgress1.PositionControls()
                                MyProgress1.Visible = True
                                BackgroundWorker1.RunWorkerAsync()
                            End If
                            Dim savedDialog As New WelcomeDialog(ResourceStrings.GetString(67694), ResourceStrings.GetString(3964))
                            savedDialog.ShowDialog()
                        Else
                            Dim saveFailedDialog As New WelcomeDialog(ResourceStrings.GetString(67708), ResourceStrings.GetString(3964))
                            saveFailedDialog.ShowDialog()
                        End If
                    End If
                End If
            End If
        Else
            Dim invalidDialog As New WelcomeDialog(ResourceStrings.GetString(67650), ResourceStrings.GetString(3964))
            invalidDialog.ShowDialog()
        End If

    End Sub

    Private Sub HandleSaveInvoice(ByVal e As System.Object, ByVal o As System.EventArgs) Handles 修改ToolStripMenuItem.Click
        Try

            Dim ss As Integer = -1

            ' With no current cell, reading RowIndex throws, and the empty Catch ends the handler
            ' without a message.
            ss = DataGridView1.CurrentCell.RowIndex
            Dim rowState As New StateMachine()
            rowState = GetRowState(ss)
            ' Rows with an empty first cell are skipped and no dialog opens.
            If CompareStrings(rowState.Title, "", False) <> 0 Then
                ' SelectedRow is replaced before the estimate dialog opens, and a non-empty Title
                ' afterwards means the dialog returned values.
                AppStartup.SelectedRow = New StateMachine()
                Dim estimateDialog As New Estimator.EstimateForm(rowState)
                estimateDialog.ShowDialog()
                ' The order number is set after the dialog closes and before its result is
                ' checked, so it is present for the lookups below even though the dialog started
                ' with an empty row.
                CType(AppStartup.SelectedRow, StateMachine).Label = TrimText(MyTextBox1.Text)
                If CompareStrings(CType(AppStartup.SelectedRow, StateMachine).Title, "", False) <> 0 Then
                    ' Only the three amounts come from the dialog. rowState keeps the other grid
                    ' fields, including the cell 9 value, for UpdateAmounts.
                    rowState.Ratio = CType(AppStartup.SelectedRow, StateMachine).Ratio
                    rowState.Weight = CType(AppStartup.SelectedRow, StateMachine).Weight
                    rowState.Scale = CType(AppStartup.SelectedRow, StateMachine).Scale
                    Dim record As New UsageRecord()
                    record = CType(DataAccess10.OleDbHelper.ReadRecord(CType(AppStartup.SelectedRow, StateMachine).Label), UsageRecord)
                    ' The same Tag and Prefix check as the add and finalize paths. Edits are
                    ' refused on any other record.
                    If CompareStrings(record.Tag, ResourceStrings.GetString(53204), False) = 0 And CompareStrings(record.Prefix, "", False) <> 0 Then
                        If DataAccess11.OleDbQueries.UpdateAmounts(rowState) Then
                            Dim quantity As Long = 0L
                            Dim price As Double = 0.0
                            quantity = CLng(Math.Round(Val(DataAccess11.OleDbQueries.ReadStringValue(CType(AppStartup.SelectedRow, StateMachine).Label))))
                            price = Val(DataAccess11.OleDbQueries.ReadFirstString(CType(AppStartup.SelectedRow, StateMachine).Label))
                            ' As in the add path, both recomputed totals must be positive before
                            ' the header record is updated.
                            If quantity > 0L And price > 0.0 Then
                                record.Ratio = quantity
                                record.Threshold = price
                                If DataAccess10.OleDbHelper.UpdateRecord(record) Then
                                    record = CType(DataAccess10.OleDbHelper.ReadRecord(CType(AppStartup.SelectedRow, StateMachine).Label), UsageRecord)
                                    If CompareStrings(record.Prefix, "", False) <> 0 Then
                                        FillFromRecord(record)
                                        BackgroundWorker1.WorkerReportsProgress = True
                                        BackgroundWorker1.WorkerSupportsCancellation = True
                                        If Not BackgroundWorker1.IsBusy Then
                                            MyProgress1.SpinTicks = 0L
                                            MyProgress1.Subtitle = ResourceStrings.GetString(35604)
                                            MyProgress1.PositionControls()
                                            MyProgress1.Visible = True
                                            ' Started without an argument, so the grid reloads for
                                            ' MyTextBox1, which has just been refilled from the
                                            ' re-read record.
                                            BackgroundWorker1.RunWorkerAsync()
                                        End If
                                    Else
                                        Dim notFoundDialog As New WelcomeDialog(ResourceStrings.GetString(67780), ResourceStrings.GetString(3964))
                                        notFoundDialog.ShowDialog()
                                    End If
                                Else
                                    Dim saveFailedDialog As New WelcomeDialog(ResourceStrings.GetString(57666), ResourceStrings.GetString(3964))
                                    saveFailedDialog.ShowDialog()
                                End If
                            Else
                                Dim invalidValueDialog As New WelcomeDialog(ResourceStrings.GetString(57666), ResourceStrings.GetString(3964))
                                invalidValueDialog.ShowDialog()
                            End If
                        Else
                            Dim emptyCellDialog As New WelcomeDialog(ResourceStrings.GetString(57666), ResourceStrings.GetString(3964))
                            emptyCellDialog.ShowDialog()
                        End If
                    Else
                        Dim invalidRecordDialog As New WelcomeDialog(ResourceStrings.GetString(57666), ResourceStrings.GetString(3964))
                        invalidRecordDialog.ShowDialog()
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
