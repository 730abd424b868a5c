' Shows a list of names in a combo box and a grid, and lets the user add or delete a name. Loading
' runs on a background worker, which Load and every successful save or delete start whenever it is
' idle. DoWork hands ws to DatabaseHelper.ReadColumnValues and records the result in IsClear, then
' binds the grid on the UI thread. RunWorkerCompleted then copies ws into the combo. The grid's
' context-menu delete reuses Button2's click path.
Imports Resources2
Imports App.Ui
Imports App.Dialogs
Imports Workflow
Imports DataAccess7

Namespace App.Forms5
Partial Friend Class MainForm
    ''' <summary>
    ''' Only indexes 1 through UBound(ws) reach the combo, so element 0 is never shown.
    ''' </summary>
    Dim ws() As String
    ''' <summary>
    ''' Written on the worker thread in DoWork and read in RunWorkerCompleted; when False, the combo
    ''' stays empty after it is cleared.
    ''' </summary>
    Dim IsClear As Boolean

    Public Sub New()
        InitializeComponent()
        ' These handlers are wired here instead of through Handles clauses.
        AddHandler DataGridView1.CellMouseDown, AddressOf DataGridView1_CellMouseDown
        AddHandler 删除ToolStripMenuItem.Click, AddressOf 删除ToolStripMenuItem_Click
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
    End Sub

    Private Sub UI_渠道商品报价表_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        ' A one-element array has UBound 0, so the fill loop adds nothing unless ws is replaced.
        ReDim ws(0)
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws InvalidOperationException on a busy worker, so a reload requested
        ' while one is running is skipped.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Reads the names for the combo, then binds the list to the grid on the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        IsClear = DatabaseHelper.ReadColumnValues(ws)
        ' Invoke is synchronous, so the grid is bound before DoWork returns and therefore before
        ' RunWorkerCompleted fills the combo. The table travels as the delegate's first argument.
        Me.Invoke(New EventHandler(AddressOf ShowCustomerDataGridView), New Object() {DatabaseHelper.GetDataTable()})
    End Sub

    ''' <summary>
    ''' A right click makes the cell under the mouse current, so the menu's delete acts on its row.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        ' A RowIndex or ColumnIndex of -1 means a header was clicked, and headers have no cell to
        ' select.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the name of the current row through the delete button's path.
    ''' </summary>
    Private Sub 删除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        If DataGridView1.CurrentRow IsNot Nothing Then
            ' Column 1 is the name column, the one given width 130 when bound.
            MyComboBox1.Text = CStr(DataGridView1.CurrentRow.Cells(1).Value)
            ' Going through Button2 applies the same existence check, confirmation and reload as a
            ' manual delete.
            Button2.PerformClick()
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        MyComboBox1.Items.Clear()
        ' This local shadows the field with a snapshot of its value.
        Dim IsClear As Boolean = Me.IsClear
        If IsClear Then
            ' Starts at 1, matching the unused slot 0 in ws.
            For i As Long = 1 To UBound(ws, 1)
                MyComboBox1.Items.Add(ws(i))
            Next
        End If
    End Sub

    Private Sub ShowCustomerDataGridView(ByVal table As DataTable, ByVal e As EventArgs)
        DataGridView1.DataSource = table
        ' Fixing these widths assumes the bound table has at least two columns.
        DataGridView1.Columns(0).Width = 60
        DataGridView1.Columns(1).Width = 130
        Label4.Text = CStr(DataGridView1.RowCount)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Blank or whitespace-only input shows a message without querying the database.
        If MyComboBox1.Text.Trim <> "" Then
            ' A duplicate name is rejected, and the name is placed between two resource strings in
            ' the message.
            If DatabaseHelper.HasMatchingRecord(MyComboBox1.Text.Trim) Then
                Dim msg As New WelcomeDialog(ResourceStrings.ahak(60724) & MyComboBox1.Text.Trim & ResourceStrings.ahak(60734), ResourceStrings.ahak(3964))
                msg.ShowDialog()
                msg.Dispose()
            Else
                ' The new name reaches SaveRecord as the Payload of a StartupRunner.
                Dim ds As New StartupRunner
                ds.Payload = MyComboBox1.Text.Trim
                If DatabaseHelper.SaveRecord(ds) Then
                    ' The reload after saving lets the combo and grid show the new name.
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim msg As New WelcomeDialog(ResourceStrings.ahak(57624), ResourceStrings.ahak(3964))
                    msg.ShowDialog()
                    msg.Dispose()
                    ' The input is cleared only after a successful save, so a failed save leaves
                    ' the text for retry.
                    MyComboBox1.Text = ""
                Else
                    Dim msg As New WelcomeDialog(ResourceStrings.ahak(57638), ResourceStrings.ahak(3964))
                    msg.ShowDialog()
                    msg.Dispose()
                End If
            End If
        Else
            Dim msg As New WelcomeDialog(ResourceStrings.ahak(60748), ResourceStrings.ahak(3964))
            msg.ShowDialog()
            msg.Dispose()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If MyComboBox1.Text.Trim <> "" Then
            If DatabaseHelper.HasMatchingRecord(MyComboBox1.Text.Trim) Then
                Dim confirm As New StartupDialog(ResourceStrings.ahak(60770) & MyComboBox1.Text.Trim, ResourceStrings.ahak(12258))
                ' Only OK proceeds; any other result leaves the record untouched.
                If confirm.ShowDialog() = DialogResult.OK Then
                    If DatabaseHelper.TryExecuteUpdate(MyComboBox1.Text.Trim) Then
                        BackgroundWorker1.WorkerReportsProgress = True
                        BackgroundWorker1.WorkerSupportsCancellation = True
                        If Not BackgroundWorker1.IsBusy Then
                            BackgroundWorker1.RunWorkerAsync()
                        End If
                        Dim msg As New WelcomeDialog(ResourceStrings.ahak(33532), ResourceStrings.ahak(3964))
                        msg.ShowDialog()
                        msg.Dispose()
                        MyComboBox1.Text = ""
                    Else
                        Dim msg As New WelcomeDialog(ResourceStrings.ahak(33546), ResourceStrings.ahak(3964))
                        msg.ShowDialog()
                        msg.Dispose()
                    End If
                End If
                ' Disposed whether or not the user confirmed.
                confirm.Dispose()
            Else
                ' Deleting a name that does not exist only reports it.
                Dim msg As New WelcomeDialog(ResourceStrings.ahak(60724) & MyComboBox1.Text.Trim & ResourceStrings.ahak(60788), ResourceStrings.ahak(3964))
                msg.ShowDialog()
                msg.Dispose()
            End If
        Else
            Dim msg As New WelcomeDialog(ResourceStrings.ahak(60802), ResourceStrings.ahak(3964))
            msg.ShowDialog()
            msg.Dispose()
        End If
    End Sub

    Private Sub PngButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
        ' Closing the form is the only action of this button.
        Me.Close()
    End Sub
End Class
End Namespace
