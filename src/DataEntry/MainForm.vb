' Runs a data-entry form that fills a customer combo box from a background load and proposes a
' bill number from today's date plus the first free suffix. It also maps keys to grid actions:
' Delete removes the current row, End resets the form, Home selects the first row, and set
' characters focus MyTextBox1, click Button2, or step column 6 down or up. The load starts the
' worker and then builds the number and totals at once, so the combo box may still be empty while
' they run. The worker shares its result only through the dv and sort fields.
Namespace DataEntry
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' The worker's DoWork writes both fields, and only RunWorkerCompleted reads them, after DoWork
    ''' has finished.
    ''' </summary>
    Private dv As Object, sort As Boolean

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.BSForm.HasReportHistory = False
    End Sub

    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With KeyPreview on, the form's KeyDown and KeyPress handlers see keys before the focused
        ' control, so the shortcuts work in the grid or a text box.
        Me.KeyPreview = True
        ConfigureColumns()
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' Calling RunWorkerAsync while the worker is still running would throw, so the call is
        ' guarded.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        BuildDateText()
        RecalculateTotals()
    End Sub

    Private Sub BuildDateText()
        Dim 日期 As String

        日期 = Now.Year.ToString() & Format(Now.Month, "00") & Format(Now.Day, "00")
        Try
            For i As Integer = 1 To 9999
                ' Tries suffixes 1 to 9999 and keeps the first one that no saved bill holds yet. If
                ' every suffix is taken, MyTextBox2 keeps its old text.
                If Not Checks.OleDbRecordLoader.HasMatchingRows(日期 & Format(i, Resources2.ResourceStrings.ahak(37210))) Then
                    ' The suffix uses the same format as in the check, so the shown number is the
                    ' one found free.
                    MyTextBox2.Text = 日期 & Format(i, Resources2.ResourceStrings.ahak(37210))
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' A check that cannot run (its SQL is missing) leaves the number as it was: Mono ends
            ' the program when a page's Load throws.
        End Try
    End Sub

    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each key test is a separate If rather than ElseIf.
        If e.KeyCode = Keys.Delete Then
            Try
                Dim rowIndex As Integer = -1
                ' With no current cell, CurrentCell is Nothing; the empty Catch swallows the error
                ' and Delete does nothing.
                rowIndex = DataGridView1.CurrentCell.RowIndex
                Dim itemText As String = ""
                itemText = CStr(DataGridView1.Rows(rowIndex).Cells(1).Value)

                ' A row with an empty column 1, such as the new row, is never offered for
                ' deletion.
                If itemText <> "" Then
                    Dim confirmDialog As New App.Dialogs.StartupDialog(Resources2.ResourceStrings.ahak(34628) & itemText, Resources2.ResourceStrings.ahak(12258))
                    If confirmDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        DataGridView1.Rows.RemoveAt(rowIndex)
                    End If
                End If

            Catch ex As Exception
            End Try
            ' Handled is set even when no row was removed, so the grid never acts on Delete
            ' itself.
            e.Handled = True
        End If
        If e.KeyCode = Keys.End Then
            Dim resetDialog As New App.Dialogs.StartupDialog(Resources2.ResourceStrings.ahak(73578), Resources2.ResourceStrings.ahak(12258))
            If resetDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ResetForm()
            End If
            e.Handled = True
        End If

        If e.KeyCode = Keys.Home Then
            Try
                DataGridView1.Focus()
                DataGridView1.ClearSelection()
                ' On an empty grid, Rows(0) throws and the Catch ignores it.
                DataGridView1.Rows(0).Cells(0).Selected = False
                DataGridView1.Rows(0).Selected = True
                DataGridView1.FirstDisplayedScrollingRowIndex = 0
            Catch ex As Exception
            End Try
            e.Handled = True
        End If
    End Sub

    Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' The typed character, as a one-character string, is compared with resource strings. Each
        ' match sets Handled so the character is not typed into the focused control.
        If CStr(e.KeyChar) = Resources2.ResourceStrings.ahak(73598) Then
            MyTextBox1.Focus()
            MyTextBox1.SelectionStart = 0
            MyTextBox1.SelectionLength = MyTextBox1.Text.Length
            e.Handled = True
        End If

        If CStr(e.KeyChar) = Resources2.ResourceStrings.ahak(45436) Then
            Button2.PerformClick()
            e.Handled = True
        End If

        If CStr(e.KeyChar) = Resources2.ResourceStrings.ahak(13466) Then
            Try
                Dim Crow As Integer = -1
                Crow = DataGridView1.CurrentCell.RowIndex
                Dim itemText As String = ""
                itemText = CStr(DataGridView1.Rows(Crow).Cells(1).Value)

                If itemText <> "" Then
                    ' The step down stops at 1: 3 becomes "2", but 1 stays 1 and totals are not
                    ' recomputed. A non-numeric cell makes CDbl throw and nothing changes.
                    If CDbl(DataGridView1.Rows(Crow).Cells(6).Value) > 1 Then
                        DataGridView1.Rows(Crow).Cells(6).Value = (CDbl(DataGridView1.Rows(Crow).Cells(6).Value) - 1).ToString()
                        RecalculateTotals()
                    End If
                End If
            Catch ex As Exception
            End Try
            e.Handled = True
        End If

        If CStr(e.KeyChar) = Resources2.ResourceStrings.ahak(73604) Then
            Try
                Dim Crow As Integer = -1
                Crow = DataGridView1.CurrentCell.RowIndex
                Dim itemText As String = ""
                itemText = CStr(DataGridView1.Rows(Crow).Cells(1).Value)

                If itemText <> "" Then
                    ' The step up has no upper limit: 2 becomes "3", stored back as text.
                    DataGridView1.Rows(Crow).Cells(6).Value = (CDbl(DataGridView1.Rows(Crow).Cells(6).Value) + 1).ToString()
                    RecalculateTotals()
                End If
            Catch ex As Exception
            End Try
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Loads the customer list for MyComboBox1, from index 1; sort tells whether any was found.
    ''' </summary>
    Private Sub HandleWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' This runs on the worker thread and touches no controls.
        sort = CustomerData.CustomerRepository.LoadRecordKeys(dv)
    End Sub

    Private Sub HandleWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' This runs on the UI thread, and clearing first replaces the list rather than appending
        ' to it.
        MyComboBox1.Items.Clear()

        If sort Then
            ' dv is typed Object, so UBound binds late. DoEvents keeps the window responsive while
            ' items are added one at a time.
            For i As Long = 1 To UBound(dv)
                Application.DoEvents()
                MyComboBox1.Items.Add(CType(dv, Object())(i))
            Next
        End If

    End Sub

End Class
End Namespace
