' Handles the events of a form that shows rows in a ten-column grid. On load it builds the
' columns, calls the total and data routines, fills a date-based number into MyTextBox2 and
' restores two check boxes from saved settings. Keyboard shortcuts act on the current grid row:
' they remove it after a confirmation dialog, jump to the first row, or raise or lower the value
' in column 6 and then recalculate the totals. ReadRecord turns one grid row into a ColumnRecord
' by column position, so every cell index here depends on the column order set in
' ApplyDefaultSettings.
Imports gq
Imports Resources2
Imports App.Dialogs

Namespace App.Import
Partial Friend Class BarCodePrintForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every close, whatever the close reason, and clears the HasPrintTemplates flag on the
    ''' shared BSForm instance.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal e As Object, ByVal o As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.BSForm.HasPrintTemplates = False
    End Sub

    Private Sub HandleFormLoad(ByVal e As Object, ByVal o As System.EventArgs) Handles Me.Load
        ' KeyPreview lets the form's KeyDown and KeyPress handlers see keys before the focused
        ' control does; without it the shortcuts below would not reach the form while a child
        ' control has focus.
        Me.KeyPreview = True
        ' The columns are built first because RecalculateTotals, LoadImportData and the key
        ' handlers address cells by index.
        ApplyDefaultSettings()
        RecalculateTotals()
        FormatDateValue()
        LoadImportData()

        ' The setting is read from a path under the startup folder with an empty default. Only a
        ' value equal to the resource string checks the box, so a missing entry leaves the box as
        ' designed.
        If AppStartup.ReadSettingValue(Application.StartupPath & ResourceStrings.GetString(74128), ResourceStrings.GetString(3736), ResourceStrings.GetString(74154), "") = ResourceStrings.GetString(4000) Then
            CheckBox1.Checked = True
        End If

        ' Same check as above under a different key, this time for CheckBox3.
        If AppStartup.ReadSettingValue(Application.StartupPath & ResourceStrings.GetString(74128), ResourceStrings.GetString(3736), ResourceStrings.GetString(74174), "") = ResourceStrings.GetString(4000) Then
            CheckBox3.Checked = True
        End If
    End Sub

    Private Sub HandleKeyDown(ByVal e As Object, ByVal o As KeyEventArgs) Handles Me.KeyDown
        ' 删行
        If o.KeyCode = Keys.Delete Then
            Try
                Dim rowIndex As Integer = -1
                ' If there is no current cell, or column 1 holds no value, an exception is raised
                ' and swallowed, so nothing is removed; the key is still marked handled.
                rowIndex = DataGridView1.CurrentCell.RowIndex
                Dim code As String = ""
                code = DataGridView1.Rows(rowIndex).Cells(1).Value.ToString()
                If code <> "" Then
                    ' The prompt appends the row's column 1 text, and only an OK result removes
                    ' the row.
                    Dim dialog As New StartupDialog(ResourceStrings.GetString(34628) & code, ResourceStrings.GetString(12258))
                    If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        DataGridView1.Rows.RemoveAt(rowIndex)
                    End If
                End If
            Catch ex As Exception
            End Try
            o.Handled = True
        End If

        If o.KeyCode = Keys.End Then
            Dim dialog As New StartupDialog(ResourceStrings.GetString(73578), ResourceStrings.GetString(12258))
            If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' ResetTotals runs only after the user confirms with OK.
                ResetTotals()
            End If
            o.Handled = True
        End If

        If o.KeyCode = Keys.Home Then
            Try
                DataGridView1.Focus()
                DataGridView1.ClearSelection()
                ' Clearing the selection and then selecting row 0 highlights the whole first row
                ' and scrolls it to the top. On an empty grid Rows(0) throws, and the catch leaves
                ' the grid unchanged.
                DataGridView1.Rows(0).Cells(0).Selected = False
                DataGridView1.Rows(0).Selected = True
                DataGridView1.FirstDisplayedScrollingRowIndex = 0
            Catch ex As Exception
            End Try
            o.Handled = True
        End If
    End Sub

    Private Sub HandleKeyPress(ByVal e As Object, ByVal o As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyChar is compared with a resource string, so each shortcut character comes from the
        ' resource table rather than from a literal.
        If o.KeyChar = ResourceStrings.GetString(73598) Then
            MyTextBox1.Focus()
            MyTextBox1.SelectionStart = 0
            MyTextBox1.SelectionLength = MyTextBox1.Text.Length
            o.Handled = True
        End If

        If o.KeyChar = ResourceStrings.GetString(45436) Then
            Button2.PerformClick()
            o.Handled = True
        End If

        If o.KeyChar = ResourceStrings.GetString(13466) Then
            Try
                Dim rowIndex As Integer = -1
                rowIndex = DataGridView1.CurrentCell.RowIndex
                Dim code As String = ""
                code = DataGridView1.Rows(rowIndex).Cells(1).Value.ToString()
                If code <> "" Then
                    ' Val reads the leading number, so a non-numeric cell counts as 0. The value
                    ' only goes down while it is above 1: "3" becomes "2", but "1" stays, and
                    ' totals are recalculated only when the value changes.
                    If Val(DataGridView1.Rows(rowIndex).Cells(6).Value) > 1 Then
                        DataGridView1.Rows(rowIndex).Cells(6).Value = (Val(DataGridView1.Rows(rowIndex).Cells(6).Value) - 1).ToString()
                        RecalculateTotals()
                    End If
                End If
            Catch ex As Exception
            End Try
            o.Handled = True
        End If

        If o.KeyChar = ResourceStrings.GetString(73604) Then
            Try
                Dim rowIndex As Integer = -1
                rowIndex = DataGridView1.CurrentCell.RowIndex
                Dim code As String = ""
                code = DataGridView1.Rows(rowIndex).Cells(1).Value.ToString()
                If code <> "" Then
                    ' There is no upper bound here; a blank or non-numeric cell counts as 0 and
                    ' becomes "1".
                    DataGridView1.Rows(rowIndex).Cells(6).Value = (Val(DataGridView1.Rows(rowIndex).Cells(6).Value) + 1).ToString()
                    RecalculateTotals()
                End If
            Catch ex As Exception
            End Try
            o.Handled = True
        End If
    End Sub

    Private Sub FormatDateValue()
        ' The prefix comes from today's date, so the suffix search below starts again under a new
        ' prefix each day.
        Dim datePart As String = Now.Year.ToString() & Format(Now.Month, ResourceStrings.GetString(34598)) & Format(Now.Day, ResourceStrings.GetString(34598))
        ' Takes the first suffix from 1 to 9999 for which RecordExists is false. If every suffix is
        ' taken, the text box keeps its old value.
        Try
            For i As Integer = 1 To 9999
                If Not DataAccess13.DataAccessor.RecordExists(datePart & Format(i, ResourceStrings.GetString(37210))) Then
                    MyTextBox2.Text = datePart & Format(i, ResourceStrings.GetString(37210))
                    Return
                End If
            Next
        Catch ex As Exception
            ' A check that cannot run (its SQL is missing) leaves the number as it was: Mono ends
            ' the program when a page's Load throws.
        End Try
    End Sub

    Private Sub ApplyDefaultSettings()
        ' Clearing the columns and unbinding the data source lets the grid be rebuilt from
        ' nothing. The Integer arguments become the column names "0" to "9".
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing

        DataGridView1.Columns.Add(0, ResourceStrings.GetString(13510))
        DataGridView1.Columns.Add(1, ResourceStrings.GetString(33486))
        DataGridView1.Columns.Add(2, ResourceStrings.GetString(33478))
        DataGridView1.Columns.Add(3, ResourceStrings.GetString(33470))
        DataGridView1.Columns.Add(4, ResourceStrings.GetString(33462))
        DataGridView1.Columns.Add(5, ResourceStrings.GetString(33454))
        DataGridView1.Columns.Add(6, ResourceStrings.GetString(33414))
        DataGridView1.Columns.Add(7, ResourceStrings.GetString(33446))
        DataGridView1.Columns.Add(8, ResourceStrings.GetString(33350))
        DataGridView1.Columns.Add(9, ResourceStrings.GetString(34590))

        DataGridView1.Columns(0).Width = 40
        DataGridView1.Columns(1).Width = 160
        DataGridView1.Columns(2).Width = 60
        DataGridView1.Columns(3).Width = 60
        DataGridView1.Columns(4).Width = 60
        DataGridView1.Columns(5).Width = 60
        DataGridView1.Columns(6).Width = 60
        DataGridView1.Columns(7).Width = 60
        DataGridView1.Columns(8).Width = 60
        DataGridView1.Columns(9).Width = 70

        ' Columns 6 and 8 are left out of this list, so they stay editable; column 6 is also
        ' changed by the shortcut keys.
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(5).ReadOnly = True
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(9).ReadOnly = True
    End Sub

    ''' <summary>
    ''' e is a row index. Each field is taken by fixed column position: Val turns columns 6, 8 and 9
    ''' into numbers (0 for non-numeric text), and the other columns use ToString, which throws if a
    ''' cell holds no value.
    ''' </summary>
    Private Function ReadRecord(ByVal e As Int32) As ColumnRecord
        Dim s As New ColumnRecord '创建实例
        s.MemberName = DataGridView1.Rows(e).Cells(1).Value.ToString()
        s.IdCardNumber = DataGridView1.Rows(e).Cells(2).Value.ToString()
        s.Telephone = DataGridView1.Rows(e).Cells(3).Value.ToString()
        s.BornDay = DataGridView1.Rows(e).Cells(4).Value.ToString()
        s.Memo = DataGridView1.Rows(e).Cells(5).Value.ToString()
        s.Discount = Val(DataGridView1.Rows(e).Cells(6).Value)
        s.DatabaseId = DataGridView1.Rows(e).Cells(7).Value.ToString()
        s.PhoneNo = Val(DataGridView1.Rows(e).Cells(8).Value)
        s.BirthMonth = Val(DataGridView1.Rows(e).Cells(9).Value)
        Return s
    End Function

End Class
End Namespace
