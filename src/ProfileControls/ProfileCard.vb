' A custom card control in this partial class shows a background image picked from five image
' properties according to its state, plus a caption label (Label1) and an icon panel (Panel2).
' Mouse events from the card, Label1 and Panel2 share handlers, so the three parts act as one
' surface when swapping the background. MouseDown records the card's screen origin in moveP, and
' isInRect reads it on MouseUp to decide whether the release happened over the card. Clicks on any
' part raise SelectionChanged. Caption and colour reach Label1 only through the Paint handler,
' which each setter triggers via Refresh.
Namespace ProfileControls
Partial Class ProfileCard

    Private _NormalImage As Image
    Private _HoverImage As Image
    Private _DisabledImage As Image
    Private _PanelImage As Image
    Private _ClickImage As Image
    Private _Selected As Boolean
    Private _Caption As String
    Private _LabelColor As Color
    Private _Opacity As Integer

    ''' <summary>
    ''' Screen coordinates of the card's top-left corner, set on each MouseDown and read only by
    ''' isInRect.
    ''' </summary>
    Private moveP As Point

    Public Property NormalImage() As Image
        Get
            Return _NormalImage
        End Get
        Set(ByVal value As Image)
            _NormalImage = value
            Me.Refresh()
            ' NormalImage is shown only while Selected is False.
            If Not _Selected Then
                Me.BackgroundImage = _NormalImage
            End If
        End Set
    End Property

    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal value As Boolean)
            _Selected = value
            If Not _Selected Then
                Me.BackgroundImage = _NormalImage
            Else
                Me.BackgroundImage = _ClickImage
            End If
            Me.Refresh()
        End Set
    End Property

    Public Property HoverImage() As Image
        Get
            Return _HoverImage
        End Get
        Set(ByVal value As Image)
            ' Only stored here; the new image appears at the next MouseEnter or MouseUp.
            ' ClickImage and DisabledImage likewise wait for a mouse event or a Selected change.
            _HoverImage = value
            Me.Refresh()
        End Set
    End Property

    Public Property ClickImage() As Image
        Get
            Return _ClickImage
        End Get
        Set(ByVal value As Image)
            _ClickImage = value
            Me.Refresh()
        End Set
    End Property

    Public Property DisabledImage() As Image
        Get
            Return _DisabledImage
        End Get
        Set(ByVal value As Image)
            _DisabledImage = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 设置或获取按钮图标
    ''' </summary>
    Public Property PanelImage() As Image
        Get
            Return _PanelImage
        End Get
        Set(ByVal value As Image)
            _PanelImage = value
            Me.Refresh()
            ' The only image property that is pushed straight to a control in its setter.
            Panel2.BackgroundImage = _PanelImage
        End Set
    End Property

    ''' <summary>
    ''' 设置或获取按钮文字
    ''' </summary>
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 设置或获取按钮的文字颜色
    ''' </summary>
    Public Property LabelColor() As Color
        Get
            Return _LabelColor
        End Get
        Set(ByVal vNewValue As Color)
            _LabelColor = vNewValue
            Me.Refresh()
        End Set
    End Property

    Public Property Opacity() As Integer
        Get
            Return _Opacity
        End Get
        Set(ByVal vNewValue As Integer)
            _Opacity = vNewValue
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Fields are set directly rather than through the properties, so no Refresh runs before
    ''' InitializeComponent creates Label1 and Panel2.
    ''' </summary>
    Sub New()
        _Caption = ""
        _LabelColor = Color.White
        _Opacity = 255
        InitializeComponent()
    End Sub


#Region "方法"
    Private Sub ProfileCard_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Label1 is updated here rather than in the Caption and LabelColor setters, so those
        ' values show only after a repaint, which their setters force with Refresh.
        Label1.ForeColor = _LabelColor
        Label1.Text = _Caption
    End Sub

    Private Sub ProfileCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Private Sub ProfileCard_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Label1.MouseDown, Panel2.MouseDown
        ' Shown for the duration of the press; MouseUp replaces it only when the release is inside
        ' the card.
        Me.BackgroundImage = DisabledImage
        ' Stores the screen position of the card's top-left corner, whichever part was pressed,
        ' since e is relative to the sender.
        moveP.X = Me.PointToScreen(Point.Empty).X
        moveP.Y = Me.PointToScreen(Point.Empty).Y
    End Sub

    Private Sub ProfileCard_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, Label1.MouseEnter, Panel2.MouseEnter
        If _Selected Then
            Me.BackgroundImage = ClickImage
        Else
            Me.BackgroundImage = HoverImage
        End If
    End Sub

    Private Sub ProfileCard_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, Label1.MouseLeave, Panel2.MouseLeave
        If _Selected Then
            Me.BackgroundImage = ClickImage
        Else
            Me.BackgroundImage = NormalImage
        End If
    End Sub

    Private Sub ProfileCard_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, Label1.MouseUp, Panel2.MouseUp
        ' If the button is released outside the card, the pressed image stays until MouseEnter or
        ' MouseLeave changes it.
        If isInRect() Then
            If _Selected Then
                Me.BackgroundImage = ClickImage
            Else
                Me.BackgroundImage = HoverImage
            End If
        End If
    End Sub

    Private Sub Label1_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseClick
        ' None of the click handlers changes Selected. A SelectionChanged subscriber must set it
        ' to update the image. The sender is whichever part was clicked, not necessarily the card.
        RaiseEvent SelectionChanged(sender, e)
    End Sub

    ''' <summary>
    ''' 单击事件
    ''' </summary>
    Private Sub ProfileCard_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        RaiseEvent SelectionChanged(sender, e)
    End Sub

    Private Sub Panel2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseClick
        RaiseEvent SelectionChanged(sender, e)
    End Sub

    Private Function isInRect() As Boolean
        ' The cursor position is in screen coordinates, matching moveP. For example, with moveP
        ' (100, 200) and a 150 by 80 card, cursor (250, 280) gives offsets 150 and 80, and it
        ' counts as inside because both edges are inclusive.
        Dim p As Point = System.Windows.Forms.Cursor.Position
        If p.X - moveP.X >= 0 And p.X - moveP.X <= Me.Width Then
            If p.Y - moveP.Y >= 0 And p.Y - moveP.Y <= Me.Height Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#End Region

#Region "事件"

    ''' <summary>
    ''' Friend, so only code in the same assembly can handle it. It is raised by clicks on the card,
    ''' Label1 or Panel2.
    ''' </summary>
    Friend Event SelectionChanged As EventHandler
#End Region

End Class
End Namespace
