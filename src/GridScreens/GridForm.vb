' Loads a DataTable on a background worker and shows it in a grid, then lets the user open one row
' in an EstimateForm dialog. The constructor stores the keyword and mode, and Load starts the
' worker. The worker picks the load call by mode and hands the table to the grid on the UI thread
' through Invoke. When the worker finishes, the first column is widened. Enter or a double-click
' copies the current row's first seven cells into a SessionDefaults; if the first cell is
' non-empty, the dialog opens, and an OK result closes this form as well.
Imports App.Settings
Imports Tokens

Namespace GridScreens
Friend Class GridForm
    ''' <summary>
    ''' Holds the keyword from the constructor; the worker passes it to whichever load call the mode
    ''' selects.
    ''' </summary>
    Dim row As Object
    ''' <summary>
    ''' Holds the mode; it is set before Load starts the worker thread that reads it.
    ''' </summary>
    Dim Number As Long

    Public Sub New(ByVal keyword As String, ByVal mode As Long, Optional ByVal flag As Boolean = False)
        InitializeComponent()
        row = keyword
        Number = mode
    End Sub

    Private Sub GridForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim iRowIndex As Integer
        Dim row11 As SessionDefaults
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            ' Marks Enter as handled before any early exit, so the key is consumed even when no
            ' cell is current.
            e.Handled = True
            row11 = New SessionDefaults()
            iRowIndex = -1
            ' An empty grid has no current cell, so there is no row to read.
            If DataGridView1.CurrentCell Is Nothing Then
                Exit Sub
            End If
            iRowIndex = DataGridView1.CurrentCell.RowIndex '获得当前活动单元格所在行索引
            row11 = Get电信收入行(iRowIndex)
            If row11.Locale <> "" Then
                Dim editForm As New Estimator.EstimateForm(row11)
                ' OK also closes this form; any other result keeps it open and returns focus to
                ' the grid.
                If editForm.ShowDialog() = DialogResult.OK Then
                    Me.Close()
                Else
                    DataGridView1.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub GridForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ahjr = False
        '----------------------------------------------------------------------------------------------------
        '异步窗口化尝试3：
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        ' Calling RunWorkerAsync while the worker is still running throws
        ' InvalidOperationException, so a second start is skipped.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        ' Lets the form's KeyDown see Escape and Enter before the focused grid does.
        Me.KeyPreview = True

        '----------------------------------------------------------------------------------------------------
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Cells 0 to 5 are copied as strings in column order, so the table's column order must match
    ''' these fields. Cell 6 goes through Val, which reads leading numeric text: "12abc" gives 12
    ''' and "abc" gives 0.
    ''' </summary>
    Private Function Get电信收入行(ByVal iRowIndex As Integer) As SessionDefaults
        Dim rowSearch As SessionDefaults = New SessionDefaults()
        '-------------------------------------------
        rowSearch.Locale = CStr(DataGridView1.Rows(iRowIndex).Cells(0).Value)
        rowSearch.Currency = CStr(DataGridView1.Rows(iRowIndex).Cells(1).Value)
        rowSearch.TimeZone = CStr(DataGridView1.Rows(iRowIndex).Cells(2).Value)
        rowSearch.Language = CStr(DataGridView1.Rows(iRowIndex).Cells(3).Value)
        rowSearch.Encoding = CStr(DataGridView1.Rows(iRowIndex).Cells(4).Value)
        rowSearch.Culture = CStr(DataGridView1.Rows(iRowIndex).Cells(5).Value)
        rowSearch.Opacity = Val(DataGridView1.Rows(iRowIndex).Cells(6).Value)
        Return rowSearch
    End Function


    Private Sub GridForm_Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Acts as a one-shot timer: the first tick disables it, so focus moves to the grid only
        ' once after load.
        Timer1.Enabled = False
        DataGridView1.Focus()
    End Sub

    Private Sub GridForm_BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        '对DataGridView控件的操作全部放在这个过程中执行
        ' Number 1, 2 and 3 pick the category, range and name loads; any other value loads
        ' nothing.
        Dim m As Long = Number - 1
        Select Case m
            Case 0
                ' The grid belongs to the UI thread, so the DataTable is loaded here on the worker
                ' thread and handed to the grid through Invoke, as the sender with empty EventArgs.
                Me.Invoke(New EventHandler(AddressOf SubControlAsync), DataAccess15.LoadTableByCategory(row), EventArgs.Empty)
            Case 1
                Me.Invoke(New EventHandler(AddressOf SubControlAsync), DataAccess15.LoadTableByRange(row), EventArgs.Empty)
            Case 2
                Me.Invoke(New EventHandler(AddressOf SubControlAsync), DataAccess15.LoadTableByName(row), EventArgs.Empty)
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns, and because Invoke is synchronous the table is
    ''' already bound by then. For a mode outside 1 to 3 nothing is bound and the grid has no
    ''' columns, so the width is not set.
    ''' </summary>
    Private Sub GridForm_BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If Me.DataGridView1.Columns.Count > 0 Then
            Me.DataGridView1.Columns(0).Width = 190
        End If
    End Sub


    ''' <summary>
    ''' Runs on the UI thread through Invoke, so the grid is only touched from the thread that owns
    ''' it.
    ''' </summary>
    Private Sub SubControlAsync(ByVal tb As DataTable, ByVal e As System.EventArgs)
        Me.DataGridView1.DataSource = tb
    End Sub
    ''' <summary>
    ''' Follows the same steps as the Enter handler; any exception raised while reading the row or
    ''' showing the editor is caught and discarded.
    ''' </summary>
    Private Sub GridForm_DataGridView1_DoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            Dim row11 As SessionDefaults = New SessionDefaults()
            Dim iRowIndex As Integer = -1
            iRowIndex = DataGridView1.CurrentCell.RowIndex '获得当前活动单元格所在行索引
            row11 = Get电信收入行(iRowIndex)
            If row11.Locale <> "" Then
                Dim editForm As New Estimator.EstimateForm(row11)
                If editForm.ShowDialog() = DialogResult.OK Then
                    Me.Close()
                Else
                    DataGridView1.Focus()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridForm_CloseOnDoubleClick(sender As Object, e As MouseEventArgs)
        Me.Close()
    End Sub

    Private Sub GridForm_Label4_Click(sender As Object, e As EventArgs)

    End Sub
End Class
End Namespace
