' Swaps a button's background image to follow the mouse. The mouse handlers on the control, Panel2
' and Label1 choose BackgroundImage from the normal, hover, focused or pressed image, and
' Draggable holds it on the pressed image through enter, leave and release. Property setters store
' a value and call Refresh, and the Paint handler then copies the caption and label colour into
' Label1. A press records the control's screen corner, which the release uses to test whether the
' cursor is still over the control. Clicks on the children are forwarded to the control, so its
' MouseClick raises Navigated.
Namespace ImageButtons

Friend Class ImageButton

    Friend Event Navigated As EventHandler

    ''' <summary>
    ''' Holds (0, 0) until the first press, and IsCursorInside measures from whatever was last
    ''' stored.
    ''' </summary>
    Dim DragString As Point 'PointX:位置标记，PointY:鼠标拖动标记

    Private _normalImage As Image
    Private _hoverImage As Image
    Private _focusedImage As Image
    Private _disabledImage As Image
    Private _pressedImage As Image
    Private _draggable As Boolean
    Private _caption As String = ""
    Private _labelColor As Color = Color.White
    Private _opacity As Integer = 255

    Public Property NormalImage As Image
        Get
            Return _normalImage
        End Get
        Set(value As Image)
            _normalImage = value
            Refresh()
            ' The normal image is shown at once, even while Draggable is on, and stays until the
            ' next mouse event. The other image setters only store their image until a handler
            ' picks it.
            BackgroundImage = _normalImage
        End Set
    End Property

    Public Property Draggable As Boolean
        Get
            Return _draggable
        End Get
        Set(value As Boolean)
            _draggable = value
            ' Turning Draggable on shows the pressed image at once. The enter, leave and release
            ' handlers then keep it there until Draggable is turned off.
            If Not _draggable Then
                BackgroundImage = _normalImage
            Else
                BackgroundImage = _pressedImage
            End If
            Refresh()
        End Set
    End Property

    Public Property HoverImage As Image
        Get
            Return _hoverImage
        End Get
        Set(value As Image)
            _hoverImage = value
            Refresh()
        End Set
    End Property

    Public Property PressedImage As Image
        Get
            Return _pressedImage
        End Get
        Set(value As Image)
            _pressedImage = value
            Refresh()
        End Set
    End Property

    Public Property FocusedImage As Image
        Get
            Return _focusedImage
        End Get
        Set(value As Image)
            _focusedImage = value
            Refresh()
        End Set
    End Property

    Public Property DisabledImage As Image
        Get
            Return _disabledImage
        End Get
        Set(value As Image)
            _disabledImage = value
            Refresh()
            ' The disabled image goes on Panel2, not on the control's BackgroundImage that the
            ' mouse handlers swap.
            Panel2.BackgroundImage = _disabledImage
        End Set
    End Property

    Public Property Caption As String
        Get
            Return _caption
        End Get
        Set(value As String)
            _caption = value
            Refresh()
        End Set
    End Property

    Public Property LabelColor As Color
        Get
            Return _labelColor
        End Get
        Set(value As Color)
            _labelColor = value
            Refresh()
        End Set
    End Property

    Public Property Opacity As Integer
        Get
            Return _opacity
        End Get
        Set(value As Integer)
            _opacity = value
            Refresh()
        End Set
    End Property

    Private Sub ImageButton_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Double buffering, with all painting done in WM_PAINT, reduces flicker when the
        ' background image is swapped.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Private Sub Control_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Label1 is updated only here, so the Caption and LabelColor setters need their Refresh
        ' call for the change to show.
        Label1.ForeColor = _labelColor
        Label1.Text = _caption
    End Sub

    Private Sub MenuButton_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseDown, Panel2.MouseDown, Label1.MouseDown
        BackgroundImage = _focusedImage
        ' This stores the button's own top-left corner in screen coordinates, whichever part was
        ' pressed, since e is relative to the sender. IsCursorInside measures from it.
        DragString.X = PointToScreen(Point.Empty).X
        DragString.Y = PointToScreen(Point.Empty).Y
    End Sub

    Private Sub MenuButton_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Panel2.MouseEnter, Label1.MouseEnter
        If Not _draggable Then
            BackgroundImage = _hoverImage
        Else
            BackgroundImage = _pressedImage
        End If
    End Sub

    Private Sub MenuButton_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave, Panel2.MouseLeave, Label1.MouseLeave
        If Not _draggable Then
            BackgroundImage = _normalImage
        Else
            BackgroundImage = _pressedImage
        End If
    End Sub

    Private Sub MenuButton_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseUp, Panel2.MouseUp, Label1.MouseUp
        ' If the button is released outside the control, this handler leaves the image unchanged.
        If IsCursorInside() Then
            If Not _draggable Then
                BackgroundImage = _hoverImage
            Else
                BackgroundImage = _pressedImage
            End If
        End If
    End Sub

    Private Function IsCursorInside() As Boolean
        Dim position As Point = System.Windows.Forms.Cursor.Position
        ' Edges count as inside. With the corner at (100, 200) and Width 80, any cursor X from 100
        ' to 180 passes.
        Dim insideX As Boolean = position.X - DragString.X >= 0 And position.X - DragString.X <= Width
        If Not insideX Then
            Return False
        End If
        Dim insideY As Boolean = position.Y - DragString.Y >= 0 And position.Y - DragString.Y <= Height
        If Not insideY Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Label1 and Panel2 cover the control, and their clicks don't reach MyBase.Click or
    ''' MyBase.MouseClick, so each passes its click on to the control, which raises Navigated.
    ''' </summary>
    Private Sub Child_Click(sender As Object, e As EventArgs) Handles Label1.Click, Panel2.Click
        OnClick(e)
    End Sub

    Private Sub Child_MouseClick(sender As Object, e As MouseEventArgs) Handles Label1.MouseClick, Panel2.MouseClick
        Dim child As Control = CType(sender, Control)
        ' The child's offset turns child coordinates into control coordinates. A click at (5, 3)
        ' on a Label1 placed at (10, 20) is passed on as (15, 23).
        OnMouseClick(New MouseEventArgs(e.Button, e.Clicks, e.X + child.Left, e.Y + child.Top, e.Delta))
    End Sub

    Private Sub MenuButton_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick
        ' The sender is the control itself, including for forwarded child clicks, because
        ' OnMouseClick raises the event from the control.
        RaiseEvent Navigated(sender, e)
    End Sub

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
End Namespace
