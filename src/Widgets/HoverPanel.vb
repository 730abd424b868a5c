' Draws a clickable image panel whose background switches between base, hover, pressed and
' mouse-down images as the pointer enters, leaves, presses and releases over the panel or its
' inner Label1. The IsActive flag chooses between the pressed image and the base/hover pair. Every
' property setter calls Refresh, so the Paint handler copies the label text and recolours Label1.
' Mouse down stores a screen origin, and mouse up uses it to test whether the release happened
' within the bounds. A click on either the panel or the label raises Pressed.
Namespace Widgets
Partial Class HoverPanel

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "事件"
    '按下事件
    Friend Event Pressed As EventHandler
#End Region

#Region "属性"
    '常态图片
    Private _BaseImage As System.Drawing.Image
    Property BaseImage() As System.Drawing.Image
        Get
            Return _BaseImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            _BaseImage = value
            Me.Refresh()
            ' BaseImage is shown only while IsActive is False.
            If Not _IsActive Then
                Me.BackgroundImage = _BaseImage
            End If
        End Set
    End Property
    '选中状态
    Private _IsActive As Boolean
    Property IsActive() As Boolean
        Get
            Return _IsActive
        End Get
        Set(ByVal value As Boolean)
            _IsActive = value
            ' Switching the flag swaps the background at once, and the Refresh after it lets Paint
            ' turn the label white while the panel is active.
            If Not _IsActive Then
                BackgroundImage = _BaseImage
            Else
                BackgroundImage = _PressedImage
            End If
            Me.Refresh()
        End Set
    End Property
    '悬停图片
    Private _HoverImage As System.Drawing.Image
    Property HoverImage() As System.Drawing.Image
        Get
            Return _HoverImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            ' The new image is only stored here; it appears on the next mouse enter or inside
            ' release, because this setter does not reassign BackgroundImage.
            _HoverImage = value
            Me.Refresh()
        End Set
    End Property
    '选中图片
    Private _PressedImage As System.Drawing.Image
    Property PressedImage() As System.Drawing.Image
        Get
            Return _PressedImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            ' It appears on screen only when IsActive is next set to True or a mouse handler runs
            ' while the panel is active.
            _PressedImage = value
            Me.Refresh()
        End Set
    End Property
    '按下图片
    Private _DisabledImage As System.Drawing.Image
    Property DisabledImage() As System.Drawing.Image
        Get
            Return _DisabledImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            ' It is shown from mouse down until the pointer leaves or is released inside.
            _DisabledImage = value
            Me.Refresh()
        End Set
    End Property
    '文字
    Private _LabelText As String = ""
    Property LabelText() As String
        Get
            Return _LabelText
        End Get
        Set(ByVal value As String)
            ' Label1 gets this text only through the Paint handler that Refresh triggers.
            _LabelText = value
            Me.Refresh()
        End Set
    End Property
    '文字色彩
    Private _TextColor As Drawing.Color = Color.White
    Property TextColor() As Drawing.Color
        Get
            Return _TextColor
        End Get
        Set(ByVal value As Drawing.Color)
            _TextColor = value
            Refresh()
        End Set
    End Property
    '透明度
    Private _Alpha As Integer = 255
    Property Alpha() As Integer
        Get
            Return _Alpha
        End Get
        Set(ByVal value As Integer)
            _Alpha = value

            Me.Refresh()

        End Set
    End Property

#End Region

    '鼠标进入标志
    Dim mouseInside As Boolean = False
    '鼠标按下时所记录的控件屏幕坐标
    Dim mouseMLoc As Point

#Region "逻辑功能"
    Private Sub moveLable(sender As System.Object, e As System.EventArgs)
        ' Turns on user painting with double buffering, drawing only in WM_PAINT.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
    End Sub
    '按下
    Private Sub mouseDownFromBtn(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, Label1.MouseDown
        BackgroundImage = DisabledImage
        '记录控件在屏幕上的坐标
        mouseMLoc.X = System.Windows.Forms.Cursor.Position.X - e.X
        mouseMLoc.Y = System.Windows.Forms.Cursor.Position.Y - e.Y
    End Sub
    '进入
    Private Sub EnterBtn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, Label1.MouseEnter
        mouseInside = True
        ' While the panel is active, the hover image is never used and entering keeps the pressed
        ' image.
        If _IsActive Then
            BackgroundImage = PressedImage
        Else
            BackgroundImage = HoverImage
        End If
    End Sub
    '离开
    Private Sub ExitBtn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, Label1.MouseLeave
        mouseInside = False
        If _IsActive Then
            BackgroundImage = PressedImage
            ' The colour is set directly here because no repaint is requested, and it matches what
            ' Paint would choose.
            Label1.ForeColor = Color.White
        Else
            BackgroundImage = BaseImage
            Label1.ForeColor = _TextColor
        End If
    End Sub
    '弹起
    Private Sub LeaveBtn(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, Label1.MouseUp
        ' If the release is outside the bounds, nothing is restored here, so the mouse-down image
        ' stays.
        If IsCursorInside() Then
            If _IsActive Then
                BackgroundImage = PressedImage
                Label1.ForeColor = Color.White
            Else
                BackgroundImage = HoverImage
                Label1.ForeColor = _TextColor
            End If
        End If
    End Sub
    '光标是否仍在控件范围内
    Private Function IsCursorInside() As Boolean
        Dim pos As Point = System.Windows.Forms.Cursor.Position
        ' The bounds are inclusive. With origin (280,140) and Width 80, cursor X 360 gives an
        ' offset of 80 and still counts as inside, while 361 does not. Y is checked against Height
        ' the same way.
        If pos.X - mouseMLoc.X >= 0 And pos.X - mouseMLoc.X <= Width Then
            If pos.Y - mouseMLoc.Y >= 0 And pos.Y - mouseMLoc.Y <= Height Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
#End Region

#Region "重写事件"
    '窗体重绘事件
    Private Sub PaintBtn(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' An active or hovered panel gets white text, and any other panel gets the configured
        ' TextColor.
        If _IsActive Or mouseInside Then
            Label1.ForeColor = Color.White
        Else
            Label1.ForeColor = _TextColor
        End If
        Label1.Text = _LabelText
    End Sub
    Private Sub ClickLabel(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        ' The sender is passed through unchanged, so handlers may receive Label1 rather than the
        ' panel itself.
        RaiseEvent Pressed(sender, e)
    End Sub
    Private Sub ClickMe(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
        RaiseEvent Pressed(sender, e)
    End Sub
#End Region
End Class
End Namespace
