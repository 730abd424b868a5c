Imports System.ComponentModel

Namespace App.Dashboard
    Partial Friend Class DashboardControl
        Inherits System.Windows.Forms.UserControl

        Friend WithEvents ProgressIndicator1 As ProgressControls.ProgressIndicator
        Friend WithEvents Panel5 As System.Windows.Forms.Panel
        Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker

        Friend Event PageStateChanged As ActionHandler

        Private _accentColor As Color = MakeColorFromArgb(200, 96, 155, 173)
        Private _bottomLineColor As Color = MakeColorFromArgb(200, 96, 155, 173)
        Private _pressedColor As Color = MakeColorFromRgb(191, 197, 202)
        Private _activeColor As Color = MakeColorFromRgb(245, 251, 251)
        Private _bottomGradientLeftColor As Color = MakeColorFromRgb(191, 197, 202)
        Private _bottomGradientRightColor As Color = MakeColorFromRgb(245, 251, 251)
        Private _isLoading As Boolean = True
        Private _isDirty As Boolean = True
        Private _rowIndex As Integer = 30
        Private _bottomGradientHeight As Integer = 40
        Private _headerText As Object = ""
        Private _dataSource As Object = New Font("", 9.0F)
        Private _fontColor As Color = MakeColorFromRgb(0, 0, 0)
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
                SetControlForeColor(GetLabel1(Me), _fontColor)
            End Set
        End Property

        <Category("BSProperty"), Description("显示字体.")>
        Public Property DisplayFont() As Font
            Get
                Return DirectCast(_dataSource, Font)
            End Get
            Set(ByVal value As Font)
                _dataSource = value
                SetControlFont(GetLabel1(Me), _dataSource)
            End Set
        End Property

        <Description("顶部显示的文字."), Category("BSProperty")>
        Public Property HeaderText() As String
            Get
                Return DirectCast(_headerText, String)
            End Get
            Set(ByVal value As String)
                Dim changed As Boolean
                changed = CompareStrings(_headerText, value, False) <> 0
                If Not changed Then Return
                _headerText = value
                SetLabelText(GetLabel1(Me), _headerText)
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
                SetControlHeight(GetLeftPanel(Me), _bottomGradientHeight)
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
                SetControlHeight(GetHeaderPanel(Me), _rowIndex)
            End Set
        End Property

        <Description("顶部渐变条左边颜色."), Category("BSProperty")>
        Public Property TopGradientLeftColor() As Color
            Get
                Return _pressedColor
            End Get
            Set(ByVal value As Color)
                Dim changed As Boolean
                changed = ColorsDiffer(_pressedColor, value)
                If Not changed Then Return
                _pressedColor = value
                RefreshControl(Me)
            End Set
        End Property

        <Category("BSProperty"), Description("顶部渐变条右边颜色.")>
        Public Property TopGradientRightColor() As Color
            Get
                Return _activeColor
            End Get
            Set(ByVal value As Color)
                Dim changed As Boolean
                changed = ColorsDiffer(_activeColor, value)
                If Not changed Then Return
                _activeColor = value
                RefreshControl(Me)
            End Set
        End Property

        <Description("底部渐变条左边颜色."), Category("BSProperty")>
        Public Property BottomGradientLeftColor() As Color
            Get
                Return _bottomGradientLeftColor
            End Get
            Set(ByVal value As Color)
                Dim changed As Boolean
                changed = ColorsDiffer(_bottomGradientLeftColor, value)
                If Not changed Then Return
                _bottomGradientLeftColor = value
                RefreshControl(Me)
            End Set
        End Property

        <Category("BSProperty"), Description("底部渐变条右边颜色.")>
        Public Property BottomGradientRightColor() As Color
            Get
                Return _bottomGradientRightColor
            End Get
            Set(ByVal value As Color)
                Dim changed As Boolean
                changed = ColorsDiffer(_bottomGradientRightColor, value)
                If Not changed Then Return
                _bottomGradientRightColor = value
                RefreshControl(Me)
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
                SetControlVisible(GetHeaderPanel(Me), _isLoading)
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
                SetControlVisible(GetLeftPanel(Me), _isDirty)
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
