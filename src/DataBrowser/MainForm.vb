Namespace DataBrowser
Partial Class MainForm

    Private GridData() As String
    Private IsShow As Boolean
    Private ValueData() As String
    Private IsLoaded As Boolean
    Private SelectedKey As String = ""
    Private SearchText As String = ""
    ''' <summary>
    ''' The pickers are declared As Object, so Format, Value and the string assigned to Value are
    ''' resolved at run time.
    ''' </summary>
    Private FromPicker As Object = New DateTimePicker()
    Private ToPicker As Object = New DateTimePicker()
    Private myrow As Object
    Private myCell As Object

    Public Sub New()
        Dim startDate As Date

        InitializeComponent()

        FromPicker.Format = DateTimePickerFormat.Custom
        FromPicker.CustomFormat = ""
        FromPicker.Width = 155
        ' Inserting at 1 and then 3 places each picker after its label: From label, FromPicker, To
        ' label, ToPicker.
        Me.ToolStrip1.Items.Insert(1, New ToolStripControlHost(FromPicker))
        ToPicker.Format = DateTimePickerFormat.Custom
        ToPicker.CustomFormat = ""
        ToPicker.Width = 155
        Me.ToolStrip1.Items.Insert(3, New ToolStripControlHost(ToPicker))
        startDate = CDate(Format(FromPicker.Value, ""))
        FromPicker.Value = CStr(startDate) & ""
        ToPicker.Value = CStr(startDate) & ""

        ' DoWork for workers 1 and 3 is attached only here; a Handles clause on them as well would
        ' run the work twice.
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler BackgroundWorker3.DoWork, AddressOf BackgroundWorker3_DoWork
        AddHandler DataGridView1.CellMouseDown, AddressOf DataGridView1_CellMouseDown
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.BSForm.ExportSent = False
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MyProgress1.SetTag(DataGridView1)
        ReDim GridData(0)
        ReDim ValueData(0)
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' While a load is running, further refresh requests are ignored rather than queued.
        If Not BackgroundWorker1.IsBusy Then
            MyProgress1.SetSpinTicks(0)
            MyProgress1.SetSubtitle("")
            MyProgress1.PositionControls()
            MyProgress1.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        MyProgress1.PositionControls()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim vLen As Long
        Dim lvt As ListViewItem
        Me.ListView1.Items.Clear()
        If IsShow = True Then
            ' Slot 0 is left empty by the ReDim in MainForm_Load, so the list shows only slots 1
            ' to UBound; GridData and ValueData must share the same upper bound.
            For vLen = 1 To UBound(GridData, 1)
                ' This lets the window repaint while a long list is added, one item per pass.
                Application.DoEvents()
                lvt = New ListViewItem(GridData(vLen))
                lvt.SubItems.Add(ValueData(vLen))
                Me.ListView1.Items.Add(lvt)
            Next
        End If
        MyProgress1.Visible = False
    End Sub

    Private Sub BackDataDo(ByVal vdt As DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = vdt
        Label9.Text = CStr(DataGridView1.RowCount)
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        Dim record As be.SessionRecord
        Dim dialog As App.Ui.WelcomeDialog
        If Me.ListView1.SelectedItems.Count <> 0 Then
            SelectedKey = Me.ListView1.SelectedItems(0).SubItems(0).Text
            record = New be.SessionRecord()
            record = DataAccess4.OleDbHelper.ReadRecord(SelectedKey)
            ' An empty Label means no record was read for the key, so no grid load starts.
            If record.Label <> "" Then
                ShowRecord(record)
                BackgroundWorker2.WorkerReportsProgress = True
                BackgroundWorker2.WorkerSupportsCancellation = True
                ' The record fields above are already filled, so a click while the grid is loading
                ' changes the fields but not the grid.
                If Not BackgroundWorker2.IsBusy Then
                    MyProgress1.SetSpinTicks(0)
                    MyProgress1.SetSubtitle("")
                    MyProgress1.PositionControls()
                    MyProgress1.Visible = True
                    BackgroundWorker2.RunWorkerAsync()
                End If
            Else
                dialog = New App.Ui.WelcomeDialog("", "")
                dialog.ShowDialog()
            End If
        End If
    End Sub

    '按单位行绑定
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' LoadTable runs on the worker thread; only the binding in BackDataDo is sent to the UI
        ' thread, because a control's DataSource is set there.
        Me.Invoke(New EventHandler(AddressOf BackDataDo), New Object() {App.Data.DataAccess15.LoadTable(SelectedKey)})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Try
            ' Columns 1 to 8 get a width of 60 in order. If the table has fewer columns, the
            ' earlier widths stay set and the error is swallowed, so the progress view is still
            ' hidden.
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(3).Width = 60
            DataGridView1.Columns(4).Width = 60
            DataGridView1.Columns(5).Width = 60
            DataGridView1.Columns(6).Width = 60
            DataGridView1.Columns(7).Width = 60
            DataGridView1.Columns(8).Width = 60
        Catch ex As Exception
        End Try
        MyProgress1.Visible = False
    End Sub

    Private Sub ShowRecord(ByVal record As be.SessionRecord)
        MyTextBox1.Text = record.Label
        MyTextBox2.Text = CStr(record.RecordTime)
        MyTextBox3.Text = record.Note
        MyTextBox4.Text = CStr(record.Amount)
        MyTextBox5.Text = CStr(record.Total)
        MyTextBox6.Text = record.Remark
    End Sub

    Private Sub 刷新ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新ToolStripMenuItem.Click
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Function ReadGridRow(ByVal rowIndex As Integer) As bg.GridRow
        Dim row As bg.GridRow
        row = New bg.GridRow()
        row.Column0 = CStr(Me.DataGridView1.Rows(rowIndex).Cells(0).Value)
        row.Column1 = CStr(Me.DataGridView1.Rows(rowIndex).Cells(1).Value)
        row.Column2 = CStr(Me.DataGridView1.Rows(rowIndex).Cells(2).Value)
        row.Column3 = CStr(Me.DataGridView1.Rows(rowIndex).Cells(3).Value)
        row.Column4 = CStr(Me.DataGridView1.Rows(rowIndex).Cells(4).Value)
        ' Val reads leading digits and gives 0 when there are none; "12abc" gives 12.
        row.Column5 = Val(Me.DataGridView1.Rows(rowIndex).Cells(5).Value)
        row.Column6 = CStr(Me.DataGridView1.Rows(rowIndex).Cells(6).Value)
        row.Column7 = Val(Me.DataGridView1.Rows(rowIndex).Cells(7).Value)
        row.Column8 = Val(Me.DataGridView1.Rows(rowIndex).Cells(8).Value)
        row.Column9 = CStr(Me.DataGridView1.Rows(rowIndex).Cells(9).Value)
        ' CLng, unlike Val, raises an error for text that is not a number.
        row.Column10 = CLng(Me.DataGridView1.Rows(rowIndex).Cells(10).Value)
        Return row
    End Function

    Private Sub MyTextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox9.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' A blank search box reloads the full list through BackgroundWorker1 instead of
            ' searching.
            If MyTextBox9.Text.Trim <> "" Then
                SearchText = MyTextBox9.Text.Trim
                BackgroundWorker3.WorkerReportsProgress = True
                BackgroundWorker3.WorkerSupportsCancellation = True
                If Not BackgroundWorker3.IsBusy Then
                    BackgroundWorker3.RunWorkerAsync()
                End If
            Else
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
            End If
            MyTextBox9.SelectionStart = 0
            ' Selecting all the text lets the next typed search replace the old one.
            MyTextBox9.SelectionLength = Len(MyTextBox9.Text)
            ' Marking the key handled keeps the Enter key out of the text box.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This path never shows the progress view, so it does not hide it.
    ''' </summary>
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        Dim vLen As Long
        Dim lvt As ListViewItem
        Me.ListView1.Items.Clear()
        If IsShow = True Then
            For vLen = 1 To UBound(GridData, 1)
                Application.DoEvents()
                lvt = New ListViewItem(GridData(vLen))
                lvt.SubItems.Add(ValueData(vLen))
                Me.ListView1.Items.Add(lvt)
            Next
        End If
    End Sub

    '刷新
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim dialog As App.Ui.WelcomeDialog
        ' The suggested export name is built from the Label and Note fields of the shown record.
        If DataExport.ExportHelper.ExportWithDialog(DataGridView1, "" & MyTextBox1.Text & "" & MyTextBox3.Text) Then
            dialog = New App.Ui.WelcomeDialog("", "")
            dialog.ShowDialog()
        End If
    End Sub

End Class
End Namespace
