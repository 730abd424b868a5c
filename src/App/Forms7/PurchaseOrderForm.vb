' Lists orders and, when one is clicked, shows its header in the text boxes and loads its line
' rows into the grid. Worker reads the order keys and values into _orderKeys and _orderValues on a
' background thread, and its completion handler copies them into the list. SecondaryWorker fetches
' a table for the key in MyTextBox1 and binds it to the grid. The click handler must fill
' MyTextBox1 before it starts SecondaryWorker, because that text is the worker's argument.
Namespace App.Forms7
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally makes sure the base Form still frees its handle and child controls even if
        ' releasing components throws.
        Try
            ' e is the disposing flag. When it is False the call comes from the finalizer, and
            ' other managed objects may already be finalized, so components is released only when e
            ' is True.
            If e AndAlso Not (components Is Nothing) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MyTextBox7 As App.Controls3.CustomTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox6 As App.Controls3.CustomTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As App.Controls3.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As App.Controls3.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MtSplitter2 As LayoutHosts.Splitter3D
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents MyProgress1 As ProgressWidgets.ProgressView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView

    Private _stateToken As Object
    Private _isReady As Boolean
    Private _cachedValue As Object
    Private _isLoaded As Boolean
    Private _statusText As Object = ""

    ''' <summary>
    ''' Each array starts with one element, so UBound is 0 and slot 0 is never shown because the
    ''' fill loop starts at 1.
    ''' </summary>
    Private _orderKeys As String() = New String(0) {}
    Private _orderValues As String() = New String(0) {}
    ''' <summary>
    ''' Set on the worker thread and read in the completion handler on the UI thread; the list is
    ''' filled only when it is True.
    ''' </summary>
    Private _hasOrders As Boolean

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        MyProgress1.SetTag(DataGridView1)
        ' RunWorkerAsync throws InvalidOperationException while the worker is still running, so
        ' the start is skipped instead.
        If Not Worker.IsBusy Then
            Worker.RunWorkerAsync()
        End If
    End Sub

    Private Sub OnRefreshClicked(ByVal sender As Object, ByVal e As EventArgs) Handles 刷新ToolStripMenuItem.Click
        ' If a load is already running, this click only resets the status text.
        _statusText = ""
        If Not Worker.IsBusy Then
            Worker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' The order list in slots 1 to UBound.
    ''' </summary>
    Private Sub OnListDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Worker.DoWork
        ' Runs on a thread-pool thread and touches no controls; the result waits in fields for the
        ' completion handler.
        _hasOrders = Checks.OleDbRecordLoader.ReadStringColumns(_orderKeys, _orderValues)
    End Sub

    Private Sub OnListCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        ' Clearing first keeps a reload from adding to the old rows. Example: arrays with UBound 3
        ' give three rows from slots 1 to 3, each with a key column and a value column.
        ListView1.Items.Clear()
        If _hasOrders Then
            For i As Integer = 1 To UBound(_orderKeys)
                ListView1.Items.Add(New ListViewItem(New String() {_orderKeys(i), _orderValues(i)}))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the clicked order and loads its lines, as the twin browsers do.
    ''' </summary>
    Private Sub OnListClicked(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListView1.MouseClick
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' The header is filled first because MyTextBox1 then holds the key that the grid worker
        ' receives.
        SaveTimeStamps(Checks.OleDbRecordLoader.LoadRecord(ListView1.SelectedItems(0).Text))
        ' While a grid load is running, the header still changes but no new load starts until a
        ' later click.
        If Not SecondaryWorker.IsBusy Then
            MyProgress1.SpinTicks = 0L
            MyProgress1.Subtitle = Resources2.ResourceStrings.ahak(35604)
            MyProgress1.PositionControls()
            MyProgress1.Visible = True
            SecondaryWorker.RunWorkerAsync(MyTextBox1.Text)
        End If
    End Sub

    Private Sub OnGridDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SecondaryWorker.DoWork
        ' The argument is the key text taken on the UI thread; if it is Nothing, the box text is
        ' read here instead.
        e.Result = ReportData.OleDbQueries.GetTableForKey(If(e.Argument, MyTextBox1.Text))
    End Sub

    Private Sub OnGridCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SecondaryWorker.RunWorkerCompleted
        ' The progress view is hidden on success and on error. After an error the earlier rows
        ' stay bound and are the ones counted.
        MyProgress1.Visible = False
        If e.Error Is Nothing Then
            DataGridView1.DataSource = e.Result
        End If
        Label9.Text = CStr(DataGridView1.Rows.Count)
    End Sub

    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        ' Header clicks have an index of -1 and are ignored. A right-click on a data cell makes
        ' that cell current, so a following action works on the cell under the mouse.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
        End If
    End Sub

    ''' <summary>
    ''' Shows the order header in the header boxes; an empty record clears them.
    ''' </summary>
    Private Sub SaveTimeStamps(ByVal stamps As Timing2.TimeStamps)
        MyTextBox1.Text = stamps.Title
        ' CStr formats the date and the numbers using the current culture.
        MyTextBox2.Text = CStr(stamps.EntryDate)
        MyTextBox3.Text = stamps.Note
        MyTextBox5.Text = stamps.Detail
        MyTextBox6.Text = CStr(stamps.Weight)
        MyTextBox7.Text = CStr(stamps.Scale)
    End Sub


End Class
End Namespace
