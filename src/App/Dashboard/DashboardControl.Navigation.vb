' Drives paging and data loading for the dashboard grid. Each navigation handler moves
' _currentPage. Then, if LoadWorker is idle, the handler pauses IntervalTimer, shows the Panel5
' busy overlay with its progress indicator, and starts the worker. The worker runs the query
' through LoadTableByName and FillDataTable and hands the resulting table to OnDataSourceChanged
' on the UI thread. On completion the row count is shown, PageStateChanged is raised and the timer
' resumes, while CenterPanels keeps the overlay centred over the grid and PaintGradientBackground
' draws its background.
Imports System.ComponentModel
Imports System.Data.OleDb

Namespace App.Dashboard
Partial Friend Class DashboardControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The page index changes even when the worker is busy, but in that case no load is started for
    ''' it.
    ''' </summary>
    Private Sub NavigateNext(sender As Object, e As EventArgs)
        _currentPage = _currentPage + 1
        LoadWorker.WorkerReportsProgress = True
        LoadWorker.WorkerSupportsCancellation = True
        ' The timer is paused so it cannot fire during the load, and OnLoadCompleted2 turns it
        ' back on once the worker finishes.
        If Not LoadWorker.IsBusy Then
            IntervalTimer.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            LoadWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub NavigatePrevious(sender As Object, e As EventArgs)
        _currentPage = _currentPage - 1
        LoadWorker.WorkerReportsProgress = True
        LoadWorker.WorkerSupportsCancellation = True
        If Not LoadWorker.IsBusy Then
            IntervalTimer.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            LoadWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub ResetPageIndex(sender As Object, e As EventArgs)
        _currentPage = 1
        LoadWorker.WorkerReportsProgress = True
        LoadWorker.WorkerSupportsCancellation = True
        If Not LoadWorker.IsBusy Then
            IntervalTimer.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            LoadWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub GoToLastPage(sender As Object, e As EventArgs)
        _currentPage = _pageCount
        LoadWorker.WorkerReportsProgress = True
        LoadWorker.WorkerSupportsCancellation = True
        If Not LoadWorker.IsBusy Then
            IntervalTimer.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            LoadWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub StepBackPages(sender As Object, e As EventArgs)
        ' Clamps at page 1: from page 5 this gives 2, and from page 2 it gives 1 rather than -1.
        _currentPage = CInt(IIf(_currentPage - 3 >= 1, _currentPage - 3, 1))
        LoadWorker.WorkerReportsProgress = True
        LoadWorker.WorkerSupportsCancellation = True
        If Not LoadWorker.IsBusy Then
            IntervalTimer.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            LoadWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub StepForwardPages(sender As Object, e As EventArgs)
        ' Clamps at _pageCount: page 8 of 10 gives 10, while page 4 of 10 gives 7.
        _currentPage = CInt(IIf(_currentPage + 3 > _pageCount, _pageCount, _currentPage + 3))
        LoadWorker.WorkerReportsProgress = True
        LoadWorker.WorkerSupportsCancellation = True
        If Not LoadWorker.IsBusy Then
            IntervalTimer.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            LoadWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Hides the busy overlay and stops the indicator while leaving the timer off.
    ''' </summary>
    Private Sub RefreshPanelVisibility(sender As Object, e As EventArgs)
        IntervalTimer.Enabled = False
        ProgressIndicator1.Stop()
        Panel5.Visible = False
    End Sub

    Private Sub CenterPanels(sender As Object, e As EventArgs)
        ' Left is centred within the grid's width only, while Top also adds the grid's Top offset;
        ' a 400-wide grid and a 100-wide panel give Left 150.
        Panel5.Left = CInt((DataGridView1.Width - Panel5.Width) / 2)
        Panel5.Top = CInt((DataGridView1.Height - Panel5.Height) / 2 + DataGridView1.Top)
        Panel1.Refresh()
        Panel2.Refresh()
    End Sub

    Private Sub PaintGradientBackground(ByVal sender As Object, _
        ByVal e As PaintEventArgs)

        Dim g As Graphics = e.Graphics

        ' Create pen.
        Dim blackPen As New Pen(_accentColor, 1)

        ' One pixel is taken off each size so the 1-pixel border from DrawRectangle lands inside
        ' the panel's bounds.
        Dim r As New System.Drawing.Rectangle(0, 0, _
                                              Panel5.Width - 1, Panel5.Height - 1)

        ' The first colour argument sits at the left edge and the second at the right, blending
        ' horizontally between them.
        Dim lgBrush As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(r, TopGradientRightColor, TopGradientLeftColor, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)

        With g
            .Clear(Color.FromArgb(250, 250, 250))
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

            ' Fill rectangle.
            .FillRectangle(lgBrush, r)

            ' Draw rectangle to screen.
            .DrawRectangle(blackPen, r)
        End With

        ' The brush and pen hold GDI+ resources, so they are released once drawing ends.
        lgBrush.Dispose()
        blackPen.Dispose()
    End Sub

    Private Sub LoadReportInBackground(sender As Object, e As DoWorkEventArgs)
        ' The query text is the concatenation of _displayColumns, TableName and _context. It runs
        ' on the worker thread while the argument is built, and only the resulting table is
        ' marshalled to the UI thread through Invoke, arriving in OnDataSourceChanged as sender.
        Me.Invoke(New EventHandler(AddressOf OnDataSourceChanged), New Object() {LoadTableByName("" & DirectCast(_displayColumns, String) & "" & TableName & "" & DirectCast(_context, String)), EventArgs.Empty})
    End Sub

    Private Sub OnLoadCompleted2(sender As Object, e As RunWorkerCompletedEventArgs)
        ' Runs after the worker finishes, so the grid row count reflects the newly bound page.
        Label7.Text = "" & DataGridView1.RowCount.ToString()
        RaiseEvent PageStateChanged()
        IntervalTimer.Enabled = True
    End Sub

    Public Function LoadTableByName(ByVal oSQL As String) As DataTable

        Dim AC As OleDbConnection
        Dim ssss As String

        ' Uses the control's shared connection and passes the table name held in ssss on to
        ' FillDataTable.
        AC = DirectCast(_dbConnection, OleDbConnection)
        ssss = ""
        Return FillDataTable(oSQL, ssss, AC)

    End Function

    Public Function FillDataTable(ByVal oSQL As String, ByVal cc As String, ByVal ac As OleDbConnection) As DataTable

        Dim OAD As OleDbDataAdapter
        Dim osdf As DataSet
        Dim OTable As DataTable
        Dim zsql As String
        Dim OCmd As OleDbCommand

        OAD = New OleDbDataAdapter
        osdf = New DataSet
        OTable = New DataTable
        zsql = oSQL
        ' If the connection is closed, the adapter opens it for Fill and closes it again
        ' afterwards.
        OCmd = New OleDbCommand(zsql, ac)

        Try
            OAD.SelectCommand = OCmd
            OAD.Fill(osdf, cc)
            ' Fill names the table after cc, so the same name retrieves it from the DataSet.
            OTable = osdf.Tables(cc)
            Return OTable

        Catch ex As Exception
            ' On any exception the empty DataTable created above is returned, so callers see zero
            ' rows rather than an error.
            Return OTable
        End Try

    End Function

    Private Sub ShowItemCount(sender As Object, e As EventArgs)
        ' The count is only refreshed when AutoCountRows is set; otherwise Label7 keeps its last
        ' value.
        If AutoCountRows Then
            Label7.Text = "" & DataGridView1.RowCount.ToString()
        End If
    End Sub
End Class
End Namespace
