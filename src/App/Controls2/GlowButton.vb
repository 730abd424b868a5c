Imports System.Drawing.Drawing2D

Namespace App.Controls2
Partial Class GlowButton

    ''' <summary>
    ''' Default accent used for the outline, the three glow rings and both fill bands of the face.
    ''' </summary>
    Private _accentColor As Color = Color.FromArgb(0, 152, 255)
    Private _gradientAlpha As Integer = 192
    Private _maxAlpha As Integer = 255
    ''' <summary>
    ''' Caption drawn by Paint; the TextChanged handler keeps it in step with the control's Text.
    ''' </summary>
    Private _captionText As String = Resources2.ResourceStrings.ahak(39210)
    Private _borderColor As Color = Color.White
    Private _borderAlpha As Integer = 255
    ''' <summary>
    ''' Paint picks its face style by comparing this against the resource strings with keys 39268
    ''' and 39286.
    ''' </summary>
    Private _statusText As String = Resources2.ResourceStrings.ahak(39222)
    ''' <summary>
    ''' Subtracted from the gradient and bottom-band alpha. The timers move it in steps of 6, and a
    ''' left press sets it straight to 96.
    ''' </summary>
    Private _fadeOffset As Integer = 0
    Private _counter As Integer = 0
    ''' <summary>
    ''' Ring strength, moved by the timers in steps of 16. A tick can leave it at 256, which Paint
    ''' clamps back to 255 before drawing.
    ''' </summary>
    Private _glowAlpha As Integer = 0
    Private _isPressed As Boolean = False
    Private _isHovered As Boolean = False

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each setter stores the value and calls Refresh, so the control repaints at once instead of
    ''' waiting for the next paint cycle.
    ''' </summary>
    Public Property AccentColor() As Color
        Get
            Return Me._accentColor
        End Get
        Set(ByVal value As Color)
            Me._accentColor = value
            Me.Refresh()
        End Set
    End Property

    Public Property GradientAlpha() As Integer
        Get
            Return Me._gradientAlpha
        End Get
        Set(ByVal value As Integer)
            Me._gradientAlpha = value
            Me.Refresh()
        End Set
    End Property

    Public Property MaxAlpha() As Integer
        Get
            Return Me._maxAlpha
        End Get
        Set(ByVal value As Integer)
            Me._maxAlpha = value
            Me.Refresh()
        End Set
    End Property

    Public Property CaptionText() As String
        Get
            Return Me._captionText
        End Get
        Set(ByVal value As String)
            Me._captionText = value
            Me.Refresh()
        End Set
    End Property

    Public Property BorderColor() As Color
        Get
            Return Me._borderColor
        End Get
        Set(ByVal value As Color)
            Me._borderColor = value
            Me.Refresh()
        End Set
    End Property

    Public Property BorderAlpha() As Integer
        Get
            Return Me._borderAlpha
        End Get
        Set(ByVal value As Integer)
            Me._borderAlpha = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Builds a closed rounded rectangle. Each corner is a quarter arc in a 2d-by-2d square,
    ''' starting at the top-left (180°) and going clockwise. CloseFigure adds the straight edges
    ''' between the arcs. With r = (0,0,99,22) and d = 3, the arc squares sit at (0,0), (93,0),
    ''' (93,16) and (0,16).
    ''' </summary>
    Public Function CreateRoundedPath(ByVal r As Rectangle, ByVal d As Integer) As System.Drawing.Drawing2D.GraphicsPath
        Dim path As GraphicsPath = New GraphicsPath()
        path.AddArc(r.X, r.Y, d * 2, d * 2, 180, 90)
        path.AddArc(r.X + r.Width - d * 2, r.Y, d * 2, d * 2, 270, 90)
        path.AddArc(r.X + r.Width - d * 2, r.Y + r.Height - d * 2, d * 2, d * 2, 0, 90)
        path.AddArc(r.X, r.Y + r.Height - d * 2, d * 2, d * 2, 90, 90)
        path.CloseFigure()
        Return path
    End Function

    ''' <summary>
    ''' Copies Text into CaptionText, so setting Text also triggers a repaint through that property.
    ''' </summary>
    Private Sub GlowButton_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Me.CaptionText = Me.Text
    End Sub

    Public Sub SetStatusText(ByVal text As String)
        Me._statusText = text
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' If focus is lost while pressed, this clears the press and fades the glow out, so no MouseUp
    ''' is needed to release it.
    ''' </summary>
    Private Sub GlowButton_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If Me._isPressed Then
            Me.tmrOn.Enabled = False
            Me.tmrOut.Enabled = True
            Me._isPressed = False
        End If
    End Sub

    Private Sub GlowButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me._isHovered = True
        Me.tmrOn.Enabled = True
        Me.tmrOut.Enabled = False
    End Sub

    ''' <summary>
    ''' This handler also runs on SizeChanged, so a resize clears the hover flag. While the button
    ''' is held, the glow is left lit.
    ''' </summary>
    Private Sub GlowButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged, Me.MouseLeave
        Me._isHovered = False
        If Not Me._isPressed Then
            Me.tmrOn.Enabled = False
            Me.tmrOut.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the left button presses. It stops both timers and jumps straight to full glow and full
    ''' offset, skipping the fade-in. The status switch makes Paint draw the pressed face.
    ''' </summary>
    Private Sub GlowButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            Me._isPressed = True
            Me.tmrOn.Enabled = False
            Me.tmrOut.Enabled = False
            Me._glowAlpha = 255
            Me._fadeOffset = 96
            Me.SetStatusText(Resources2.ResourceStrings.ahak(39268))
        End If
    End Sub

    Private Sub GlowButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' The press flag clears for any button, but the timers are switched only on a left
        ' release. The glow fades back in if the pointer is still over the control and fades out
        ' otherwise.
        Me._isPressed = False
        If Me._isHovered Then
            If e.Button = MouseButtons.Left Then
                Me.tmrOn.Enabled = True
                Me.tmrOut.Enabled = False
            End If
        Else
            If e.Button = MouseButtons.Left Then
                Me.tmrOn.Enabled = False
                Me.tmrOut.Enabled = True
            End If
        End If
    End Sub

    Private Sub GlowButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim bmp As Bitmap
        Dim g As Graphics

        ' All drawing goes to an off-screen bitmap, which is copied to the screen once at the end.
        bmp = New Bitmap(Me.Width, Me.Height)
        g = Graphics.FromImage(bmp)
        g.SmoothingMode = SmoothingMode.HighQuality

        Dim outerRect As Rectangle = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        ' The top band gets two fifths of the height, truncated. For a height of 23: 23 / 5 * 2 =
        ' 9.2, giving 9. The bottom band then starts at y = 9 with height 12, so the two bands
        ' share one row.
        Dim topRect As Rectangle = New Rectangle(1, 1, Me.Width - 3, CInt(Int(Me.Height / 5 * 2)))
        Dim bottomRect As Rectangle = New Rectangle(1, topRect.Bottom - 1, Me.Width - 3, Me.Height - topRect.Height - 2)
        Dim centerRect As Rectangle = New Rectangle(1, 1, Me.Width - 3, Me.Height - 3)

        Dim borderPen As New Pen(Me._accentColor)
        Dim backBrush As New SolidBrush(Color.White)
        Dim borderPath As GraphicsPath = Me.CreateRoundedPath(outerRect, 3)
        g.DrawPath(borderPen, borderPath)
        g.FillRectangle(backBrush, centerRect)

        Dim textRect As Rectangle = New Rectangle(-1, -1, Me.Width, Me.Height)

        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        Dim textPath As New GraphicsPath
        ' The caption is filled with BorderColor at BorderAlpha. The outline itself uses the
        ' accent color.
        Dim textBrush As New SolidBrush(Color.FromArgb(Me._borderAlpha, Me._borderColor))

        Dim gradientBrush As LinearGradientBrush
        Dim bottomBrush As SolidBrush

        If Me._statusText = Resources2.ResourceStrings.ahak(39268) Then
            ' Silver is laid down first so it shows through the accent fills, which are made more
            ' transparent by the offset. With the defaults and a press offset of 96, the gradient
            ' end is alpha 96 and the bottom band is alpha 159. The caption then shifts one pixel
            ' down and right.
            Dim pressedBrush As New SolidBrush(Color.Silver)
            g.FillRectangle(pressedBrush, centerRect)
            pressedBrush.Dispose()
            gradientBrush = New LinearGradientBrush(topRect, Color.White, Color.FromArgb(Me._gradientAlpha - Me._fadeOffset, Me._accentColor), LinearGradientMode.Vertical)
            g.FillRectangle(gradientBrush, topRect)
            bottomBrush = New SolidBrush(Color.FromArgb(Me._maxAlpha - Me._fadeOffset, Me._accentColor))
            g.FillRectangle(bottomBrush, bottomRect)
            textRect.Offset(1, 1)
        ElseIf Me._statusText = Resources2.ResourceStrings.ahak(39286) Then
            gradientBrush = New LinearGradientBrush(topRect, Color.White, Color.FromArgb(Me._gradientAlpha - Me._fadeOffset, Me._accentColor), LinearGradientMode.Vertical)
            g.FillRectangle(gradientBrush, topRect)
            bottomBrush = New SolidBrush(Color.FromArgb(Me._maxAlpha - Me._fadeOffset, Me._accentColor))
            g.FillRectangle(bottomBrush, bottomRect)
            textRect.Offset(0, 0)
        Else
            ' In this branch only the bottom band takes the offset; the gradient keeps the full
            ' GradientAlpha.
            gradientBrush = New LinearGradientBrush(topRect, Color.White, Color.FromArgb(Me._gradientAlpha, Me._accentColor), LinearGradientMode.Vertical)
            g.FillRectangle(gradientBrush, topRect)
            bottomBrush = New SolidBrush(Color.FromArgb(Me._maxAlpha - Me._fadeOffset, Me._accentColor))
            g.FillRectangle(bottomBrush, bottomRect)
            textRect.Offset(0, 0)
        End If

        If Me._glowAlpha >= 256 Then
            Me._glowAlpha = 255
        End If

        Dim alpha As Integer

        alpha = Me._glowAlpha
        If alpha < 0 Then
            alpha = 0
        End If
        ' Three nested outlines share one glow value. Each ring subtracts its own threshold (0, 96
        ' or 160) after the value is raised to that threshold. At glow 200 the alphas are 200, 104
        ' and 40; at glow 100 they are 100, 4 and 0, so the inner rings light up only late in the
        ' fade.
        Dim glowRect As Rectangle = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Dim glowPen As New Pen(Color.FromArgb(alpha, Me._accentColor))
        Dim glowPath As GraphicsPath = Me.CreateRoundedPath(glowRect, 3)
        g.DrawPath(glowPen, glowPath)

        alpha = Me._glowAlpha
        If alpha < 96 Then
            alpha = 96
        End If
        Dim innerGlowRect As Rectangle = New Rectangle(1, 1, Me.Width - 3, Me.Height - 3)
        Dim innerGlowPen As New Pen(Color.FromArgb(alpha - 96, Me._accentColor))
        Dim innerGlowPath As GraphicsPath = Me.CreateRoundedPath(innerGlowRect, 2)
        g.DrawPath(innerGlowPen, innerGlowPath)

        alpha = Me._glowAlpha
        If alpha < 160 Then
            alpha = 160
        End If
        Dim coreRect As Rectangle = New Rectangle(2, 2, Me.Width - 5, Me.Height - 5)
        Dim corePen As New Pen(Color.FromArgb(alpha - 160, Me._accentColor))
        Dim corePath As GraphicsPath = Me.CreateRoundedPath(coreRect, 1)
        g.DrawPath(corePen, corePath)

        textPath.AddString(Me._captionText, Me.Font.FontFamily, CInt(Me.Font.Style), Me.Font.Size, textRect, sf)
        g.FillPath(textBrush, textPath)

        ' Disposal follows the copy, because the bitmap and graphics must stay alive until
        ' DrawImage has used them.
        e.Graphics.DrawImage(bmp, 0, 0)

        textPath.Dispose()
        textBrush.Dispose()
        sf.Dispose()
        corePath.Dispose()
        corePen.Dispose()
        innerGlowPath.Dispose()
        innerGlowPen.Dispose()
        glowPath.Dispose()
        glowPen.Dispose()
        bottomBrush.Dispose()
        gradientBrush.Dispose()
        borderPath.Dispose()
        backBrush.Dispose()
        borderPen.Dispose()
        g.Dispose()
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' Each tick adds 16 to the glow and 6 to the offset. From zero, both reach their caps (256,
    ''' then 96) after 16 ticks, and the next tick clamps them and stops the timer. The status
    ''' change to the key 39286 string makes Paint use its second branch.
    ''' </summary>
    Private Sub tmrOn_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrOn.Tick
        If Me._glowAlpha < 255 Then
            Me._glowAlpha += 16
        Else
            Me.tmrOn.Enabled = False
            Me._glowAlpha = 255
        End If
        If Me._fadeOffset < 96 Then
            Me._fadeOffset += 6
        Else
            Me.tmrOn.Enabled = False
            Me._fadeOffset = 96
        End If
        Me.SetStatusText(Resources2.ResourceStrings.ahak(39286))
    End Sub

    Private Sub tmrOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrOut.Tick
        ' Glow falls by 16 each tick. Once it is 16 or less, it is set to 0 and the fade-out timer
        ' stops.
        If Me._glowAlpha > 16 Then
            Me._glowAlpha -= 16
        Else
            Me.tmrOut.Enabled = False
            Me._glowAlpha = 0
        End If
        If Me._fadeOffset > 0 Then
            Me._fadeOffset -= 6
        Else
            Me.tmrOn.Enabled = False
            Me._fadeOffset = 0
        End If
        ' Paint tests only for the key 39268 and 39286 strings, so this status takes the final
        ' branch whenever it differs from both.
        Me.SetStatusText(Resources2.ResourceStrings.ahak(39300))
    End Sub

End Class
End Namespace
