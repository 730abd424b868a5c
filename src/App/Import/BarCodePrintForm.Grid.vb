' Builds a list of goods for one sale in DataGridView1 from a lookup dialog, keeps its line and
' grand totals current, and saves the list after several checks. Pressing Enter in MyTextBox1
' opens GridForm, whose chosen item comes back through the shared AppStartup.SelectedRow and is
' appended by AddRecord. RecalculateTotals renumbers the rows and refreshes the totals after each
' add, cell click and cell validation. SaveChanges confirms and locks the inputs with
' DisableEditing, checks the sale key and the stock of every row, then passes each row and its
' reduced stock on and hands the sums to IsPrinterAvailable; every path after DisableEditing ends
' in EnableEditing.
Imports App.Dialogs
Imports App.Settings
Imports App.Ui
Imports Timing
Imports gq
Imports bm
Imports hd
Imports Resources2

Namespace App.Import
Partial Friend Class BarCodePrintForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 0 is rewritten with 1-based row numbers, column 9 becomes quantity (column 6) times
    ''' price (column 8), and Label4 shows the sum of column 9. Val reads an empty or non-numeric
    ''' cell as 0, so such a row adds nothing. For example, quantity "3" and price "2.5" give "7.5"
    ''' in column 9. TotalUnits is rounded to a whole number after each row, and DiscountAmount is
    ''' only reset here.
    ''' </summary>
    Private Sub RecalculateTotals()
        TotalUnits = 0
        TotalAmount = 0
        DiscountAmount = 0
        ' With no rows this is -1, the loop is skipped and every total stays 0.
        Dim lastRow As Integer = DataGridView1.RowCount - 1
        For rowIndex As Integer = 0 To lastRow
            DataGridView1.Rows(rowIndex).Cells(0).Value = (rowIndex + 1).ToString()
            TotalUnits = CLng(TotalUnits + Val(DataGridView1.Rows(rowIndex).Cells(6).Value))
            DataGridView1.Rows(rowIndex).Cells(9).Value = (Val(DataGridView1.Rows(rowIndex).Cells(6).Value) * Val(DataGridView1.Rows(rowIndex).Cells(8).Value)).ToString()
            TotalAmount += Val(DataGridView1.Rows(rowIndex).Cells(9).Value)
        Next
        Label4.Text = Format(TotalAmount, ResourceStrings.ahak(34616))
    End Sub

    ''' <summary>
    ''' Only Enter acts, and blank text does nothing. When the mode's check fails, e.Handled stays
    ''' False and no dialog opens.
    ''' </summary>
    Private Sub HandleGridKeyPress(sender As Object, e As KeyPressEventArgs) Handles MyTextBox1.KeyPress
        Dim isEnter As Boolean = e.KeyChar = ChrW(13)
        If Not isEnter Then
            Return
        End If
        If Trim(MyTextBox1.Text) <> "" Then
            ' The first character picks the lookup mode passed to GridForm: 1 for a digit, 2 for a
            ' letter, 3 for anything else.
            If Char.IsDigit(CChar(Mid(Trim(MyTextBox1.Text), 1, 1))) Then
                ' A False result from the check for the chosen mode skips the lookup and adds no
                ' row.
                If IsTextValid(Trim(MyTextBox1.Text)) Then
                    e.Handled = True
                    ' AppStartup.SelectedRow is reset before the dialog, so an empty Title afterwards
                    ' means the dialog returned nothing and no row is added.
                    AppStartup.SelectedRow = New bg.GridRow()
                    Dim codeSpec As New GridScreens.GridForm(Trim(MyTextBox1.Text), 1, CheckBox2.Checked)
                    codeSpec.ShowDialog()
                    If CType(AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                        AddRecord(CType(AppStartup.SelectedRow, bg.GridRow))
                    End If
                End If
            ElseIf Char.IsLower(CChar(Mid(Trim(MyTextBox1.Text), 1, 1))) Or Char.IsUpper(CChar(Mid(Trim(MyTextBox1.Text), 1, 1))) Then
                If IsTextAllowed(Trim(MyTextBox1.Text)) Then
                    e.Handled = True
                    AppStartup.SelectedRow = New bg.GridRow()
                    Dim letterSpec As New GridScreens.GridForm(Trim(MyTextBox1.Text), 2, CheckBox2.Checked)
                    letterSpec.ShowDialog()
                    If CType(AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                        AddRecord(CType(AppStartup.SelectedRow, bg.GridRow))
                    End If
                End If
            ElseIf IsTextRestricted(Trim(MyTextBox1.Text)) Then
                e.Handled = True
                AppStartup.SelectedRow = New bg.GridRow()
                Dim otherSpec As New GridScreens.GridForm(Trim(MyTextBox1.Text), 3, CheckBox2.Checked)
                otherSpec.ShowDialog()
                If CType(AppStartup.SelectedRow, bg.GridRow).Title <> "" Then
                    AddRecord(CType(AppStartup.SelectedRow, bg.GridRow))
                End If
            End If
            ' The whole text is selected, so the next scan or typing replaces it.
            MyTextBox1.Focus()
            MyTextBox1.SelectionStart = 0
            MyTextBox1.SelectionLength = Len(MyTextBox1.Text)
        End If
    End Sub

    ''' <summary>
    ''' One grid row per item picked in the lookup, in the columns ReadRecord reads back: 1-5 the
    ''' goods keys, 6 the quantity, 7 the unit, 8 the price.
    ''' </summary>
    Private Sub AddRecord(ByVal item As bg.GridRow)
        ' AddGridRow gives the index of the new row. Column 0 and column 9 are left for
        ' RecalculateTotals to fill.
        Dim rowIndex As Integer = AddGridRow(DataGridView1.Rows)
        DataGridView1.Rows(rowIndex).Cells(1).Value = item.Title
        DataGridView1.Rows(rowIndex).Cells(2).Value = item.Prefix
        DataGridView1.Rows(rowIndex).Cells(3).Value = item.Suffix
        DataGridView1.Rows(rowIndex).Cells(4).Value = item.Notes
        DataGridView1.Rows(rowIndex).Cells(5).Value = item.Summary
        ' Ratio becomes the quantity and Weight the price. Both are stored as text that Val in
        ' RecalculateTotals parses back.
        DataGridView1.Rows(rowIndex).Cells(6).Value = item.Ratio.ToString()
        DataGridView1.Rows(rowIndex).Cells(7).Value = item.Caption
        DataGridView1.Rows(rowIndex).Cells(8).Value = item.Weight.ToString()
        RecalculateTotals()
    End Sub

    Private Sub OnCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' At this point the edited text is in e.FormattedValue and not yet in the cell's Value, so
    ''' this pass sums the values the cells held before the edit.
    ''' </summary>
    Private Sub OnCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        RecalculateTotals()
    End Sub

    Private Sub SaveChanges(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sourceText As String = ""
        RecalculateTotals()
        Dim confirmDialog As New StartupDialog(ResourceStrings.ahak(74200), ResourceStrings.ahak(12258))
        If confirmDialog.ShowDialog() = DialogResult.OK Then
            DisableEditing()
            ' An empty grid is reported only after the confirmation, and editing is restored at
            ' once.
            If DataGridView1.RowCount = 0 Then
                Dim emptyMessage As New WelcomeDialog(ResourceStrings.ahak(74214), ResourceStrings.ahak(3964))
                emptyMessage.ShowDialog()
                EnableEditing()
                Return
            End If

            Dim tracker As New TimestampTracker()
            ' Now is printed with a resource format and parsed back, so StartTime keeps only the
            ' parts that format prints.
            tracker.StartTime = CDate(Format(Now, ResourceStrings.ahak(3860)))
            tracker.Label = MyTextBox2.Text
            tracker.Tag = MyTextBox3.Text
            ' These four stay 0 until both passes over the rows have succeeded.
            tracker.MinimumValue = 0
            tracker.MaximumValue = 0
            tracker.AverageValue = 0
            tracker.SumValue = 0
            tracker.acxe = MyTextBox5.Text
            TotalUnits = 0
            TotalAmount = 0
            DiscountAmount = 0
            TaxAmount = 0
            sourceText = MyTextBox2.Text

            Try
                ' When RecordExists is True the save stops before any row is read.
                If DataAccess13.DataAccessor.RecordExists(tracker.Label) Then
                    Dim existsMessage As New WelcomeDialog(ResourceStrings.ahak(34724), ResourceStrings.ahak(3964))
                    existsMessage.ShowDialog()
                    FormatDateValue()
                    EnableEditing()
                    Return
                End If

                ' The first pass only compares each row's quantity (Discount) with the stock
                ' returned by InvokeReportRun. It stops at the first shortage, before any row
                ' reaches IsValidData. For example, quantity 5 against stock 3 shows the message
                ' and returns.
                For rowIndex As Integer = 0 To DataGridView1.RowCount - 1
                    ' DoEvents lets the form repaint while the controls are disabled during a long
                    ' save.
                    Application.DoEvents()
                    Dim record As New ColumnRecord()
                    record = ReadRecord(rowIndex)
                    Dim stockResult As New WorkerResult()
                    stockResult = CType(InvokeReportRun(record.MemberName, record.IdCardNumber, record.Telephone, record.BornDay, record.Memo, record.DatabaseId), WorkerResult)
                    If record.Discount > stockResult.Amount1 Then
                        Dim shortageMessage As New WelcomeDialog(ResourceStrings.ahak(34740) & record.MemberName & ResourceStrings.ahak(34752) & stockResult.Amount1.ToString() & ResourceStrings.ahak(7790) & record.DatabaseId & ResourceStrings.ahak(74232) & record.Discount.ToString() & ResourceStrings.ahak(7790) & record.DatabaseId, ResourceStrings.ahak(3964))
                        shortageMessage.ShowDialog()
                        EnableEditing()
                        Return
                    End If
                Next

                ' A failure in the second pass is counted and the loop goes on, so every row is
                ' still passed to IsValidData and IsReportReady.
                Dim failedCount As Long = 0
                Dim unitSum As Long = 0
                Dim amountSum As Double = 0
                Dim taxSum As Double = 0
                Dim netSum As Double = 0
                For itemIndex As Integer = 0 To DataGridView1.RowCount - 1
                    Application.DoEvents()
                    Dim item As New ColumnRecord()
                    item = ReadRecord(itemIndex)
                    ' Each row carries the sale key from MyTextBox2 before it goes to IsValidData.
                    item.CardNo = tracker.Label
                    Dim defaults As New SessionDefaults()
                    defaults = CType(RunTextOperation(item.MemberName, item.IdCardNumber, item.Telephone, item.BornDay, item.Memo, item.DatabaseId), SessionDefaults)
                    unitSum = CLng(unitSum + item.Discount)
                    amountSum += item.BirthMonth
                    ' The cost and profit are derived from defaults.Opacity × quantity. With Opacity 0.5,
                    ' quantity 4 and amount 10, the cost (BirthYear) is 2 and the profit (Balance) 8.
                    taxSum += defaults.Opacity * item.Discount
                    netSum += item.BirthMonth - defaults.Opacity * item.Discount
                    item.BirthYear = defaults.Opacity * item.Discount
                    item.Balance = item.BirthMonth - defaults.Opacity * item.Discount
                    If Not IsValidData(item) Then
                        failedCount = failedCount + 1
                    End If
                    Dim stock As New WorkerResult()
                    ' The stock is fetched again for each row instead of being reused from the
                    ' first pass.
                    stock = CType(InvokeReportRun(item.MemberName, item.IdCardNumber, item.Telephone, item.BornDay, item.Memo, item.DatabaseId), WorkerResult)
                    ' Stock is reduced by the sold quantity before IsReportReady is called.
                    stock.Amount1 = stock.Amount1 - item.Discount
                    If Not IsReportReady(stock) Then
                        failedCount = failedCount + 1
                    End If
                Next

                ' After any failure the header never reaches IsPrinterAvailable. Rows already
                ' passed on are not undone here.
                If failedCount > 0 Then
                    Dim failMessage As New WelcomeDialog(ResourceStrings.ahak(74246), ResourceStrings.ahak(3964))
                    failMessage.ShowDialog()
                    EnableEditing()
                    Return
                End If

                ' The header gets the sums: MinimumValue is the quantity, MaximumValue the cost,
                ' AverageValue the amount and SumValue the profit. A single row from the example
                ' above gives 4, 2, 10 and 8.
                tracker.MinimumValue = unitSum
                tracker.MaximumValue = taxSum
                tracker.AverageValue = amountSum
                tracker.SumValue = netSum
                If Not IsPrinterAvailable(tracker) Then
                    Dim errorMessage As New WelcomeDialog(ResourceStrings.ahak(74264), ResourceStrings.ahak(3964))
                    errorMessage.ShowDialog()
                    EnableEditing()
                    Return
                End If

                ' sourceText was read from MyTextBox2 before the save. An exception from
                ' SetCurrentSource is swallowed, so the success message still shows.
                If CheckBox1.Checked Then
                    Try
                        SetCurrentSource(sourceText)
                    Catch ex As Exception
                    End Try
                End If
                Dim doneMessage As New WelcomeDialog(ResourceStrings.ahak(74278), ResourceStrings.ahak(3964))
                doneMessage.ShowDialog()
                ResetTotals()
                EnableEditing()
            Catch ex As Exception
                ' A query that cannot run (its SQL is missing) ends like a sale whose header was not
                ' saved.
                Dim errorMessage As New WelcomeDialog(ResourceStrings.ahak(74264), ResourceStrings.ahak(3964))
                errorMessage.ShowDialog()
                EnableEditing()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' MyTextBox2 is left enabled here and is not touched in EnableEditing either.
    ''' </summary>
    Private Sub DisableEditing()
        MyTextBox1.Enabled = False
        MyTextBox3.Enabled = False
        MyTextBox5.Enabled = False
        Button1.Enabled = False
        DataGridView1.Enabled = False
        Button2.Enabled = False
    End Sub

    Private Sub EnableEditing()
        MyTextBox1.Enabled = True
        MyTextBox3.Enabled = True
        MyTextBox5.Enabled = True
        Button1.Enabled = True
        DataGridView1.Enabled = True
        Button2.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the header fields and the totals after a successful save. Unchecking CheckBox2 resets
    ''' the flag that the next GridForm lookup receives.
    ''' </summary>
    Private Sub ResetTotals()
        ApplyDefaultSettings()
        FormatDateValue()
        MyTextBox5.Text = ""
        MyTextBox1.Focus()
        MyTextBox1.Text = ""
        TotalUnits = 0
        TotalAmount = 0
        DiscountAmount = 0
        TaxAmount = 0
        ' Label4 gets a resource string rather than a formatted 0.
        Label4.Text = ResourceStrings.ahak(36476)
        CheckBox2.Checked = False
    End Sub

    ''' <summary>
    ''' Removes the current row after confirmation. A row whose column 1 is empty cannot be removed.
    ''' With no current cell, CurrentCell is Nothing and the exception is swallowed, so nothing
    ''' happens.
    ''' </summary>
    Private Sub ImportRecords(sender As Object, e As EventArgs) Handles 删除ToolStripMenuItem.Click
        Try
            Dim rowIndex As Integer = -1
            Dim itemName As String
            rowIndex = DataGridView1.CurrentCell.RowIndex
            itemName = ""
            itemName = CStr(DataGridView1.Rows(rowIndex).Cells(1).Value)
            If itemName <> "" Then
                Dim removeDialog As New StartupDialog(ResourceStrings.ahak(34628) & itemName, ResourceStrings.ahak(12258))
                If removeDialog.ShowDialog() = DialogResult.OK Then
                    DataGridView1.Rows.RemoveAt(rowIndex)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
