Imports System.ComponentModel

Namespace App.Dashboard
    Partial Friend Class DashboardControl
        Inherits System.Windows.Forms.UserControl

        Friend WithEvents ProgressIndicator1 As ProgressControls.ProgressIndicator
        Friend WithEvents Panel5 As System.Windows.Forms.Panel
        Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
        Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
        Friend WithEvents IntervalTimer As System.Windows.Forms.Timer
        Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents LeftPanel As System.Windows.Forms.Panel
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents Panel2 As System.Windows.Forms.Panel
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Button4 As System.Windows.Forms.Button
        Friend WithEvents Button5 As System.Windows.Forms.Button
        Friend WithEvents Button6 As System.Windows.Forms.Button
        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        ''' <summary>
        ''' The header bar (Label1) on top, the paging bar at the bottom (Panel1 holds the backward
        ''' buttons 4-6, Panel2 the forward buttons 1-3, Label4 the page and Label7 the count), the
        ''' grid filling the rest, and the loading overlay Panel5 over it. LoadWorker loads pages,
        ''' BackgroundWorker2 loads the whole table; IntervalTimer hides the overlay afterwards.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.HeaderPanel = New System.Windows.Forms.Panel()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.LeftPanel = New System.Windows.Forms.Panel()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.Panel2 = New System.Windows.Forms.Panel()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.Button5 = New System.Windows.Forms.Button()
            Me.Button6 = New System.Windows.Forms.Button()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.Panel5 = New System.Windows.Forms.Panel()
            Me.ProgressIndicator1 = New ProgressControls.ProgressIndicator()
            Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
            Me.IntervalTimer = New System.Windows.Forms.Timer(Me.components)
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.HeaderPanel.SuspendLayout()
            Me.LeftPanel.SuspendLayout()
            Me.Panel1.SuspendLayout()
            Me.Panel2.SuspendLayout()
            Me.Panel5.SuspendLayout()
            Me.SuspendLayout()
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Location = New System.Drawing.Point(8, 9)
            Me.Label1.Name = "Label1"
            Me.HeaderPanel.Controls.Add(Me.Label1)
            Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
            Me.HeaderPanel.Height = 30
            Me.HeaderPanel.Name = "HeaderPanel"
            Me.Button6.Size = New System.Drawing.Size(40, 23)
            Me.Button6.Location = New System.Drawing.Point(4, 8)
            Me.Button6.Text = "|<"
            Me.Button6.Enabled = False
            Me.Button4.Size = New System.Drawing.Size(40, 23)
            Me.Button4.Location = New System.Drawing.Point(48, 8)
            Me.Button4.Text = "<"
            Me.Button4.Enabled = False
            Me.Button5.Size = New System.Drawing.Size(40, 23)
            Me.Button5.Location = New System.Drawing.Point(92, 8)
            Me.Button5.Text = "<<"
            Me.Button5.Enabled = False
            Me.Panel1.Controls.Add(Me.Button6)
            Me.Panel1.Controls.Add(Me.Button4)
            Me.Panel1.Controls.Add(Me.Button5)
            Me.Panel1.BackColor = System.Drawing.Color.Transparent
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
            Me.Panel1.Width = 136
            Me.Panel1.Name = "Panel1"
            Me.Button3.Size = New System.Drawing.Size(40, 23)
            Me.Button3.Location = New System.Drawing.Point(4, 8)
            Me.Button3.Text = ">>"
            Me.Button3.Enabled = False
            Me.Button1.Size = New System.Drawing.Size(40, 23)
            Me.Button1.Location = New System.Drawing.Point(48, 8)
            Me.Button1.Text = ">"
            Me.Button1.Enabled = False
            Me.Button2.Size = New System.Drawing.Size(40, 23)
            Me.Button2.Location = New System.Drawing.Point(92, 8)
            Me.Button2.Text = ">|"
            Me.Button2.Enabled = False
            Me.Panel2.Controls.Add(Me.Button3)
            Me.Panel2.Controls.Add(Me.Button1)
            Me.Panel2.Controls.Add(Me.Button2)
            Me.Panel2.BackColor = System.Drawing.Color.Transparent
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
            Me.Panel2.Width = 136
            Me.Panel2.Name = "Panel2"
            Me.Label4.AutoSize = True
            Me.Label4.BackColor = System.Drawing.Color.Transparent
            Me.Label4.Location = New System.Drawing.Point(150, 13)
            Me.Label4.Name = "Label4"
            Me.Label7.AutoSize = True
            Me.Label7.BackColor = System.Drawing.Color.Transparent
            Me.Label7.Location = New System.Drawing.Point(260, 13)
            Me.Label7.Name = "Label7"
            Me.LeftPanel.Controls.Add(Me.Label4)
            Me.LeftPanel.Controls.Add(Me.Label7)
            Me.LeftPanel.Controls.Add(Me.Panel1)
            Me.LeftPanel.Controls.Add(Me.Panel2)
            Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.LeftPanel.Height = 40
            Me.LeftPanel.Name = "LeftPanel"
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.Name = "DataGridView1"
            Me.DataGridView1.ReadOnly = True
            Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.ProgressIndicator1.Location = New System.Drawing.Point(8, 8)
            Me.ProgressIndicator1.Size = New System.Drawing.Size(32, 32)
            Me.ProgressIndicator1.Name = "ProgressIndicator1"
            Me.Panel5.Controls.Add(Me.ProgressIndicator1)
            Me.Panel5.Size = New System.Drawing.Size(200, 48)
            Me.Panel5.Name = "Panel5"
            Me.Panel5.Visible = False
            Me.IntervalTimer.Interval = 500
            Me.Controls.Add(Me.Panel5)
            Me.Controls.Add(Me.DataGridView1)
            Me.Controls.Add(Me.LeftPanel)
            Me.Controls.Add(Me.HeaderPanel)
            Me.Name = "DashboardControl"
            Me.Size = New System.Drawing.Size(600, 400)
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.HeaderPanel.ResumeLayout(False)
            Me.HeaderPanel.PerformLayout()
            Me.Panel1.ResumeLayout(False)
            Me.Panel2.ResumeLayout(False)
            Me.LeftPanel.ResumeLayout(False)
            Me.LeftPanel.PerformLayout()
            Me.Panel5.ResumeLayout(False)
            Me.ResumeLayout(False)

            AddHandler HeaderPanel.Paint, AddressOf PaintHeaderBackground
            AddHandler LeftPanel.Paint, AddressOf PaintRowBackground
            AddHandler Panel5.Paint, AddressOf PaintGradientBackground
            AddHandler LoadWorker.DoWork, AddressOf OnDoWork
            AddHandler LoadWorker.RunWorkerCompleted, AddressOf OnLoadCompleted
            AddHandler BackgroundWorker2.DoWork, AddressOf LoadReportInBackground
            AddHandler BackgroundWorker2.RunWorkerCompleted, AddressOf OnLoadCompleted2
            AddHandler IntervalTimer.Tick, AddressOf RefreshPanelVisibility
            AddHandler Button1.Click, AddressOf NavigateNext
            AddHandler Button2.Click, AddressOf GoToLastPage
            AddHandler Button3.Click, AddressOf StepForwardPages
            AddHandler Button4.Click, AddressOf NavigatePrevious
            AddHandler Button5.Click, AddressOf StepBackPages
            AddHandler Button6.Click, AddressOf ResetPageIndex
            AddHandler Me.Resize, AddressOf CenterPanels
            AddHandler DataGridView1.RowsAdded, AddressOf OnRowsAdded
            AddHandler DataGridView1.RowsRemoved, AddressOf OnRowsRemoved
            AddHandler DataGridView1.DataSourceChanged, AddressOf ShowItemCount
            AddHandler DataGridView1.MouseDown, AddressOf RaiseMouseDown
            AddHandler DataGridView1.MouseUp, AddressOf RaiseMouseUp
            AddHandler DataGridView1.MouseMove, AddressOf RaiseMouseMove
        End Sub

        Friend Event PageStateChanged As ActionHandler

        Private _accentColor As Color = Color.FromArgb(200, 96, 155, 173)
        Private _bottomLineColor As Color = Color.FromArgb(200, 96, 155, 173)
        Private _pressedColor As Color = Color.FromArgb(191, 197, 202)
        Private _activeColor As Color = Color.FromArgb(245, 251, 251)
        Private _bottomGradientLeftColor As Color = Color.FromArgb(191, 197, 202)
        Private _bottomGradientRightColor As Color = Color.FromArgb(245, 251, 251)
        Private _isLoading As Boolean = True
        Private _isDirty As Boolean = True
        Private _rowIndex As Integer = 30
        Private _bottomGradientHeight As Integer = 40
        Private _headerText As Object = ""
        Private _dataSource As Object = New Font("", 9.0F)
        Private _fontColor As Color = Color.FromArgb(0, 0, 0)
        Private _elapsedTicks As Long = 60000L
        Private _isPaused As Boolean = True
        Private _cachedValue As Object = ""
        Private _totalCount As Integer = 0
        Private _currentPage As Integer = 1
        Private _pageCount As Integer = 0
        Private _maxRetries As Integer = CInt(PageCount)
        Private _autoCountRows As Boolean = False
        Private _lastError As Object = ""
        Private _displayColumns As Object = ""
        Private _context As Object = ""
        Private _emptyText As Object = ""
        Private _pagingModeValue As PagingMode = PagingMode.Normal
        Private _autoNumber As Boolean = False

        Public Sub New()

            ' 此调用是 Windows 窗体设计器所必需的。
            InitializeComponent()

        End Sub

        <Description("表格名称."), Category("BSProperty")>
        Public Property TableName() As String
            Get
                Return DirectCast(_cachedValue, String)
            End Get
            Set(ByVal value As String)
                _cachedValue = value
            End Set
        End Property

        <Category("BSProperty"), Description("是否开启分页.")>
        Public Property PagingEnabled() As Boolean
            Get
                Return _isPaused
            End Get
            Set(ByVal value As Boolean)
                _isPaused = value
            End Set
        End Property

        <Category("BSProperty"), Description("底部线条颜色.")>
        Public Property BottomLineColor() As Color
            Get
                Return _bottomLineColor
            End Get
            Set(ByVal value As Color)
                _bottomLineColor = value
            End Set
        End Property

        <Description("顶部线条颜色."), Category("BSProperty")>
        Public Property TopLineColor() As Color
            Get
                Return _accentColor
            End Get
            Set(ByVal value As Color)
                _accentColor = value
            End Set
        End Property

        <Description("分页数."), Category("BSProperty")>
        Public Property PageCount() As Long
            Get
                Return _elapsedTicks
            End Get
            Set(ByVal value As Long)
                _elapsedTicks = value
            End Set
        End Property

        <Category("BSProperty"), Description("显示字体颜色.")>
        Public Property FontColor() As Color
            Get
                Return _fontColor
            End Get
            Set(ByVal value As Color)
                _fontColor = value
                Label1.ForeColor = _fontColor
            End Set
        End Property

        <Category("BSProperty"), Description("显示字体.")>
        Public Property DisplayFont() As Font
            Get
                Return DirectCast(_dataSource, Font)
            End Get
            Set(ByVal value As Font)
                _dataSource = value
                Label1.Font = _dataSource
            End Set
        End Property

        <Description("顶部显示的文字."), Category("BSProperty")>
        Public Property HeaderText() As String
            Get
                Return DirectCast(_headerText, String)
            End Get
            Set(ByVal value As String)
                Dim changed As Boolean
                changed = String.CompareOrdinal(CStr(_headerText), value) <> 0
                If Not changed Then Return
                _headerText = value
                Label1.Text = CStr(_headerText)
            End Set
        End Property

        <Description("底部渐变条的高度."), Category("BSProperty")>
        Public Property BottomGradientHeight() As Integer
            Get
                Return _bottomGradientHeight
            End Get
            Set(ByVal value As Integer)
                Dim changed As Boolean
                changed = _bottomGradientHeight <> value
                If Not changed Then Return
                _bottomGradientHeight = value
                LeftPanel.Height = _bottomGradientHeight
            End Set
        End Property

        <Category("BSProperty"), Description("顶部渐变条的高度.")>
        Public Property TopGradientHeight() As Integer
            Get
                Return _rowIndex
            End Get
            Set(ByVal value As Integer)
                Dim changed As Boolean
                changed = _rowIndex <> value
                If Not changed Then Return
                _rowIndex = value
                HeaderPanel.Height = _rowIndex
            End Set
        End Property

        <Description("顶部渐变条左边颜色."), Category("BSProperty")>
        Public Property TopGradientLeftColor() As Color
            Get
                Return _pressedColor
            End Get
            Set(ByVal value As Color)
                Dim changed As Boolean
                changed = _pressedColor <> value
                If Not changed Then Return
                _pressedColor = value
                Me.Refresh()
            End Set
        End Property

        <Category("BSProperty"), Description("顶部渐变条右边颜色.")>
        Public Property TopGradientRightColor() As Color
            Get
                Return _activeColor
            End Get
            Set(ByVal value As Color)
                Dim changed As Boolean
                changed = _activeColor <> value
                If Not changed Then Return
                _activeColor = value
                Me.Refresh()
            End Set
        End Property

        <Description("底部渐变条左边颜色."), Category("BSProperty")>
        Public Property BottomGradientLeftColor() As Color
            Get
                Return _bottomGradientLeftColor
            End Get
            Set(ByVal value As Color)
                Dim changed As Boolean
                changed = _bottomGradientLeftColor <> value
                If Not changed Then Return
                _bottomGradientLeftColor = value
                Me.Refresh()
            End Set
        End Property

        <Category("BSProperty"), Description("底部渐变条右边颜色.")>
        Public Property BottomGradientRightColor() As Color
            Get
                Return _bottomGradientRightColor
            End Get
            Set(ByVal value As Color)
                Dim changed As Boolean
                changed = _bottomGradientRightColor <> value
                If Not changed Then Return
                _bottomGradientRightColor = value
                Me.Refresh()
            End Set
        End Property

        <Category("BSProperty"), Description("是否显示顶部渐变条.")>
        Public Property ShowTopGradient() As Boolean
            Get
                Return _isLoading
            End Get
            Set(ByVal value As Boolean)
                Dim changed As Boolean
                changed = _isLoading <> value
                If Not changed Then Return
                _isLoading = value
                HeaderPanel.Visible = _isLoading
            End Set
        End Property

        <Category("BSProperty"), Description("是否显示底部渐变条.")>
        Public Property ShowBottomGradient() As Boolean
            Get
                Return _isDirty
            End Get
            Set(ByVal value As Boolean)
                Dim changed As Boolean
                changed = _isDirty <> value
                If Not changed Then Return
                _isDirty = value
                LeftPanel.Visible = _isDirty
            End Set
        End Property

        <Description("是否自动合计条数."), Category("BSProperty")>
        Public Property AutoCountRows() As Boolean
            Get
                Return _autoCountRows
            End Get
            Set(ByVal value As Boolean)
                Dim changed As Boolean
                changed = _autoCountRows <> value
                If Not changed Then Return
                _autoCountRows = value
            End Set
        End Property

    End Class
End Namespace
