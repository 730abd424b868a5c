Namespace DataBrowser4
Partial Class DataBrowserForm
#Region "数据"
    Private currentkey As String = ""
    Private DateTimePicker1 As Object = New DateTimePicker
    Private DateTimePicker2 As Object = New DateTimePicker
#End Region

#Region "界面"
    Public Sub New()
        InitializeComponent()
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "yyyy年MM月"
        DateTimePicker1.Width = 155
        ' The pickers are inserted at 1 and then 3, so the toolbar reads label, picker, label,
        ' picker. The second index counts the first picker.
        ToolStrip1.Items.Insert(1, New ToolStripControlHost(DateTimePicker1))
        DateTimePicker2.Format = DateTimePickerFormat.Custom
        DateTimePicker2.CustomFormat = "yyyy年MM月"
        DateTimePicker2.Width = 155
        ToolStrip1.Items.Insert(3, New ToolStripControlHost(DateTimePicker2))

        Dim firstday As Date = CDate(Format(DateTimePicker1.Value, ""))
        DateTimePicker1.Value = CStr(firstday) & ""
        DateTimePicker2.Value = CStr(firstday) & ""

        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler DataGridView1.CellMouseDown, AddressOf DataGridView1_CellMouseDown
    End Sub
    Private Sub Form46_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        MyProgress1.SetTag(DataGridView1)
        histable = New String(0) {}
        hisvalues = New String(0) {}
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is already busy, so every start is guarded.
        If Not BackgroundWorker1.IsBusy Then
            MyProgress1.SetSpinTicks(0)
            MyProgress1.SetSubtitle("")
            MyProgress1.PositionControls()
            MyProgress1.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
    Private Sub Form46_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.BSForm.HasSalesHistory = False
    End Sub
    Private Sub Form46_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        MyProgress1.PositionControls()
    End Sub
#End Region

#Region "方法"
    Private Sub LoadGrid(ByVal table As DataTable, ByVal e As EventArgs)
        DataGridView1.DataSource = table
        ' Users cannot add rows, so RowCount counts only data rows.
        Label9.Text = CStr(DataGridView1.RowCount)
    End Sub
    Private Sub ListView1_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        currentkey = ListView1.SelectedItems(0).SubItems(0).Text
        Dim record As New Timing2.TimeStamps
        record = Checks.OleDbRecordLoader.LoadRecord(currentkey)
        ' An empty Title means no record was found for the key.
        If record.Title <> "" Then
            ShowInPanel(record)
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            ' If a load is already running, the panel still shows the new item, but no new grid
            ' load starts for this click.
            If Not BackgroundWorker2.IsBusy Then
                MyProgress1.SetSpinTicks(0)
                MyProgress1.SetSubtitle("")
                MyProgress1.PositionControls()
                MyProgress1.Visible = True
                BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            Dim dialog As New App.Ui.WelcomeDialog("", "")
            dialog.ShowDialog()
        End If
    End Sub
    Private Sub 刷新ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 刷新ToolStripMenuItem.Click
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            ' Unlike the toolbar button, this path does not show the progress view.
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            MyProgress1.SetSpinTicks(0)
            MyProgress1.SetSubtitle("")
            MyProgress1.PositionControls()
            MyProgress1.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Dim saved As Boolean = DataExport.ExportHelper.ExportWithDialog(DataGridView1, "" & MyTextBox1.Text & "" & MyTextBox2.Text)
        If Not saved Then Exit Sub
        Dim dialog As New App.Ui.WelcomeDialog("", "")
        dialog.ShowDialog()
    End Sub
#End Region

    Private Sub BackgroundWorker2_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' The query runs on this worker thread. Only the grid binding is sent to the UI thread
        ' through Invoke, because controls may be touched only there. Invoke passes the single
        ' argument as the first parameter, so it arrives in LoadGrid as the table.
        Me.Invoke(New EventHandler(AddressOf LoadGrid), New Object() {ReportData.OleDbQueries.GetTableForKey(currentkey)})
    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Try
            ' These widths expect at least ten columns. With fewer, say six, columns 0 to 5 get
            ' their width, the lookup of column 6 throws, and the catch leaves the rest unset.
            DataGridView1.Columns(0).Width = 120
            DataGridView1.Columns(1).Width = 60
            DataGridView1.Columns(2).Width = 60
            DataGridView1.Columns(3).Width = 60
            DataGridView1.Columns(4).Width = 60
            DataGridView1.Columns(5).Width = 60
            DataGridView1.Columns(6).Width = 60
            DataGridView1.Columns(7).Width = 60
            DataGridView1.Columns(8).Width = 60
            DataGridView1.Columns(9).Width = 60
        Catch ex As Exception
        End Try
        MyProgress1.Visible = False

    End Sub
#Region "历史校正"
    Private histable As String()
    Private hisvalues As String()
    Private his_selectnum As Boolean

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ListView1.Items.Clear()
        If his_selectnum Then
            ' Index 0 is never shown. Load sizes both arrays to one element, so UBound is 0 and
            ' this loop adds nothing.
            For index As Long = 1 To UBound(histable)
                ' DoEvents keeps the form responsive while the list fills, but other handlers,
                ' such as clicks, can run in the middle of the loop.
                Application.DoEvents()
                Dim item As New ListViewItem(histable(index))
                ' hisvalues must have at least as many elements as histable.
                item.SubItems.Add(hisvalues(index))
                ListView1.Items.Add(item)
            Next
        End If
        MyProgress1.Visible = False
    End Sub
#End Region


    Private Sub ShowInPanel(ByVal record As Timing2.TimeStamps)
        MyTextBox1.Text = record.Title
        MyTextBox2.Text = record.Note
        MyTextBox3.Text = record.Code
        MyTextBox5.Text = record.Remark
        MyTextBox6.Text = CStr(record.Weight)
        MyTextBox7.Text = CStr(record.Price)
        MyTextBox8.Text = CStr(record.StampTime)
    End Sub
End Class
End Namespace
