' Runs the line-item grid of the data-entry form. Typing in MyTextBox1 and pressing Enter opens a
' GridForm lookup, and the row picked there comes back through the shared AppStartup.SelectedRow
' and is added to DataGridView1. Adding, editing, validating or removing a line always leads to
' RecalculateTotals, which renumbers the rows, recomputes each line amount and refreshes the total
' in Label4. Only the quantity and price columns can be edited, and OnGridCellValidating checks
' exactly those two for numeric input. The context-menu handlers remove one line or, through
' ResetForm, rebuild an empty grid and clear the totals.
Imports App
Imports App.Dialogs
Imports App.Runtime
Imports GridScreens
Imports Resources2

Namespace DataEntry
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Whole-number running quantity; RecalculateTotals rebuilds it from column 6 on every pass
        ''' and ResetForm zeroes it.
        ''' </summary>
        Private totalQuantity As Long
        ''' <summary>
        ''' Sum of the column 9 line amounts, rebuilt from scratch by RecalculateTotals and shown in
        ''' Label4.
        ''' </summary>
        Private totalAmount As Double
        Private otherTotal As Double

        ''' <summary>
        ''' Rebuilds the grid as an unbound ten-column table named "0" to "9", with headers taken
        ''' from the resource table; AddRecordRow and BuildRow rely on this column order.
        ''' </summary>
        Private Sub ConfigureColumns()
            Me.DataGridView1.Columns.Clear()
            Me.DataGridView1.DataSource = Nothing
            Me.DataGridView1.Columns.Add(CStr(0), ResourceStrings.GetString(13510))
            Me.DataGridView1.Columns.Add(CStr(1), ResourceStrings.GetString(33486))
            Me.DataGridView1.Columns.Add(CStr(2), ResourceStrings.GetString(33478))
            Me.DataGridView1.Columns.Add(CStr(3), ResourceStrings.GetString(33470))
            Me.DataGridView1.Columns.Add(CStr(4), ResourceStrings.GetString(33462))
            Me.DataGridView1.Columns.Add(CStr(5), ResourceStrings.GetString(33454))
            Me.DataGridView1.Columns.Add(CStr(6), ResourceStrings.GetString(33414))
            Me.DataGridView1.Columns.Add(CStr(7), ResourceStrings.GetString(33446))
            Me.DataGridView1.Columns.Add(CStr(8), ResourceStrings.GetString(33298))
            Me.DataGridView1.Columns.Add(CStr(9), ResourceStrings.GetString(34590))
            Me.DataGridView1.Columns(0).Width = 40
            Me.DataGridView1.Columns(1).Width = 160
            Me.DataGridView1.Columns(2).Width = 60
            Me.DataGridView1.Columns(3).Width = 60
            Me.DataGridView1.Columns(4).Width = 60
            Me.DataGridView1.Columns(5).Width = 60
            Me.DataGridView1.Columns(6).Width = 60
            Me.DataGridView1.Columns(7).Width = 60
            Me.DataGridView1.Columns(8).Width = 60
            Me.DataGridView1.Columns(9).Width = 70
            ' Every column except 6 and 8 is read-only, so quantity and unit price are the only
            ' user-editable cells, matching the columns OnGridCellValidating checks.
            Me.DataGridView1.Columns(0).ReadOnly = True
            Me.DataGridView1.Columns(1).ReadOnly = True
            Me.DataGridView1.Columns(2).ReadOnly = True
            Me.DataGridView1.Columns(3).ReadOnly = True
            Me.DataGridView1.Columns(4).ReadOnly = True
            Me.DataGridView1.Columns(5).ReadOnly = True
            Me.DataGridView1.Columns(7).ReadOnly = True
            Me.DataGridView1.Columns(9).ReadOnly = True
        End Sub

        ''' <summary>
        ''' 获取指定行数据
        ''' </summary>
        Private Function BuildRow(ByVal rowIndex As Integer) As StartupSequence
            ' Copies one grid line back into a StartupSequence by column position, with cells 6, 8
            ' and 9 converted by CDbl; a cell holding non-numeric text makes that conversion
            ' throw.
            Dim result As StartupSequence = Nothing
            Dim item As New StartupSequence
            item.Title = CStr(Me.DataGridView1.Rows(rowIndex).Cells(1).Value)
            item.Prefix = CStr(Me.DataGridView1.Rows(rowIndex).Cells(2).Value)
            item.Suffix = CStr(Me.DataGridView1.Rows(rowIndex).Cells(3).Value)
            item.Notes = CStr(Me.DataGridView1.Rows(rowIndex).Cells(4).Value)
            item.Category = CStr(Me.DataGridView1.Rows(rowIndex).Cells(5).Value)
            item.Scale = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(6).Value)
            item.Unit = CStr(Me.DataGridView1.Rows(rowIndex).Cells(7).Value)
            item.Count = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(8).Value)
            item.Price = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(9).Value)
            result = item
            Return result
        End Function

        ''' <summary>
        ''' Recomputes everything from the grid on each call, so repeated calls give the same
        ''' result. Example: rows with quantity 3 and price 2.5, then 2 and 4, get numbers "1" and
        ''' "2", amounts "7.5" and "8", a quantity total of 5 and an amount total of 15.5.
        ''' </summary>
        Private Sub RecalculateTotals()
            Me.totalQuantity = 0
            Me.totalAmount = 0.0
            Me.TotalCost = 0.0
            For i As Integer = 0 To Me.DataGridView1.RowCount - 1
                ' Renumbering every pass keeps column 0 sequential after a line is removed.
                Me.DataGridView1.Rows(i).Cells(0).Value = (i + 1).ToString
                ' CLng rounds the running sum at each row, using banker's rounding, so a
                ' fractional quantity such as 2.5 adds 2 rather than 2.5.
                Me.totalQuantity = CLng(Me.totalQuantity + CDbl(Me.DataGridView1.Rows(i).Cells(6).Value))
                ' The line amount is written back as text, and the next line reads it again to add
                ' it to the total.
                Me.DataGridView1.Rows(i).Cells(9).Value = (CDbl(Me.DataGridView1.Rows(i).Cells(6).Value) * CDbl(Me.DataGridView1.Rows(i).Cells(8).Value)).ToString
                Me.totalAmount += CDbl(Me.DataGridView1.Rows(i).Cells(9).Value)
            Next
            Me.Label4.Text = Format(Me.totalAmount, ResourceStrings.GetString(34616))
        End Sub

        ''' <summary>
        ''' Adds the item picked in the lookup as a new line: its six keys in columns 1-5 and 7, the
        ''' quantity in 6 and the unit price in 8; RecalculateTotals numbers it and fills column 9.
        ''' </summary>
        Private Sub AddRecordRow(ByVal item As bg.GridRow)
            Me.DataGridView1.Rows.Add("", item.Title, item.Prefix, item.Suffix, item.Notes, item.Summary, item.Ratio.ToString, item.Caption, item.Weight.ToString, "")
            RecalculateTotals()
        End Sub

        ''' <summary>
        ''' On Enter with non-empty trimmed text, the first character picks the lookup mode: a digit
        ''' gives mode 1, a cased letter gives mode 2 and anything else gives mode 3. Each mode
        ''' first runs its own Tokens.DataAccess15 check, and the CheckBox2 state is passed to
        ''' GridForm.
        ''' </summary>
        Private Sub HandleKeyPress2(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyTextBox1.KeyPress
            Dim codeLookup As GridForm
            Dim nameLookup As GridForm
            Dim otherLookup As GridForm
            If e.KeyChar = ChrW(13) Then
                If Trim(Me.MyTextBox1.Text) <> "" Then
                    If Char.IsDigit(CChar(Mid(Trim(Me.MyTextBox1.Text), 1, 1))) Then
                        If Tokens.DataAccess15.TryReadStatusFlag(Trim(Me.MyTextBox1.Text)) Then
                            ' Handled is set only when the check passes; otherwise the Enter key
                            ' goes on to the text box as usual.
                            e.Handled = True
                            ' The shared record is reset before the dialog so that an empty
                            ' Title afterwards means nothing was picked.
                            AppStartup.SelectedRow = New bg.GridRow
                            codeLookup = New GridForm(Trim(Me.MyTextBox1.Text), 1, Me.CheckBox2.Checked)
                            codeLookup.ShowDialog()
                            If DirectCast(AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                                Me.AddRecordRow(AppStartup.SelectedRow)
                            End If
                        End If
                    ElseIf Char.IsLower(CChar(Mid(Trim(Me.MyTextBox1.Text), 1, 1))) Or Char.IsUpper(CChar(Mid(Trim(Me.MyTextBox1.Text), 1, 1))) Then
                        If Tokens.DataAccess15.TryReadEntries(Trim(Me.MyTextBox1.Text)) Then
                            e.Handled = True
                            AppStartup.SelectedRow = New bg.GridRow
                            nameLookup = New GridForm(Trim(Me.MyTextBox1.Text), 2, Me.CheckBox2.Checked)
                            nameLookup.ShowDialog()
                            If DirectCast(AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                                Me.AddRecordRow(AppStartup.SelectedRow)
                            End If
                        End If
                    Else
                        If Tokens.DataAccess15.TryLoadStatusRows(Trim(Me.MyTextBox1.Text)) Then
                            e.Handled = True
                            AppStartup.SelectedRow = New bg.GridRow
                            otherLookup = New GridForm(Trim(Me.MyTextBox1.Text), 3, Me.CheckBox2.Checked)
                            otherLookup.ShowDialog()
                            If DirectCast(AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                                Me.AddRecordRow(AppStartup.SelectedRow)
                            End If
                        End If
                    End If
                    ' Afterwards all text is selected, so the next code typed replaces the
                    ' previous one.
                    Me.MyTextBox1.Focus()
                    Me.MyTextBox1.SelectionStart = 0
                    Me.MyTextBox1.SelectionLength = Me.MyTextBox1.Text.Length
                End If
            End If
        End Sub

        ''' <summary>
        ''' Both events recalculate the totals, so a committed quantity or price change shows at
        ''' once in column 9 and in Label4.
        ''' </summary>
        Private Sub OnGridCellEvent(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated, DataGridView1.CellEndEdit
            RecalculateTotals()
        End Sub

        Private Sub OnGridCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
            ' Input is rejected only while a quantity or price cell is being edited. Cancelling
            ' keeps the focus in that cell until a numeric value is entered, and the recalculation
            ' below is skipped.
            If (e.ColumnIndex = 6 OrElse e.ColumnIndex = 8) AndAlso Me.DataGridView1.IsCurrentCellInEditMode AndAlso Not IsNumeric(e.FormattedValue) Then
                e.Cancel = True
                Return
            End If
            RecalculateTotals()
        End Sub

        ''' <summary>
        ''' Disables the same seven input controls that EnableEditors turns back on.
        ''' </summary>
        Private Sub DisableEditors()
            Me.MyTextBox1.Enabled = False
            Me.MyTextBox3.Enabled = False
            Me.MyTextBox5.Enabled = False
            Me.Button1.Enabled = False
            Me.DataGridView1.Enabled = False
            Me.Button2.Enabled = False
            Me.MyComboBox1.Enabled = False
        End Sub

        Private Sub EnableEditors()
            Me.MyTextBox1.Enabled = True
            Me.MyTextBox3.Enabled = True
            Me.MyTextBox5.Enabled = True
            Me.Button1.Enabled = True
            Me.DataGridView1.Enabled = True
            Me.Button2.Enabled = True
            Me.MyComboBox1.Enabled = True
        End Sub

        ''' <summary>
        ''' Returns the form to its empty state: fresh columns, cleared entry fields, zeroed totals
        ''' and the resource default text in Label4.
        ''' </summary>
        Private Sub ResetForm()
            ConfigureColumns()
            BuildDateText()
            Me.MyTextBox5.Text = ""
            Me.MyTextBox1.Focus()
            Me.MyTextBox1.Text = ""
            Me.totalQuantity = 0
            Me.totalAmount = 0.0
            Me.TotalCost = 0.0
            Me.otherTotal = 0.0
            Me.Label4.Text = ResourceStrings.GetString(36476)
            ' Unchecking raises CheckedChanged, so OnRefreshState hides Label14 again.
            Me.CheckBox2.Checked = False
            Me.MyComboBox1.Text = ""
        End Sub

        ''' <summary>
        ''' Removes the current line after confirmation. A line whose column 1 is empty is never
        ''' offered. Any exception, including the one raised when there is no current cell, is
        ''' caught and ignored, so the menu then does nothing.
        ''' </summary>
        Private Sub OnEditRecord(ByVal sender As Object, ByVal e As EventArgs) Handles 删除ToolStripMenuItem.Click
            Dim rowText As String
            Dim hasText As Boolean
            Dim confirmDialog As StartupDialog
            Dim confirmed As Boolean
            Try
                Dim rowIndex As Integer = -1
                rowIndex = Me.DataGridView1.CurrentCell.RowIndex
                rowText = ""
                rowText = CStr(Me.DataGridView1.Rows(rowIndex).Cells(1).Value)
                hasText = rowText <> ""
                If hasText Then
                    ' The prompt is the resource message followed by the line's title.
                    confirmDialog = New StartupDialog(ResourceStrings.GetString(34628) & rowText, ResourceStrings.GetString(12258))
                    confirmed = confirmDialog.ShowDialog() = DialogResult.OK
                    If confirmed Then
                        Me.DataGridView1.Rows.RemoveAt(rowIndex)
                        RecalculateTotals()
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Asks for confirmation before clearing the whole entry through ResetForm; cancelling
        ''' leaves the grid and totals unchanged.
        ''' </summary>
        Private Sub OnConfirmAction(ByVal sender As Object, ByVal e As EventArgs) Handles 清空ToolStripMenuItem.Click
            Dim confirmDialog As StartupDialog
            Dim confirmed As Boolean
            confirmDialog = New StartupDialog(ResourceStrings.GetString(73578), ResourceStrings.GetString(12258))
            confirmed = confirmDialog.ShowDialog() = DialogResult.OK
            If confirmed Then
                ResetForm()
            End If
        End Sub

        ''' <summary>
        ''' Label14 is visible exactly when CheckBox2 is checked. The same checkbox state goes to
        ''' each GridForm lookup.
        ''' </summary>
        Private Sub OnRefreshState(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged
            Dim isChecked As Boolean
            isChecked = Me.CheckBox2.Checked
            If isChecked Then
                Me.Label14.Visible = True
            Else
                Me.Label14.Visible = False
            End If
        End Sub

    End Class
End Namespace
