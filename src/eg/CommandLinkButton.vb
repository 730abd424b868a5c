Namespace eg
''' <summary>
''' A command link: a flat button that draws an arrow or its image, a title and a note below it.
''' </summary>
Public Class CommandLinkButton
    Inherits Button

    Private _linkFlag As Boolean = True
    Private _note As String = ""
    Private _linkImage As Image
    Private _linkImageSize As New Size(16, 16)

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        FlatStyle = FlatStyle.Flat
        FlatAppearance.BorderSize = 0
        BackColor = Color.Transparent
    End Sub

    ''' <summary>Draws the green arrow when no image is set.</summary>
    Public Property LinkFlag As Boolean
        Get
            Return _linkFlag
        End Get
        Set(value As Boolean)
            _linkFlag = value
            Invalidate()
        End Set
    End Property

    Public Property Title As String
        Get
            Return Text
        End Get
        Set(value As String)
            Text = value
            Invalidate()
        End Set
    End Property

    Public Property Note As String
        Get
            Return _note
        End Get
        Set(value As String)
            _note = If(value, "")
            Invalidate()
        End Set
    End Property

    Public Property LinkImage As Image
        Get
            Return _linkImage
        End Get
        Set(value As Image)
            _linkImage = value
            Invalidate()
        End Set
    End Property

    Public Property LinkImageSize As Size
        Get
            Return _linkImageSize
        End Get
        Set(value As Size)
            _linkImageSize = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim hot As Boolean = Enabled AndAlso ClientRectangle.Contains(PointToClient(Control.MousePosition))
        If Parent IsNot Nothing Then
            g.Clear(If(BackColor = Color.Transparent, Parent.BackColor, BackColor))
        Else
            g.Clear(SystemColors.Control)
        End If
        If hot Then
            Using b As New SolidBrush(Color.FromArgb(60, 120, 170, 230))
                g.FillRectangle(b, 0, 0, Width - 1, Height - 1)
            End Using
            Using p As New Pen(Color.FromArgb(120, 170, 220))
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End If
        Dim left As Integer = 4
        Dim top As Integer = Math.Max(2, (If(_note = "", Height, Font.Height + 6) - _linkImageSize.Height) \ 2)
        If _linkImage IsNot Nothing Then
            g.DrawImage(_linkImage, New Rectangle(left, top, _linkImageSize.Width, _linkImageSize.Height))
            left += _linkImageSize.Width + 4
        ElseIf _linkFlag Then
            Dim cy As Integer = top + _linkImageSize.Height \ 2
            Dim arrow As Point() = {New Point(left, cy - 4), New Point(left + 8, cy - 4), New Point(left + 8, cy - 8), New Point(left + 15, cy), New Point(left + 8, cy + 8), New Point(left + 8, cy + 4), New Point(left, cy + 4)}
            Using b As New SolidBrush(If(Enabled, Color.FromArgb(40, 150, 60), SystemColors.GrayText))
                g.FillPolygon(b, arrow)
            End Using
            left += _linkImageSize.Width + 4
        End If
        Dim textColor As Color = If(Enabled, ForeColor, SystemColors.GrayText)
        Dim titleHeight As Integer = If(_note = "", Height, Font.Height + 6)
        TextRenderer.DrawText(g, Text, Font, New Rectangle(left, 0, Width - left, titleHeight), textColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        If _note <> "" Then
            Using noteFont As New Font(Font.FontFamily, Math.Max(6.0!, Font.Size - 1.5!))
                TextRenderer.DrawText(g, _note, noteFont, New Rectangle(left, titleHeight, Width - left, Height - titleHeight), textColor, TextFormatFlags.Left Or TextFormatFlags.WordBreak)
            End Using
        End If
        If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(g, New Rectangle(1, 1, Width - 2, Height - 2))
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        Invalidate()
    End Sub

End Class
End Namespace
