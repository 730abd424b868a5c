' Builds an order on one form: a background worker loads a supplier list into MyComboBox1,
' pressing Enter in MyTextBox1 opens a lookup grid, and each picked item becomes a grid line.
' Adding, deleting or editing a line reruns RecalculateTotals, which rewrites each line's amount
' and the running totals. Button2 saves a header record and then one record per line, all tagged
' with the order number that GenerateOrderNumber put in MyTextBox2. totalQuantity and totalAmount
' are written only by RecalculateTotals and ResetForm and are read when the header is built.
Imports Resources2
Imports App
Imports App.Dialogs
Imports App.Ui
Imports Effects
Imports UsageTracking
Imports DataAccess10
Imports DataAccess11
Imports Tokens
Imports GridScreens

Namespace ge
Partial Class MainForm
    ''' <summary>
    ''' Filled on the worker thread and read on the UI thread only in RunWorkerCompleted, starting
    ''' from index 1.
    ''' </summary>
    Private comboItems As Object()
    ''' <summary>
    ''' Result of the last FillRecordArray call; when False the combo box is left empty.
    ''' </summary>
    Private loadSucceeded As Boolean
    ''' <summary>
    ''' Rounded sum of column 5 over all lines, saved as the header's Ratio.
    ''' </summary>
    Private totalQuantity As Long = 0
    ''' <summary>
    ''' Sum of column 8 as written back and re-read with Val, so it adds the displayed line amounts
    ''' rather than the unformatted products; saved as the header's Threshold.
    ''' </summary>
    Private totalAmount As Double = 0

    ''' <summary>
    ''' CellMouseDown and DoWork are attached here because they have no Handles clause; the other
    ''' handlers are bound by Handles.
    ''' </summary>
    Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddHandler DataGridView1.CellMouseDown, AddressOf DataGridView1_CellMouseDown
        ' DoWork must be attached before Load calls RunWorkerAsync, or the worker would finish
        ' without loading anything.
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clears GridDirty on the default BSForm instance on every close, whether or not an order
        ' was saved.
        My.Forms.BSForm.GridDirty = False
    End Sub

    ''' <summary>
    ''' Columns are built first, then the supplier load starts on the worker while
    ''' GenerateOrderNumber queries on the UI thread.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        InitGridColumns()
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True

        ' RunWorkerAsync throws InvalidOperationException when the worker is already running,
        ' hence the IsBusy check.
        If BackgroundWorker1.IsBusy <> True Then
            '   Start the asynchronous operation.
            BackgroundWorker1.RunWorkerAsync()
        End If
        GenerateOrderNumber()
    End Sub

    ''' <summary>
    ''' Rebuilding the columns also drops every row, which is how ResetForm empties the grid. Column
    ''' positions here must match ShowRecord, ReadRow and RecalculateTotals: 5 is quantity, 7 unit
    ''' price, 8 amount.
    ''' </summary>
    Private Sub InitGridColumns()
        DataGridView1.Columns.Clear()             'clear the data grid view
        DataGridView1.DataSource = Nothing        'if the vs2005 error occured do the assignment before, assign it to nothing again...
        ' The integer first argument becomes the column name ("0", "1", …); the code reads cells
        ' by index, not by name.
        DataGridView1.Columns.Add(0, ResourceStrings.ahak(33486))
        DataGridView1.Columns.Add(1, ResourceStrings.ahak(33478))
        DataGridView1.Columns.Add(2, ResourceStrings.ahak(33470))
        DataGridView1.Columns.Add(3, ResourceStrings.ahak(33462))
        DataGridView1.Columns.Add(4, ResourceStrings.ahak(33454))
        DataGridView1.Columns.Add(5, ResourceStrings.ahak(33414))
        DataGridView1.Columns.Add(6, ResourceStrings.ahak(33446))
        DataGridView1.Columns.Add(7, ResourceStrings.ahak(33382))
        DataGridView1.Columns.Add(8, ResourceStrings.ahak(34590))
        DataGridView1.Columns.Add(9, ResourceStrings.ahak(33034))
        DataGridView1.Columns(0).Width = 170
        DataGridView1.Columns(1).Width = 70
        DataGridView1.Columns(2).Width = 60
        DataGridView1.Columns(3).Width = 80
        DataGridView1.Columns(4).Width = 60
        DataGridView1.Columns(5).Width = 60
        DataGridView1.Columns(6).Width = 60
        DataGridView1.Columns(7).Width = 60
        DataGridView1.Columns(8).Width = 60
        DataGridView1.Columns(9).Width = 120
        ' Only columns 5, 7 and 9 stay editable; column 8 is computed, and the rest come from the
        ' lookup.
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(8).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Takes the first suffix from 1 to 999 that CheckRecordExists does not find: if suffixes 1 and
    ''' 2 exist but 3 does not, MyTextBox2 gets the date part followed by 3 in the suffix format. If
    ''' all 999 are taken, MyTextBox2 keeps its previous text.
    ''' </summary>
    Private Sub GenerateOrderNumber()
        Dim datePart As String
        Dim current As Date
        Dim yearValue, index As Integer
        Dim isFree As Boolean
        current = Now
        yearValue = current.Year
        datePart = yearValue.ToString & Format(Now.Month, ResourceStrings.ahak(34598)) & Format(Now.Day, ResourceStrings.ahak(34598))
        Try
            ' At worst this makes 999 existence queries on the UI thread.
            For index = 1 To 999
                isFree = Not OleDbHelper.CheckRecordExists(datePart & Format(index, ResourceStrings.ahak(34606)))
                If isFree Then
                    MyTextBox2.Text = datePart & Format(index, ResourceStrings.ahak(34606))
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            ' A check that cannot run (its SQL is missing) leaves the number as it was: Mono ends
            ' the program when a page's Load throws.
        End Try
    End Sub

    ''' <summary>
    ''' Loads the supplier list for MyComboBox1, from index 1; loadSucceeded tells whether any was
    ''' found.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Runs on the worker thread, so it only sets fields; controls are touched in
        ' RunWorkerCompleted.
        loadSucceeded = SupplierLedger.SupplierDatabase.FillRecordArray(comboItems)
    End Sub

    ''' <summary>
    ''' A right click makes the clicked row current, so that the context menu's 删除 removes it.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        ' Header cells report index -1, so clicks on them are ignored.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Clearing first makes a reload from PngButton1 replace the list rather than append to it.
        MyComboBox1.Items.Clear()
        If loadSucceeded Then
            Dim i As Long
            ' Index 0 of comboItems is never added.
            For i = 1 To UBound(comboItems, 1) Step 1
                ' Lets the form repaint between additions while a long list is loaded.
                Application.DoEvents()
                MyComboBox1.Items.Add(comboItems(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' The first character chooses the lookup mode: 1 for a digit, 2 for a cased letter, 3
    ''' otherwise. A GridForm opens only when the matching DataAccess15 check returns True, and only
    ''' then is the Enter key marked handled.
    ''' </summary>
    Private Sub MyTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        Dim numberLookup As GridForm
        Dim letterLookup As GridForm
        Dim otherLookup As GridForm
        If e.KeyChar = ChrW(13) Then
            If MyTextBox1.Text.Trim() <> "" Then
                If Char.IsDigit(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1))) Then
                    If DataAccess15.TryReadStatusFlag(MyTextBox1.Text.Trim()) Then
                        e.Handled = True
                        ' SelectedRow is reset before the dialog, so an empty Title afterwards
                        ' means nothing was picked.
                        AppStartup.SelectedRow = New bg.GridRow
                        numberLookup = New GridForm(MyTextBox1.Text.Trim(), 1)
                        numberLookup.ShowDialog()
                        If CType(AppStartup.SelectedRow, StateMachine).Title <> "" Then
                            ShowRecord(AppStartup.SelectedRow)
                        End If
                    End If
                ElseIf Char.IsLower(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1))) Then
                    If DataAccess15.TryReadEntries(MyTextBox1.Text.Trim()) Then
                        e.Handled = True
                        AppStartup.SelectedRow = New bg.GridRow
                        letterLookup = New GridForm(MyTextBox1.Text.Trim(), 2)
                        letterLookup.ShowDialog()
                        If CType(AppStartup.SelectedRow, StateMachine).Title <> "" Then
                            ShowRecord(AppStartup.SelectedRow)
                        End If
                    End If
                Else
                    If DataAccess15.TryLoadStatusRows(MyTextBox1.Text.Trim()) Then
                        e.Handled = True
                        AppStartup.SelectedRow = New bg.GridRow
                        otherLookup = New GridForm(MyTextBox1.Text.Trim(), 3)
                        otherLookup.ShowDialog()
                        If CType(AppStartup.SelectedRow, StateMachine).Title <> "" Then
                            ShowRecord(AppStartup.SelectedRow)
                        End If
                    End If
                End If
                ' Selecting the whole text lets the next search replace it by typing.
                MyTextBox1.Focus()
                MyTextBox1.SelectionStart = 0
                MyTextBox1.SelectionLength = Len(MyTextBox1.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the item picked in the lookup as a new line: its six keys, quantity and unit price;
    ''' RecalculateTotals fills the amount.
    ''' </summary>
    Private Sub ShowRecord(ByVal item As StateMachine)
        ' Amount and the last column start blank; RecalculateTotals fills the amount.
        DataGridView1.Rows.Add(item.Title, item.Prefix, item.Suffix, item.Notes, item.Summary, item.Ratio.ToString, item.Caption, item.Weight.ToString, "", "")
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' Inverse of ShowRecord, used when saving: numeric columns go through Val, so blank or
    ''' non-numeric cells become 0.
    ''' </summary>
    Private Function ReadRow(ByVal rowIndex As Integer) As StateMachine
        Dim item As New StateMachine
        With DataGridView1.Rows(rowIndex)
            item.Title = .Cells.Item(0).Value
            item.Prefix = .Cells.Item(1).Value
            item.Suffix = .Cells.Item(2).Value
            item.Notes = .Cells.Item(3).Value
            item.Summary = .Cells.Item(4).Value
            item.Ratio = Val(.Cells.Item(5).Value)
            item.Caption = .Cells.Item(6).Value
            item.Weight = Val(.Cells.Item(7).Value)
            item.Scale = Val(.Cells.Item(8).Value)
            item.Footer = .Cells.Item(9).Value
        End With
        ReadRow = item
    End Function

    ''' <summary>
    ''' Each line's amount is quantity × unit price in the amount format: quantity 2 and price 3.5
    ''' give 7. Label7 shows the row count, Label8 the rounded quantity and Label10 the amount
    ''' total.
    ''' </summary>
    Private Sub RecalculateTotals()
        Dim lastRow, i As Integer
        Dim qtyTotal As Double = 0
        totalQuantity = 0
        totalAmount = 0
        Label7.Text = DataGridView1.RowCount.ToString
        lastRow = DataGridView1.RowCount - 1
        For i = 0 To lastRow
            ' The quantities are summed exactly and rounded once after the loop, half away from
            ' zero: a lone quantity of 2.5 gives 3. Blank or non-numeric cells count as 0.
            qtyTotal += Val(DataGridView1.Rows.Item(i).Cells.Item(5).Value)
            ' The amount is written back before it is summed, so totalAmount sees the formatted
            ' value.
            DataGridView1.Rows.Item(i).Cells.Item(8).Value = Format(Val(DataGridView1.Rows.Item(i).Cells.Item(5).Value) * Val(DataGridView1.Rows.Item(i).Cells.Item(7).Value), ResourceStrings.ahak(34616))
            totalAmount += Val(DataGridView1.Rows.Item(i).Cells.Item(8).Value)
        Next
        totalQuantity = CLng(Math.Round(qtyTotal, MidpointRounding.AwayFromZero))
        Label8.Text = totalQuantity.ToString
        Label10.Text = Format(totalAmount, ResourceStrings.ahak(34616))
    End Sub

    ''' <summary>
    ''' Deletes the current row after confirmation. A blank name in column 0 skips the dialog; an
    ''' empty grid, where CurrentCell is Nothing, throws into the empty Catch and does nothing.
    ''' </summary>
    Private Sub 删除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 删除ToolStripMenuItem.Click
        Try
            Dim rowIndex As Integer = -1
            Dim itemName As String
            Dim confirm As StartupDialog
            rowIndex = DataGridView1.CurrentCell.RowIndex
            itemName = ""
            itemName = DataGridView1.Rows.Item(rowIndex).Cells.Item(0).Value
            If itemName <> "" Then
                confirm = New StartupDialog(ResourceStrings.ahak(34628) & itemName, ResourceStrings.ahak(12258))
                If confirm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    DataGridView1.Rows.RemoveAt(rowIndex)
                    RecalculateTotals()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Bound to both events, so one edit recalculates at least twice and the totals end up
    ''' reflecting the committed value.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated, DataGridView1.CellEndEdit
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' During CellValidating the edited value is not yet committed, so this pass still sees the old
    ''' value. The CellValidated and CellEndEdit passes reflect the edit.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' ResetForm runs only when the confirmation returns OK.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Dim confirm As New StartupDialog(ResourceStrings.ahak(67326), ResourceStrings.ahak(12258))
        If confirm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ResetForm()
        End If
    End Sub

    ''' <summary>
    ''' Inputs are disabled for the whole save so no line can change mid-loop, and every exit after
    ''' that, including the Catch, calls EnableInputs again.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim confirm As New StartupDialog(ResourceStrings.ahak(67352), ResourceStrings.ahak(12258))
        If confirm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        DisableInputs()
        If MyComboBox1.Text.Trim() = "" Then
            Dim noTarget As New WelcomeDialog(ResourceStrings.ahak(67220), ResourceStrings.ahak(3964))
            noTarget.ShowDialog()
            EnableInputs()
            Exit Sub
        End If
        If DataGridView1.RowCount = 0 Then
            Dim noRows As New WelcomeDialog(ResourceStrings.ahak(67378), ResourceStrings.ahak(3964))
            noRows.ShowDialog()
            EnableInputs()
            Exit Sub
        End If
        Dim record As New UsageRecord
        ' Now goes through a format string and back to a Date, so only the parts that format keeps
        ' are stored.
        record.StartDate = CDate(Format(Now, ResourceStrings.ahak(3860)))
        record.Prefix = MyTextBox2.Text
        record.Suffix = MyComboBox1.Text
        record.Separator = MyTextBox4.Text
        record.Footer = MyTextBox3.Text
        record.Ratio = totalQuantity
        record.Threshold = totalAmount
        record.Label = MyTextBox5.Text
        Try
            ' The number was chosen at load or reset and may have been used since; on a clash a
            ' fresh number is generated and the user must save again.
            If OleDbHelper.CheckRecordExists(record.Prefix) Then
                Dim duplicate As New WelcomeDialog(ResourceStrings.ahak(34724), ResourceStrings.ahak(3964))
                duplicate.ShowDialog()
                GenerateOrderNumber()
                EnableInputs()
                Exit Sub
            End If
            ' Lines are written only after the header insert reports success.
            If Not OleDbHelper.InsertRecord(record) Then
                Dim saveFailed As New WelcomeDialog(ResourceStrings.ahak(67280), ResourceStrings.ahak(3964))
                saveFailed.ShowDialog()
                EnableInputs()
                Exit Sub
            End If
            ' The loop does not stop at a failed line, so every line is attempted and failures are
            ' only counted.
            Dim failedRows As Long = 0
            Dim lastRow As Integer = DataGridView1.RowCount - 1
            Dim i As Integer
            For i = 0 To lastRow
                Application.DoEvents()
                Dim rowItem As New StateMachine
                rowItem = ReadRow(i)
                ' The order number links each line to its header.
                rowItem.Label = record.Prefix
                If Not OleDbQueries.InsertRecord(rowItem) Then
                    failedRows += 1
                End If
            Next
            ' On any failed line the form is not reset, so the lines stay on screen.
            If failedRows > 0 Then
                Dim rowsFailed As New WelcomeDialog(ResourceStrings.ahak(67262), ResourceStrings.ahak(3964))
                rowsFailed.ShowDialog()
                EnableInputs()
                Exit Sub
            End If
            Dim saved As New WelcomeDialog(ResourceStrings.ahak(61386), ResourceStrings.ahak(3964))
            saved.ShowDialog()
            ' Reset only after every insert succeeded; it also produces the next order number.
            ResetForm()
            EnableInputs()
        Catch ex As Exception
            ' A query that cannot run (its SQL is missing) ends like an order that was not saved.
            Dim saveFailed As New WelcomeDialog(ResourceStrings.ahak(67280), ResourceStrings.ahak(3964))
            saveFailed.ShowDialog()
            EnableInputs()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its state after Load, except that the supplier list is kept. Focus
    ''' finally rests on MyComboBox1.
    ''' </summary>
    Private Sub ResetForm()
        InitGridColumns()
        GenerateOrderNumber()
        MyComboBox1.Text = ""
        MyTextBox3.Text = ""
        MyTextBox4.Text = ""
        MyTextBox5.Text = ""
        MyTextBox1.Focus()
        MyTextBox1.Text = ""
        totalQuantity = 0
        totalAmount = 0
        Label8.Text = ResourceStrings.ahak(7520)
        Label10.Text = ResourceStrings.ahak(7520)
        Label7.Text = ResourceStrings.ahak(7520)
        MyComboBox1.Focus()
    End Sub

    ''' <summary>
    ''' Must disable the same controls that EnableInputs turns back on.
    ''' </summary>
    Private Sub DisableInputs()
        MyComboBox1.Enabled = False
        MyTextBox1.Enabled = False
        MyTextBox3.Enabled = False
        MyTextBox4.Enabled = False
        MyTextBox5.Enabled = False
        Button1.Enabled = False
        DataGridView1.Enabled = False
        Button2.Enabled = False
        Button4.Enabled = False
    End Sub

    Private Sub EnableInputs()
        MyComboBox1.Enabled = True
        MyTextBox1.Enabled = True
        MyTextBox3.Enabled = True
        MyTextBox4.Enabled = True
        MyTextBox5.Enabled = True
        Button1.Enabled = True
        DataGridView1.Enabled = True
        Button2.Enabled = True
        Button4.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads the supplier list on demand under the same busy check as Load.
    ''' </summary>
    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PngButton1.MouseClick
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If BackgroundWorker1.IsBusy <> True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
End Class
End Namespace
