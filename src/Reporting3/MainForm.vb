' Runs an order-entry form in which a user picks a name, adds item lines to a ten-column grid and
' saves them under a generated order number. On load, a BackgroundWorker fills comboItems and
' dataLoaded off the UI thread, and its completion handler copies them into MyComboBox1. Pressing
' Enter in MyTextBox1 opens a modal lookup form, which passes its pick back through
' App.AppStartup.SelectedRow; ApplySelection then adds that pick as a grid line. RecalculateTotals
' recomputes line amounts and the count, quantity and amount totals after each grid change.
' Button2 saves a header record first, then each line tagged with its code.
Imports Resources2

Namespace Reporting3
Class MainForm
    ''' <summary>
    ''' Set only in DoWork by LoadRecordKeys and read only in RunWorkerCompleted, so the UI thread
    ''' does not use it while the worker is running.
    ''' </summary>
    Private comboItems As Object
    Private dataLoaded As Boolean
    ''' <summary>
    ''' Both totals are rebuilt from the grid by RecalculateTotals, copied into the saved header by
    ''' Button2 and zeroed by ResetForm.
    ''' </summary>
    Private totalQuantity As Long = 0
    Private totalAmount As Double = 0

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each time this form closes, AuditSent on the default BSForm instance is set back to False.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        My.Forms.BSForm.AuditSent = False
    End Sub

    ''' <summary>
    ''' The columns exist before the worker starts, and the order number is generated on the UI
    ''' thread while the name list loads in the background.
    ''' </summary>
    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetupColumns()
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is already running, so the IsBusy guard skips the
        ' start instead.
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
        GenerateOrderNumber()
    End Sub

    ''' <summary>
    ''' Clearing the columns also drops every row, which is how ResetForm empties the order. Columns
    ''' are keyed "0" to "9": column 5 is quantity, 7 is unit price and 8 is the computed amount.
    ''' </summary>
    Private Sub SetupColumns()
        With Me.DataGridView1

            .Columns.Clear()
            .DataSource = Nothing
            .Columns.Add(CStr(0), ResourceStrings.GetString(33486))
            .Columns.Add(CStr(1), ResourceStrings.GetString(33478))
            .Columns.Add(CStr(2), ResourceStrings.GetString(33470))
            .Columns.Add(CStr(3), ResourceStrings.GetString(33462))
            .Columns.Add(CStr(4), ResourceStrings.GetString(33454))
            .Columns.Add(CStr(5), ResourceStrings.GetString(33414))
            .Columns.Add(CStr(6), ResourceStrings.GetString(33446))
            .Columns.Add(CStr(7), ResourceStrings.GetString(33382))
            .Columns.Add(CStr(8), ResourceStrings.GetString(34590))
            .Columns.Add(CStr(9), ResourceStrings.GetString(33034))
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

            ' Columns 5, 7 and 9 stay editable. Column 8 is read-only because RecalculateTotals
            ' overwrites it.
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True
            .Columns(2).ReadOnly = True
            .Columns(3).ReadOnly = True
            .Columns(4).ReadOnly = True
            .Columns(6).ReadOnly = True
            .Columns(8).ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' The prefix is the year followed by the formatted month and day. Serials 1 to 999 are tried
    ''' in order, and the first one RecordExists does not find is used. For example, if serials 1
    ''' and 2 are already stored for today, serial 3 is used. If all 999 exist, the loop ends and
    ''' MyTextBox2 keeps its previous text.
    ''' </summary>
    Private Sub GenerateOrderNumber()
        Dim prefix As String
        prefix = Now.Year.ToString & Format(Now.Month, ResourceStrings.GetString(34598)) & Format(Now.Day, ResourceStrings.GetString(34598))
        Try
            For serial As Integer = 1 To 999
                ' Each attempt is a separate RecordExists call, so one run can make up to 999
                ' lookups.
                If Not App.Data5.DataAccess15.RecordExists(prefix & Format(serial, ResourceStrings.GetString(34606))) Then
                    Me.MyTextBox2.Text = prefix & Format(serial, ResourceStrings.GetString(34606))
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            ' A check that cannot run (its SQL is missing) leaves the number as it was: Mono ends
            ' the program when a page's Load throws.
        End Try
    End Sub

    ''' <summary>
    ''' Loads the member list for MyComboBox1, from index 1; dataLoaded tells whether any was found.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' This runs on the worker thread, so it only fills fields. Controls are touched in
        ' RunWorkerCompleted.
        dataLoaded = CustomerData.CustomerRepository.LoadRecordKeys(comboItems)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The list is cleared first so that a reload from PngButton1 does not add duplicates. If
        ' dataLoaded is False, the list stays empty.
        Me.MyComboBox1.Items.Clear()
        If dataLoaded Then
            For i As Long = 1 To UBound(comboItems)
                ' DoEvents lets the form repaint between additions while a long list is added.
                Application.DoEvents()
                Me.MyComboBox1.Items.Add(DirectCast(comboItems, Object())(CInt(i)))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Enter (character 13) picks a lookup by the first character of the trimmed text. A digit uses
    ''' mode 1, a cased letter mode 2, and anything else mode 3. For example, "123" goes to mode 1
    ''' and "A12" to mode 2. A Chinese character is neither upper nor lower case, so it goes to mode
    ''' 3. Enter is marked handled only when the check passes and the lookup opens.
    ''' </summary>
    Private Sub MyTextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        If e.KeyChar = ChrW(13) Then
            If Me.MyTextBox1.Text.Trim <> "" Then
                ' Mid with a length of 1 always has a character here, because the trimmed text was
                ' just checked to be non-empty.
                If Char.IsDigit(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1))) Then
                    If Tokens.DataAccess15.TryReadStatusFlag(Me.MyTextBox1.Text.Trim) Then
                        e.Handled = True
                        ' This is reset before each lookup, so a Title left empty means nothing
                        ' was chosen.
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim resultForm As New GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 1)
                        ' ShowDialog blocks until the lookup closes, so SelectedRow is read only
                        ' after the user has finished there.
                        resultForm.ShowDialog()
                        If CType(App.AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                            ApplySelection(CType(App.AppStartup.SelectedRow, bg.GridRow))
                        End If
                    End If
                ElseIf Char.IsLower(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1))) Or Char.IsUpper(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1))) Then
                    If Tokens.DataAccess15.TryReadEntries(Me.MyTextBox1.Text.Trim) Then
                        e.Handled = True
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim resultForm As New GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 2)
                        resultForm.ShowDialog()
                        If CType(App.AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                            ApplySelection(CType(App.AppStartup.SelectedRow, bg.GridRow))
                        End If
                    End If
                Else
                    If Tokens.DataAccess15.TryLoadStatusRows(Me.MyTextBox1.Text.Trim) Then
                        e.Handled = True
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim resultForm As New GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 3)
                        resultForm.ShowDialog()
                        If CType(App.AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                            ApplySelection(CType(App.AppStartup.SelectedRow, bg.GridRow))
                        End If
                    End If
                End If
                ' The text is selected whether or not a lookup opened, so the next code typed
                ' replaces it.
                Me.MyTextBox1.Focus()
                Me.MyTextBox1.SelectionStart = 0
                Me.MyTextBox1.SelectionLength = Len(Me.MyTextBox1.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the item picked in the lookup as a new line: its six keys, quantity and unit price;
    ''' RecalculateTotals fills the amount.
    ''' </summary>
    Private Sub ApplySelection(ByVal item As bg.GridRow)
        ' Every pick adds a new row, even for an item already in the grid, so repeated picks
        ' become separate lines. Cell 8 starts blank and cell 9 starts empty.
        Me.DataGridView1.Rows.Add(item.Title, item.Prefix, item.Suffix, item.Notes, item.Summary, item.Ratio.ToString, item.Caption, item.Weight.ToString, "", "")
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' Cells are read back by position, so the column order set in SetupColumns must stay as it is.
    ''' Val turns cells 5, 7 and 8 into numbers, reading only a leading numeric part, so text with
    ''' no leading number becomes 0.
    ''' </summary>
    Private Function GetRowRecord(ByVal rowIndex As Integer) As Startup.StateInitializer
        Dim item As New Startup.StateInitializer
        With Me.DataGridView1.Rows(rowIndex)
            item.Title = CStr(.Cells(0).Value)
            item.Caption = CStr(.Cells(1).Value)
            item.Description = CStr(.Cells(2).Value)
            item.Prefix = CStr(.Cells(3).Value)
            item.Suffix = CStr(.Cells(4).Value)
            item.Weight = Val(.Cells(5).Value)
            item.Tag = CStr(.Cells(6).Value)
            item.Ratio = Val(.Cells(7).Value)
            item.Scale = Val(.Cells(8).Value)
            item.Note = CStr(.Cells(9).Value)
        End With
        Return item
    End Function

    ''' <summary>
    ''' Totals are rebuilt from every row rather than updated incrementally, so adding, editing and
    ''' deleting all go through this one path. For example, with rows of quantity 2 at 3.5 and
    ''' quantity 1.5 at 4, the amounts are 7 and 6, totalAmount is 13, and the quantity total of 3.5
    ''' rounds to 4.
    ''' </summary>
    Private Sub RecalculateTotals()
        Dim qtyTotal As Double = 0
        Me.totalQuantity = 0
        Me.totalAmount = 0
        Me.Label7.Text = Me.DataGridView1.RowCount.ToString
        For i As Integer = 0 To Me.DataGridView1.RowCount - 1
            qtyTotal += Val(Me.DataGridView1.Rows(i).Cells(5).Value)
            Me.DataGridView1.Rows(i).Cells(8).Value = Format(Val(Me.DataGridView1.Rows(i).Cells(5).Value) * Val(Me.DataGridView1.Rows(i).Cells(7).Value), ResourceStrings.GetString(34616))
            ' The amount total adds the formatted text just written to cell 8, so it matches what
            ' the grid shows.
            Me.totalAmount += Val(Me.DataGridView1.Rows(i).Cells(8).Value)
        Next
        ' The quantity total is summed exactly and rounded only once, half away from zero.
        Me.totalQuantity = CLng(Math.Round(qtyTotal, MidpointRounding.AwayFromZero))
        Me.Label8.Text = Me.totalQuantity.ToString
        Me.Label10.Text = Format(Me.totalAmount, ResourceStrings.GetString(34616))
    End Sub

    ''' <summary>
    ''' The row at the current cell is deleted after a confirmation that shows its code. Rows with
    ''' an empty code cannot be deleted here. With no current cell, the exception is swallowed and
    ''' nothing changes.
    ''' </summary>
    Private Sub 删除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem.Click
        Try
            Dim rowIndex As Integer = -1
            rowIndex = Me.DataGridView1.CurrentCell.RowIndex
            Dim code As String = ""
            code = CStr(Me.DataGridView1.Rows(rowIndex).Cells(0).Value)
            If code <> "" Then
                Dim dlg As New App.Dialogs.StartupDialog(ResourceStrings.GetString(34628) & code, ResourceStrings.GetString(12258))
                If dlg.ShowDialog() = DialogResult.OK Then
                    Me.DataGridView1.Rows.RemoveAt(rowIndex)
                    RecalculateTotals()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wired to both events, so totals reflect a committed edit whether or not validation fires.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValidated, DataGridView1.CellEndEdit
        RecalculateTotals()
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' During validation the cell still holds its old value. CellValidated and CellEndEdit
        ' recalculate again once the new value is committed.
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' After confirmation, everything entered is discarded, including all lines, and a new order
    ''' number is generated.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim dlg As New App.Dialogs.StartupDialog(ResourceStrings.GetString(67168), ResourceStrings.GetString(12258))
        If dlg.ShowDialog() = DialogResult.OK Then
            ResetForm()
        End If
    End Sub

    ''' <summary>
    ''' Inputs are disabled for the whole save, and every exit path below turns them back on. A name
    ''' and at least one line are required before anything is written.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim confirmDlg As New App.Dialogs.StartupDialog(ResourceStrings.GetString(67194), ResourceStrings.GetString(12258))
        If confirmDlg.ShowDialog() = DialogResult.OK Then
            DisableInputs()
            If Me.MyComboBox1.Text.Trim = "" Then
                Dim msg As New App.Ui.WelcomeDialog(ResourceStrings.GetString(67220), ResourceStrings.GetString(3964))
                msg.ShowDialog()
                EnableInputs()
                Exit Sub
            End If
            If Me.DataGridView1.RowCount = 0 Then
                Dim msg As New App.Ui.WelcomeDialog(ResourceStrings.GetString(67240), ResourceStrings.GetString(3964))
                msg.ShowDialog()
                EnableInputs()
                Exit Sub
            End If
            Dim record As New fz.DataRecord
            ' Now is formatted and parsed back, so only the date parts that format keeps are
            ' stored.
            record.EntryDate = CDate(Format(Now, ResourceStrings.GetString(3860)))
            record.Code = Me.MyTextBox2.Text
            record.Name = Me.MyComboBox1.Text
            record.Category = Me.MyTextBox4.Text
            record.Description = Me.MyTextBox3.Text
            record.Quantity = Me.totalQuantity
            record.Amount = Me.totalAmount
            record.Remark = Me.MyTextBox5.Text
            Try
                ' The number is checked again because it may have been used since it was
                ' generated. A new number is produced, and the user must submit again.
                If App.Data5.DataAccess15.RecordExists(record.Code) Then
                    Dim msg As New App.Ui.WelcomeDialog(ResourceStrings.GetString(34724), ResourceStrings.GetString(3964))
                    msg.ShowDialog()
                    GenerateOrderNumber()
                    EnableInputs()
                    Exit Sub
                End If
                ' The header is written before the lines. If some lines fail, the header and the
                ' lines that succeeded stay stored, and the form is left filled instead of reset.
                If App.Data5.DataAccess15.InsertRecord(record) Then
                    Dim failedCount As Long = 0
                    For i As Integer = 0 To Me.DataGridView1.RowCount - 1
                        ' DoEvents keeps the form repainting during the loop. The grid is
                        ' disabled, so its rows cannot change meanwhile.
                        Application.DoEvents()
                        Dim item As New Startup.StateInitializer
                        item = GetRowRecord(i)
                        ' Each line is tied to its order through Label, which holds the header
                        ' code.
                        item.Label = record.Code
                        If Not DataAccess12.OleDbHelper.InsertRecord(item) Then
                            failedCount += 1
                        End If
                    Next
                    If failedCount > 0 Then
                        Dim msg As New App.Ui.WelcomeDialog(ResourceStrings.GetString(67262), ResourceStrings.GetString(3964))
                        msg.ShowDialog()
                        EnableInputs()
                    Else
                        Dim msg As New App.Ui.WelcomeDialog(ResourceStrings.GetString(61386), ResourceStrings.GetString(3964))
                        msg.ShowDialog()
                        ResetForm()
                        EnableInputs()
                    End If
                Else
                    Dim msg As New App.Ui.WelcomeDialog(ResourceStrings.GetString(67280), ResourceStrings.GetString(3964))
                    msg.ShowDialog()
                    EnableInputs()
                End If
            Catch ex As Exception
                ' A query that cannot run (its SQL is missing) ends like an order that was not
                ' saved.
                Dim msg As New App.Ui.WelcomeDialog(ResourceStrings.GetString(67280), ResourceStrings.GetString(3964))
                msg.ShowDialog()
                EnableInputs()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' SetupColumns removes all rows, and GenerateOrderNumber gives the next free number. Focus
    ''' ends on the name box, since it is focused last.
    ''' </summary>
    Private Sub ResetForm()
        SetupColumns()
        GenerateOrderNumber()
        Me.MyComboBox1.Text = ""
        Me.MyTextBox3.Text = ""
        Me.MyTextBox4.Text = ""
        Me.MyTextBox5.Text = ""
        Me.MyTextBox1.Focus()
        Me.MyTextBox1.Text = ""
        Me.totalQuantity = 0
        Me.totalAmount = 0
        Me.Label8.Text = "-"
        Me.Label10.Text = "-"
        Me.Label7.Text = "-"
        Me.MyComboBox1.Focus()
    End Sub

    ''' <summary>
    ''' DisableInputs and EnableInputs must switch the same set of controls, or a save could leave
    ''' one locked.
    ''' </summary>
    Private Sub DisableInputs()
        Me.MyComboBox1.Enabled = False
        Me.MyTextBox1.Enabled = False
        Me.MyTextBox3.Enabled = False
        Me.MyTextBox4.Enabled = False
        Me.MyTextBox5.Enabled = False
        Me.Button1.Enabled = False
        Me.DataGridView1.Enabled = False
        Me.Button2.Enabled = False
        Me.Button4.Enabled = False
    End Sub

    Private Sub EnableInputs()
        Me.MyComboBox1.Enabled = True
        Me.MyTextBox1.Enabled = True
        Me.MyTextBox3.Enabled = True
        Me.MyTextBox4.Enabled = True
        Me.MyTextBox5.Enabled = True
        Me.Button1.Enabled = True
        Me.DataGridView1.Enabled = True
        Me.Button2.Enabled = True
        Me.Button4.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads the name list on demand. A click while a load is running does nothing.
    ''' </summary>
    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

End Class
End Namespace
