' Shows a busy box with a progress indicator and a subtitle, drawn over its own gradient
' background. Setting Active to True shows the box and starts the indicator at once. Setting it to
' False only arms UpdateTimer, so the box hides 500 ms later unless it is reactivated first.
' VisibleChanged keeps the indicator running only while the box is visible. PositionControls
' centres the box within whatever object was last passed to SetTag.
Imports System.Drawing.Drawing2D
Namespace ProgressWidgets
''' <summary>
''' 消息组件
''' </summary>
Friend Class ProgressView

    Private _subtitle As String
    Private _spinTicks As Long
    Private _tag As Object

    ''' <summary>
    ''' 文字
    ''' </summary>
    Public Overridable Property Caption As String = "提示"

    ''' <summary>
    ''' 副标题
    ''' </summary>
    Public Overridable Property Subtitle As String
        Get
            Return _subtitle
        End Get
        Set(value As String)
            _subtitle = value
            ' Label2 is updated on every set, so the new subtitle shows without any other call.
            Label2.Text = _subtitle
        End Set
    End Property

    Public Overridable Property SpinTicks As Long
        Get
            Return _spinTicks
        End Get
        Set(value As Long)
            _spinTicks = value
            ' Only a value of exactly 1 disables UpdateTimer, which cancels any pending delayed
            ' hide; other values are just stored.
            Dim Isnull As Boolean = _spinTicks = 1
            If Isnull Then
                UpdateTimer.Enabled = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' 设置进度显示
    ''' </summary>
    Public Overridable Property ShowPercentage As Boolean
        Get
            Return ProgressIndicator1.ShowPercentage
        End Get
        Set(value As Boolean)
            ProgressIndicator1.ShowPercentage = value
        End Set
    End Property

    ''' <summary>
    ''' 进度
    ''' </summary>
    Public Overridable Property Percentage As Single
        Get
            Return ProgressIndicator1.Percentage
        End Get
        Set(value As Single)
            ProgressIndicator1.Percentage = Convert.ToSingle(value)
        End Set
    End Property

    Public Sub SetTag(ByVal value As Object)
        _tag = value
    End Sub

    ''' <summary>
    ''' 是否激活
    ''' </summary>
    Public Overridable WriteOnly Property Active As Boolean
        Set(value As Boolean)
            Dim Isvisible As Boolean = value
            If Isvisible Then
                ProgressIndicator1.Start()
                Me.Visible = True
                ' Disabling the timer here cancels a hide armed by an Active = False set within
                ' the last 500 ms.
                UpdateTimer.Enabled = False
            Else
                UpdateTimer.Interval = 500
                UpdateTimer.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' 定时器
    ''' </summary>
    Private Sub UpdateTimer_Tick(sender As Object, e As EventArgs) Handles UpdateTimer.Tick
        ' The timer is disabled first so the hide runs once per arming rather than every 500 ms.
        UpdateTimer.Enabled = False
        ProgressIndicator1.Stop()
        Me.Visible = False
    End Sub

    Public Sub PositionControls()
        Try
            ' Width and Height are read late-bound from the tag; for example, a tag width of 801
            ' and a box width of 200 give 300.5, which CInt rounds to the even value 300.
            Me.Left = CInt((_tag.Width - Me.Width) / 2)
            Me.Top = CInt((_tag.Height - Me.Height) / 2)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ProgressView_Load(sender As Object, e As EventArgs) Handles Me.Load
        ProgressIndicator1.CircleColor = Color.FromArgb(255, 179, 47)
    End Sub

    Sub New()
        InitializeComponent()
        ' The indicator stays stopped until the box is shown.
        ProgressIndicator1.Stop()
    End Sub

    Private Sub ProgressView_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then ProgressIndicator1.Start() Else ProgressIndicator1.Stop()
    End Sub

    Private Sub ProgressView_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim g As Graphics
        g = e.Graphics
        Dim Pen As New Pen(Color.FromArgb(96, 155, 173), 1)
        ' Width-1 and Height-1 keep the one-pixel border inside the client area.
        Dim rct As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Dim MyBrush As New LinearGradientBrush(rct, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), LinearGradientMode.BackwardDiagonal)
        g.Clear(Color.FromArgb(250, 250, 250))
        g.CompositingMode = CompositingMode.SourceOver
        g.CompositingQuality = CompositingQuality.HighQuality
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = PixelOffsetMode.HighSpeed
        g.SmoothingMode = SmoothingMode.HighQuality
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.FillRectangle(MyBrush, rct)
        g.DrawRectangle(Pen, rct)
        ' The pen and brush are created on every paint, so they are disposed here each time.
        MyBrush.Dispose()
        Pen.Dispose()
    End Sub
End Class
End Namespace
