' Runs a bill-entry form: lines are picked through a lookup dialog opened from MyTextBox1,
' collected in a ten-column grid, totalled, and saved as one bill. On load the grid columns are
' built, and the bill number becomes the current date plus the first serial that
' ReportDataReader.HasMatchingRecord does not find. Each add, removal or edit of a line passes
' through InitDgSerial, which recomputes every line amount and the two totals kept in
' m_pCurrentRowNum and m_pExactCurrentRowNum. Button2_Click reads those fields, so they must be
' current before saving. Saving writes a header record, then each line and its stock record, and
' ResetForm restores the starting state afterwards.
Namespace Reporting
Friend Class ReportForm

    Dim m_insertActionCollection As Object
    Dim m_pBtnIsNewIndex As Boolean
    ''' <summary>
    ''' Both totals are rewritten only by InitDgSerial and ResetForm, and Button2_Click copies them
    ''' into the saved header as Rate and Offset.
    ''' </summary>
    Dim m_pCurrentRowNum As Long = 0 '四舍五入后的值
    Dim m_pExactCurrentRowNum As Double = 0 '实际金额

    ''' <summary>
    ''' The DoWork and CellMouseDown handlers have no Handles clause, so these AddHandler calls are
    ''' what connect them; without them neither handler would run.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddHandler Me.BackgroundWorker1.DoWork, AddressOf Me.BackgroundWorker1_DoWork
        AddHandler Me.DataGridView1.CellMouseDown, AddressOf Me.DataGridView1_CellMouseDown
    End Sub
    ''' <summary>
    ''' Closing this form clears HasMaintenance on the default BSForm instance, whatever way the
    ''' form is closed.
    ''' </summary>
    Private Sub ReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.BSForm.HasMaintenance = False
    End Sub
    ''' <summary>
    ''' The columns must exist before any line can be added, and the worker is started only when it
    ''' is not already running, so a second Load cannot raise the IsBusy error from RunWorkerAsync.
    ''' </summary>
    Private Sub ReportForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        InitGridColumns()
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If BackgroundWorker1.IsBusy <> True Then
            ' 启动异步线程
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
        ' The bill number box is filled last, after the grid is ready.
        GenerateBillNumber()
    End Sub
    ''' <summary>
    ''' Builds the grid by hand with columns keyed "0" to "9"; clearing DataSource first keeps a
    ''' bound source from supplying its own columns. Clearing the columns also removes every row,
    ''' which is how ResetForm empties the grid.
    ''' </summary>
    Private Sub InitGridColumns()
        Me.DataGridView1.Columns.Clear()
        Me.DataGridView1.DataSource = Nothing
        ' Column order matters: GetSysDetail, InitDgSerial and AddSelectedItem all address cells
        ' by these indexes.
        Me.DataGridView1.Columns.Add(CStr(0), hh.ResourceStrings.GetString(33486))
        Me.DataGridView1.Columns.Add(CStr(1), hh.ResourceStrings.GetString(33478))
        Me.DataGridView1.Columns.Add(CStr(2), hh.ResourceStrings.GetString(33470))
        Me.DataGridView1.Columns.Add(CStr(3), hh.ResourceStrings.GetString(33462))
        Me.DataGridView1.Columns.Add(CStr(4), hh.ResourceStrings.GetString(33454))
        Me.DataGridView1.Columns.Add(CStr(5), hh.ResourceStrings.GetString(33414))
        Me.DataGridView1.Columns.Add(CStr(6), hh.ResourceStrings.GetString(33446))
        Me.DataGridView1.Columns.Add(CStr(7), hh.ResourceStrings.GetString(33382))
        Me.DataGridView1.Columns.Add(CStr(8), hh.ResourceStrings.GetString(34590))
        Me.DataGridView1.Columns.Add(CStr(9), hh.ResourceStrings.GetString(33034))
        Me.DataGridView1.Columns(0).Width = 170
        Me.DataGridView1.Columns(1).Width = 70
        Me.DataGridView1.Columns(2).Width = 60
        Me.DataGridView1.Columns(3).Width = 80
        Me.DataGridView1.Columns(4).Width = 60
        Me.DataGridView1.Columns(5).Width = 60
        Me.DataGridView1.Columns(6).Width = 60
        Me.DataGridView1.Columns(7).Width = 60
        Me.DataGridView1.Columns(8).Width = 60
        Me.DataGridView1.Columns(9).Width = 120
        ' Columns 5, 7 and 9 are left editable: the quantity, the unit price and the last column.
        ' Column 8 is read-only because InitDgSerial overwrites it with quantity times price.
        Me.DataGridView1.Columns(0).ReadOnly = True
        Me.DataGridView1.Columns(1).ReadOnly = True
        Me.DataGridView1.Columns(2).ReadOnly = True
        Me.DataGridView1.Columns(3).ReadOnly = True
        Me.DataGridView1.Columns(4).ReadOnly = True
        Me.DataGridView1.Columns(6).ReadOnly = True
        Me.DataGridView1.Columns(8).ReadOnly = True
    End Sub
    ''' <summary>
    ''' Tries serials 1 to 999 after the date prefix and keeps the first number that
    ''' HasMatchingRecord reports as unused. If all 999 are taken, the loop ends and MyTextBox2
    ''' keeps its previous text.
    ''' </summary>
    Private Sub GenerateBillNumber()
        Dim prefix As String
        Dim serial As Integer
        ' Month and day are padded through the same resource format, so the prefix has a fixed
        ' layout for any date.
        prefix = Now.Year.ToString() & Format(Now.Month, hh.ResourceStrings.GetString(34598)) & Format(Now.Day, hh.ResourceStrings.GetString(34598))
        Try
            For serial = 1 To 999
                If Not App.Reporting.ReportDataReader.HasMatchingRecord(prefix & Format(serial, hh.ResourceStrings.GetString(34606))) Then
                    Me.MyTextBox2.Text = prefix & Format(serial, hh.ResourceStrings.GetString(34606))
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            ' A check that cannot run (its SQL is missing) leaves the number as it was: Mono ends
            ' the program when a page's Load throws.
        End Try
    End Sub
    ''' <summary>
    ''' Handles Enter in the search box. The first character of the trimmed text picks one of three
    ''' lookups: a digit, a cased letter, or anything else.
    ''' </summary>
    Private Sub MyTextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyTextBox1.KeyPress
        ' ChrW(13) is the Enter key; every other key passes through untouched.
        If e.KeyChar = ChrW(13) Then
            If Me.MyTextBox1.Text.Trim() <> "" Then
                ' Mid(..., 1, 1) takes the first character, so for "12AB" the digit branch runs
                ' and opens GridForm in mode 1.
                If Char.IsDigit(CChar(Mid(Me.MyTextBox1.Text.Trim(), 1, 1))) Then
                    ' The key is marked handled and the dialog opened only when this check returns
                    ' True; otherwise Enter just reselects the text below.
                    If Tokens.DataAccess15.TryReadStatusFlag(Me.MyTextBox1.Text.Trim()) Then
                        e.Handled = True
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim codeForm As New GridScreens.GridForm(Me.MyTextBox1.Text.Trim(), 1)
                        codeForm.ShowDialog()
                        ' SelectedRow was reset just before the dialog. An empty Title therefore
                        ' means nothing was picked.
                        If CType(App.AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                            AddSelectedItem(CType(App.AppStartup.SelectedRow, bg.GridRow))
                        End If
                    End If
                ElseIf Char.IsLower(CChar(Mid(Me.MyTextBox1.Text.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(Me.MyTextBox1.Text.Trim(), 1, 1))) Then
                    If Tokens.DataAccess15.TryReadEntries(Me.MyTextBox1.Text.Trim()) Then
                        e.Handled = True
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim letterForm As New GridScreens.GridForm(Me.MyTextBox1.Text.Trim(), 2)
                        letterForm.ShowDialog()
                        If CType(App.AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                            AddSelectedItem(CType(App.AppStartup.SelectedRow, bg.GridRow))
                        End If
                    End If
                Else
                    If Tokens.DataAccess15.TryLoadStatusRows(Me.MyTextBox1.Text.Trim()) Then
                        e.Handled = True
                        App.AppStartup.SelectedRow = New bg.GridRow
                        Dim nameForm As New GridScreens.GridForm(Me.MyTextBox1.Text.Trim(), 3)
                        nameForm.ShowDialog()
                        If CType(App.AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                            AddSelectedItem(CType(App.AppStartup.SelectedRow, bg.GridRow))
                        End If
                    End If
                End If
                ' Selecting all the text after each lookup lets the next typed entry replace the
                ' previous one.
                Me.MyTextBox1.Focus()
                Me.MyTextBox1.SelectionStart = 0
                Me.MyTextBox1.SelectionLength = Len(Me.MyTextBox1.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs after a value is committed, so the amounts and totals use the new cell value.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated, DataGridView1.CellEndEdit
        Call InitDgSerial()
    End Sub
    ''' <summary>
    ''' Reads one grid row back into a Core.Bootstrap2 in column order; Button2_Click uses it to
    ''' save each line.
    ''' </summary>
    Private Function GetSysDetail(ByVal TagIndex As Integer) As Core.Bootstrap2
        Dim info As New Core.Bootstrap2
        info.Title = CStr(Me.DataGridView1.Rows(TagIndex).Cells(0).Value)
        info.Prefix = CStr(Me.DataGridView1.Rows(TagIndex).Cells(1).Value)
        info.Suffix = CStr(Me.DataGridView1.Rows(TagIndex).Cells(2).Value)
        info.Tag = CStr(Me.DataGridView1.Rows(TagIndex).Cells(3).Value)
        info.Caption = CStr(Me.DataGridView1.Rows(TagIndex).Cells(4).Value)
        ' Val reads the leading number of the cell text, so "12abc" gives 12 and text with no
        ' leading digits gives 0 instead of raising an error.
        info.Ratio = Val(Me.DataGridView1.Rows(TagIndex).Cells(5).Value)
        info.Note = CStr(Me.DataGridView1.Rows(TagIndex).Cells(6).Value)
        info.Weight = Val(Me.DataGridView1.Rows(TagIndex).Cells(7).Value)
        info.Margin = Val(Me.DataGridView1.Rows(TagIndex).Cells(8).Value)
        info.Summary = CStr(Me.DataGridView1.Rows(TagIndex).Cells(9).Value)
        Return info
    End Function

    ''' <summary>
    ''' Removes the current row after confirmation and recomputes the totals. With no current cell,
    ''' CurrentCell is Nothing and the resulting exception is caught, so the menu does nothing.
    ''' </summary>
    Private Sub 删除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem.Click

        Try
            Dim index As Integer = -1
            ' A right click has already made the clicked row current through
            ' DataGridView1_CellMouseDown, so this is the row under the mouse.
            index = Me.DataGridView1.CurrentCell.RowIndex
            Dim s As String = ""
            s = CStr(Me.DataGridView1.Rows(index).Cells(0).Value)
            ' A row with an empty first cell is never offered for removal.
            If s <> "" Then
                Dim taskForm As New App.Dialogs.StartupDialog(hh.ResourceStrings.GetString(34628) & s, hh.ResourceStrings.GetString(12258))
                Dim result As Boolean
                result = taskForm.ShowDialog() = DialogResult.OK
                If result Then
                    ' The totals would be stale without the recalculation that follows the
                    ' removal.
                    Me.DataGridView1.Rows.RemoveAt(index)
                    Call InitDgSerial()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Recomputes column 8 for every row as quantity (column 5) times price (column 7), then sets
    ''' the row count label, the rounded quantity total and the amount total.
    ''' </summary>
    Private Sub InitDgSerial()
        Dim Rowindex As Integer
        Dim qtyTotal As Double = 0
        ' Both totals are reset first because the loop only adds to them.
        Me.m_pCurrentRowNum = 0
        Me.m_pExactCurrentRowNum = 0
        Me.Label7.Text = Me.DataGridView1.RowCount.ToString()
        For Rowindex = 0 To Me.DataGridView1.RowCount - 1
            ' The quantity total is summed exactly here and rounded only once, after the loop.
            qtyTotal += Val(Me.DataGridView1.Rows(Rowindex).Cells(5).Value)
            ' Example: quantity 2 and price 1.5 give 3, written through the resource format. The
            ' amount total below adds the formatted text read back with Val, so any rounding in
            ' that format carries into the total.
            Me.DataGridView1.Rows(Rowindex).Cells(8).Value = Format(Val(Me.DataGridView1.Rows(Rowindex).Cells(5).Value) * Val(Me.DataGridView1.Rows(Rowindex).Cells(7).Value), hh.ResourceStrings.GetString(34616))
            Me.m_pExactCurrentRowNum += Val(Me.DataGridView1.Rows(Rowindex).Cells(8).Value)
        Next
        ' Away-from-zero rounding makes a total of 5.5 become 6, where the default banker's
        ' rounding would give 6 for 5.5 but 2 for 2.5.
        Me.m_pCurrentRowNum = CLng(Math.Round(qtyTotal, MidpointRounding.AwayFromZero))
        Me.Label8.Text = Me.m_pCurrentRowNum.ToString()
        Me.Label10.Text = Format(Me.m_pExactCurrentRowNum, hh.ResourceStrings.GetString(34616))
    End Sub

    ''' <summary>
    ''' CellValidating runs before the edited value is committed, so this pass still sees the old
    ''' value. CellValidated and CellEndEdit recalculate once the new value is in the cell.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Call Me.InitDgSerial()
    End Sub

    ''' <summary>
    ''' Clears the whole bill only after the user confirms.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim taskForm As New App.Dialogs.StartupDialog(hh.ResourceStrings.GetString(34844), hh.ResourceStrings.GetString(12258))
        If taskForm.ShowDialog() = DialogResult.OK Then
            ResetForm()
        End If
    End Sub

    ''' <summary>
    ''' Saves the bill after confirmation. Input stays disabled during the save, and every path
    ''' after DisableInput ends with EnableInput.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim taskForm As New App.Dialogs.StartupDialog(hh.ResourceStrings.GetString(34870), hh.ResourceStrings.GetString(12258))
        If taskForm.ShowDialog() = DialogResult.OK Then
            ' Disabling the buttons first keeps the DoEvents calls in the loop below from starting
            ' a second save or a reset in the middle of this one.
            DisableInput()
            ' An empty grid is refused before anything is written.
            If Me.DataGridView1.RowCount = 0 Then
                Dim emptyForm As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(34900), hh.ResourceStrings.GetString(3964))
                emptyForm.ShowDialog()
                EnableInput()
                Exit Sub
            End If
            Dim info As New App.Session.SessionInfo
            ' The time is formatted and parsed back, so the stored value keeps only what that
            ' format writes out.
            info.Created = CDate(Format(Now, hh.ResourceStrings.GetString(3860)))
            info.Label = Me.MyTextBox2.Text
            info.Token = Me.MyTextBox3.Text
            ' These fields must already match the grid; InitDgSerial runs on every change, so they
            ' do.
            info.Rate = Me.m_pCurrentRowNum
            info.Offset = Me.m_pExactCurrentRowNum
            info.Owner = Me.MyTextBox5.Text
            Try
                ' The number is checked again at save time. If it was taken in the meantime, a new
                ' one is generated and the user can save again with it.
                If App.Reporting.ReportDataReader.HasMatchingRecord(info.Label) Then
                    Dim existsForm As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(34724), hh.ResourceStrings.GetString(3964))
                    existsForm.ShowDialog()
                    GenerateBillNumber()
                    EnableInput()
                    Exit Sub
                End If
                ' The header is written first, and the lines are written only when that insert
                ' returns True.
                If App.Reporting.ReportDataReader.InsertInvoiceRecord(info) Then
                    Dim errorCount As Long = 0
                    Dim rowIndex As Integer
                    Dim item As Core.Bootstrap2
                    Dim result As bm.WorkerResult
                    Dim defaults As App.Settings.SessionDefaults
                    ' The loop does not stop at a failing row. Every row is attempted, and
                    ' errorCount records how many of the writes or lookups failed.
                    For rowIndex = 0 To Me.DataGridView1.RowCount - 1
                        ' DoEvents lets the form repaint during a long save; the controls that
                        ' could start another action are disabled.
                        Application.DoEvents()
                        item = New Core.Bootstrap2
                        item = GetSysDetail(rowIndex)
                        ' Every line carries the header's bill number so that it belongs to this
                        ' bill.
                        item.Label = info.Label
                        If Not DataAccess5.OleDbRecordGateway.InsertEntry(item) Then
                            errorCount += 1
                        End If
                        result = New bm.WorkerResult
                        ' A stock record is matched on these six fields. Its stock (Amount1) is
                        ' increased by the line's Ratio, e.g. 10 in stock plus 3 received gives 13.
                        result = DataAccess6.AccessDataGateway.LoadRecordFromFields(item.Title, item.Prefix, item.Suffix, item.Tag, item.Caption, item.Note)
                        ' A non-empty Key1 means a matching stock record was found.
                        If result.Key1 <> "" Then
                            result.Amount1 = result.Amount1 + item.Ratio
                            If Not DataAccess6.AccessDataGateway.SaveRecordAmount(result) Then
                                errorCount += 1
                            End If
                        Else
                            defaults = New App.Settings.SessionDefaults
                            ' With no stock record, defaults for the same six fields supply the
                            ' rest of a new record, whose stock starts at the line's quantity.
                            defaults = Tokens.DataAccess15.ReadRecordWithArgs(item.Title, item.Prefix, item.Suffix, item.Tag, item.Caption, item.Note)
                            ' Empty Locale is taken as no defaults found; the line then counts as
                            ' an error and no stock record is created.
                            If defaults.Locale <> "" Then
                                result.Key1 = item.Title
                                result.Key2 = item.Prefix
                                result.Key3 = item.Suffix
                                result.Key4 = item.Tag
                                result.Key5 = item.Caption
                                result.Amount1 = item.Ratio
                                result.Key6 = item.Note
                                result.Amount2 = item.Weight
                                result.Amount3 = defaults.Scale
                                result.Amount4 = defaults.Volume
                                result.Text1 = defaults.Theme
                                result.Text2 = defaults.Region
                                result.Amount5 = defaults.Brightness
                                result.Text4 = defaults.Remark
                                If Not DataAccess6.AccessDataGateway.InsertRecord(result) Then
                                    errorCount += 1
                                End If
                            Else
                                errorCount += 1
                            End If
                        End If
                    Next
                    ' On any error, the form keeps its lines and bill number, so what was entered
                    ' stays on screen.
                    If errorCount > 0 Then
                        Dim failForm As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(34922), hh.ResourceStrings.GetString(3964))
                        failForm.ShowDialog()
                        EnableInput()
                        Exit Sub
                    End If
                    ' Only a save with no error resets the form, which also generates the next
                    ' bill number.
                    Dim doneForm As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(34954), hh.ResourceStrings.GetString(3964))
                    doneForm.ShowDialog()
                    ResetForm()
                    EnableInput()
                Else
                    Dim saveFailForm As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(34940), hh.ResourceStrings.GetString(3964))
                    saveFailForm.ShowDialog()
                    EnableInput()
                End If
            Catch ex As Exception
                ' A query that cannot run (its SQL is missing) ends like a bill that was not saved.
                Dim saveFailForm As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(34940), hh.ResourceStrings.GetString(3964))
                saveFailForm.ShowDialog()
                EnableInput()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state. It is used after a confirmed clear and after a
    ''' successful save.
    ''' </summary>
    Private Sub ResetForm()
        ' Rebuilding the columns also drops every row.
        InitGridColumns()
        GenerateBillNumber()
        Me.MyTextBox3.Text = ""
        Me.MyTextBox5.Text = ""
        ' Focus moves before the text is cleared, so the search box is ready for the next entry.
        Me.MyTextBox1.Focus()
        Me.MyTextBox1.Text = ""
        Me.m_pCurrentRowNum = 0
        Me.m_pExactCurrentRowNum = 0
        ' All three summary labels get the same resource text instead of a computed value; the
        ' fields above are zeroed to match.
        Me.Label8.Text = hh.ResourceStrings.GetString(7520)
        Me.Label10.Text = hh.ResourceStrings.GetString(7520)
        Me.Label7.Text = hh.ResourceStrings.GetString(7520)
    End Sub

    ''' <summary>
    ''' Adds the item picked in the lookup as a new line: its six keys, quantity and unit price;
    ''' InitDgSerial fills the amount.
    ''' </summary>
    Private Sub AddSelectedItem(ByVal item As bg.GridRow)
        ' Cells 8 and 9 start empty, and InitDgSerial fills cell 8. The item's Notes goes to
        ' column 3, Summary to column 4 and Caption to column 6, and GetSysDetail reads them back
        ' as Tag, Caption and Note.
        Me.DataGridView1.Rows.Add(item.Title, item.Prefix, item.Suffix, item.Notes, item.Summary, item.Ratio.ToString(), item.Caption, item.Weight.ToString(), "", "")
        Call InitDgSerial()
    End Sub

    ''' <summary>
    ''' The page has no list to fill in the background.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
    End Sub

    ''' <summary>
    ''' A right click makes the clicked row current, so that the context menu's 删除 removes it.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs)
        ' A negative index means a header cell, so clicks on the headers do not move the current
        ' cell.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        End If
    End Sub

    ''' <summary>
    ''' Locks the search box, both text fields, the grid and both buttons while a save is running.
    ''' MyTextBox2 holding the bill number is not touched.
    ''' </summary>
    Private Sub DisableInput()
        Me.MyTextBox1.Enabled = False
        Me.MyTextBox3.Enabled = False
        Me.MyTextBox5.Enabled = False
        Me.DataGridView1.Enabled = False
        Me.Button2.Enabled = False
        Me.Button4.Enabled = False
    End Sub

    ''' <summary>
    ''' Reverses DisableInput for the same six controls.
    ''' </summary>
    Private Sub EnableInput()
        Me.MyTextBox1.Enabled = True
        Me.MyTextBox3.Enabled = True
        Me.MyTextBox5.Enabled = True
        Me.DataGridView1.Enabled = True
        Me.Button2.Enabled = True
        Me.Button4.Enabled = True
    End Sub


End Class
End Namespace
