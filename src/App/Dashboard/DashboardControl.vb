' Paints gradient backgrounds for two panels and loads a data grid one page at a time on a
' background worker. OnDoWork runs off the UI thread and calls QueryPage, which forwards to
' LoadPageData and then FetchPage; the page and total counts come back ByRef into _pageCount and
' _totalCount, and the table reaches the grid through Invoke. OnLoadCompleted then reads those
' fields to set two labels, switch six buttons by page position, raise PageStateChanged and
' re-enable IntervalTimer. The string properties only store query parts that OnDoWork reads on
' each load.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace App.Dashboard
Partial Class DashboardControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Uses the full panel height, so the rectangle's bottom edge falls at y = Height, outside the
    ''' panel. For a 40-pixel-high panel the bottom line lands on row 40 and is not drawn; only the
    ''' top, left and right borders show.
    ''' </summary>
    Private Sub PaintHeaderBackground(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        Dim paintGraphics As Graphics
        Dim borderPen As Pen
        Dim bounds As Rectangle
        Dim gradientBrush As LinearGradientBrush
        Dim g As Graphics
        paintGraphics = e.Graphics
        borderPen = New Pen(_accentColor, 1)
        ' Width is reduced by one because DrawRectangle covers Width + 1 pixels, which keeps the
        ' right border line inside the panel.
        bounds = New Rectangle(0, 0, HeaderPanel.Width - 1, HeaderPanel.Height)
        gradientBrush = New LinearGradientBrush(bounds, TopGradientLeftColor, TopGradientRightColor, LinearGradientMode.Horizontal)
        g = paintGraphics
        ' The near-white clear runs first so any pixel outside the gradient rectangle still gets a
        ' defined colour before the fill.
        g.Clear(Color.FromArgb(250, 250, 250))
        g.CompositingMode = CompositingMode.SourceOver
        g.CompositingQuality = CompositingQuality.HighQuality
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = PixelOffsetMode.HighSpeed
        g.SmoothingMode = SmoothingMode.HighQuality
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.FillRectangle(gradientBrush, bounds)
        g.DrawRectangle(borderPen, bounds)

        g = Nothing
        ' The brush and pen are created on every paint, so they are disposed here to avoid leaking
        ' a GDI+ object on each repaint.
        gradientBrush.Dispose()
        borderPen.Dispose()
    End Sub

    ''' <summary>
    ''' Starts at y = -1 so the top border is drawn above the panel and stays hidden. For a 30-pixel
    ''' panel the rectangle spans -1 to 29, so the bottom line lands on row 29, the last visible
    ''' row, leaving left, right and bottom borders.
    ''' </summary>
    Private Sub PaintRowBackground(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        Dim paintGraphics As Graphics
        Dim borderPen As Pen
        Dim bounds As Rectangle
        Dim gradientBrush As LinearGradientBrush
        Dim g As Graphics
        paintGraphics = e.Graphics
        borderPen = New Pen(_bottomLineColor, 1)
        bounds = New Rectangle(0, -1, LeftPanel.Width - 1, LeftPanel.Height)
        gradientBrush = New LinearGradientBrush(bounds, BottomGradientLeftColor, BottomGradientRightColor, LinearGradientMode.Horizontal)
        g = paintGraphics
        g.Clear(Color.FromArgb(250, 250, 250))
        g.CompositingMode = CompositingMode.SourceOver
        g.CompositingQuality = CompositingQuality.HighQuality
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = PixelOffsetMode.HighSpeed
        g.SmoothingMode = SmoothingMode.HighQuality
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.FillRectangle(gradientBrush, bounds)
        g.DrawRectangle(borderPen, bounds)

        g = Nothing
        gradientBrush.Dispose()
        borderPen.Dispose()
    End Sub

    ''' <summary>
    ''' The setter only stores the flag. Existing row headers are not renumbered until the next
    ''' RowsAdded or RowsRemoved event.
    ''' </summary>
    <DefaultValue(False), Description("表格数据是否自动编号."), Category("BSProperty")>
    Public Property AutoNumber As Boolean
        Get
            Return _autoNumber
        End Get
        Set(value As Boolean)
            Select Case _autoNumber <> value
                Case True
                    _autoNumber = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' A value of 0 selects the first suffix branch in LoadPageData; any other value selects the
    ''' second.
    ''' </summary>
    <Category("BSProperty"), DefaultValue(0), Description("排序类型.")>
    Public Property SortOrder As PagingMode
        Get
            Return _pagingModeValue
        End Get
        Set(value As PagingMode)
            Select Case _pagingModeValue <> value
                Case True
                    _pagingModeValue = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Backed by _emptyText, which OnDoWork passes as the key column argument to QueryPage.
    ''' </summary>
    <Category("BSProperty"), Description("指定主键.")>
    Public Property PrimaryKey As String
        Get
            Return CStr(_emptyText)
        End Get
        Set(value As String)
            Select Case CStr(_emptyText) <> value
                Case True
                    _emptyText = value

            End Select
        End Set
    End Property

    <Category("BSProperty"), Description("查询条件.")>
    Public Property QueryCondition As String
        Get
            Return CStr(_context)
        End Get
        Set(value As String)
            Select Case CStr(_context) <> value
                Case True
                    _context = value

            End Select
        End Set
    End Property

    <Category("BSProperty"), Description("显示列.")>
    Public Property DisplayColumns As String
        Get
            Return CStr(_displayColumns)
        End Get
        Set(value As String)
            Select Case CStr(_displayColumns) <> value
                Case True
                    _displayColumns = value

            End Select
        End Set
    End Property

    ''' <summary>
    ''' Backed by _lastError, which OnDoWork passes as the source query argument to QueryPage.
    ''' </summary>
    <Category("BSProperty"), Description("select语句.")>
    Public Property SelectStatement As String
        Get
            Return CStr(_lastError)
        End Get
        Set(value As String)
            Select Case CStr(_lastError) <> value
                Case True
                    _lastError = value

            End Select
        End Set
    End Property

    ''' <summary>
    ''' Runs on the BackgroundWorker thread. QueryPage writes the page count and total count
    ''' straight into _pageCount and _totalCount through its ByRef parameters, and OnLoadCompleted
    ''' later reads them.
    ''' </summary>
    Private Sub OnDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' PageCount is converted and stored in _maxRetries, which is then passed in the pageSize
        ' position of QueryPage.
        _maxRetries = CInt(PageCount)
        Dim dt As DataTable = QueryPage(CStr(_lastError), CStr(_displayColumns), CStr(_emptyText), _pagingModeValue, _currentPage, _maxRetries, _pageCount, _totalCount, CStr(_context))
        ' The grid must be bound on the UI thread, so the table goes through Invoke as the first
        ' argument of OnDataSourceChanged. Invoke blocks this worker until the binding is done.
        Me.Invoke(New EventHandler(AddressOf OnDataSourceChanged), New Object() {dt, EventArgs.Empty})
    End Sub

    Private Sub OnLoadCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Any exception here is traced. Labels and buttons may then be left half updated and
        ' PageState is skipped, but the timer is still re-enabled.
        Try
            Dim currentPageText As String = _currentPage.ToString
            Dim pageCountText As String = _pageCount.ToString
            Label4.Text = Resources2.ResourceStrings.GetString(45352) & currentPageText & Resources2.ResourceStrings.GetString(45370) & pageCountText
            Label7.Text = Resources2.ResourceStrings.GetString(45382) & _totalCount.ToString

            ' Zero rows or a single page disables all six buttons. This branch also wins when the
            ' current page is 1, so the first-page branch below is only reached when there are at
            ' least two pages.
            Select Case _totalCount = 0 OrElse _pageCount = 1
                Case True
                    Button1.Enabled = False
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = False
                    Button6.Enabled = False
                Case False
                    ' On the first page, buttons 1 to 3 are enabled and 4 to 6 are disabled.
                    Dim isFirstPage As Boolean = _currentPage = 1
                    Select Case isFirstPage
                        Case True
                            Button1.Enabled = True
                            Button2.Enabled = True
                            Button3.Enabled = True
                            Button4.Enabled = False
                            Button5.Enabled = False
                            Button6.Enabled = False
                        Case False
                            ' On the last page the pattern flips. With _pageCount = 5 and
                            ' _currentPage = 5, buttons 1 to 3 are disabled and 4 to 6 enabled;
                            ' any middle page, such as 3 of 5, enables all six.
                            Dim isLastPage As Boolean = _currentPage = _pageCount
                            Select Case isLastPage
                                Case True
                                    Button1.Enabled = False
                                    Button2.Enabled = False
                                    Button3.Enabled = False
                                    Button4.Enabled = True
                                    Button5.Enabled = True
                                    Button6.Enabled = True
                                Case False
                                    Button1.Enabled = True
                                    Button2.Enabled = True
                                    Button3.Enabled = True
                                    Button4.Enabled = True
                                    Button5.Enabled = True
                                    Button6.Enabled = True
                            End Select
                    End Select
            End Select

            RaiseEvent PageStateChanged()
            ' The timer is re-enabled here, or in the Catch block when the update above fails.
            IntervalTimer.Enabled = True
        Catch ex As Exception
            System.Diagnostics.Trace.TraceError(ex.ToString())
            IntervalTimer.Enabled = True
        End Try
    End Sub

    Private Sub OnDataSourceChanged(dt As DataTable, e As EventArgs)
        DataGridView1.DataSource = dt
    End Sub

    ''' <summary>
    ''' Renumbers every row, not only the added ones, so the header values always run 1, 2, 3 and so
    ''' on from the top. The cost is linear in the row count for each event.
    ''' </summary>
    Private Sub OnRowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        Dim autoNumberEnabled As Boolean = _autoNumber

        Select Case autoNumberEnabled
            Case True
                Dim newColumn As New DataGridViewTextBoxColumn
                Dim lastIndex As Integer = DataGridView1.Rows.Count - 1
                Dim rowIndex As Integer = 0
                Do Until rowIndex > lastIndex
                    Dim rowNumber As Integer = rowIndex + 1
                    DataGridView1.Rows(rowIndex).HeaderCell.Value = rowNumber.ToString
                    rowIndex = rowIndex + 1
                Loop
        End Select
    End Sub

    ''' <summary>
    ''' Renumbers after a removal so no gaps remain. Removing row index 1 from four rows leaves
    ''' three rows labelled "1", "2" and "3".
    ''' </summary>
    Private Sub OnRowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
        Dim autoNumberEnabled As Boolean = _autoNumber

        Select Case autoNumberEnabled
            Case True
                Dim newColumn As New DataGridViewTextBoxColumn
                Dim lastIndex As Integer = DataGridView1.Rows.Count - 1
                Dim rowIndex As Integer = 0
                Do Until rowIndex > lastIndex
                    Dim rowNumber As Integer = rowIndex + 1
                    DataGridView1.Rows(rowIndex).HeaderCell.Value = rowNumber.ToString
                    rowIndex = rowIndex + 1
                Loop
        End Select
    End Sub

    ''' <summary>
    ''' Forwards all arguments unchanged. totalPages and totalCount stay ByRef all the way down, so
    ''' the caller's variables receive FetchPage's counts.
    ''' </summary>
    Public Function QueryPage(sourceQuery As String, columnList As String, keyColumn As String, sortMode As PagingMode, currentPage As Integer, pageSize As Integer, ByRef totalPages As Integer, ByRef totalCount As Integer, condition As String) As DataTable
        Return LoadPageData(sourceQuery, columnList, keyColumn, sortMode, currentPage, pageSize, totalPages, totalCount, condition)
    End Function

    Public Function LoadPageData(sourceQuery As String, columnList As String, keyColumn As String, sortMode As PagingMode, currentPage As Integer, pageSize As Integer, ByRef totalPages As Integer, ByRef totalCount As Integer, condition As String) As DataTable
        Try
            ' The caller's query is wrapped between two fixed resource strings to form the source
            ' passed to FetchPage.
            Dim source As String = Resources2.ResourceStrings.GetString(7790) & sourceQuery & Resources2.ResourceStrings.GetString(45398)
            Dim dt As DataTable
            Dim columns As String = columnList

            ' Only a sortMode of exactly 0 takes the first branch. Both branches prefix the key
            ' column with the same resource string and differ only in the suffix after it.
            Dim isFirstMode As Boolean = sortMode = 0
            Select Case isFirstMode
                Case True
                    dt = FetchPage(currentPage, pageSize, keyColumn, columns, source, condition, Resources2.ResourceStrings.GetString(7790) & keyColumn & Resources2.ResourceStrings.GetString(45406), totalPages, totalCount)
                Case False
                    dt = FetchPage(currentPage, pageSize, keyColumn, columns, source, condition, Resources2.ResourceStrings.GetString(7790) & keyColumn & Resources2.ResourceStrings.GetString(45420), totalPages, totalCount)
            End Select
            Return dt
        Catch ex As Exception
            Return New DataTable
        End Try

    End Function

End Class
End Namespace
