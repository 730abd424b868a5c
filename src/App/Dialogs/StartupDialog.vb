' Shows a borderless prompt with a caller-supplied message and title, and reports the user's
' choice through DialogResult: OK from CommandLink1, No from CommandLink2 or any other close.
' Panel1 serves as a draggable header: MouseDown records where the cursor sits relative to the
' form, and MouseMove keeps that offset while the left button is held. Both panels paint a
' diagonal gradient with a one-pixel border, and Panel1 also draws the form's Text as its caption.
Namespace App.Dialogs
Friend Class StartupDialog

    Public Sub New(message As String, title As String)
        InitializeComponent()
        Label1.Text = message
        ' The title also becomes the caption that PanelPaint_Second draws on Panel1, since that
        ' method paints Me.Text.
        Me.Text = title
    End Sub
    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal IParam As Integer) As Integer

    Private Sub StartupDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that did not set OK, such as the system close command, ends as No, so callers
        ' only need to test for OK.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown
        ' Comparisons bind tighter than And, so this reads as (left button) And (not maximized);
        ' both sides are Booleans, so the result matches AndAlso.
        Dim bl = e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized
        If bl Then
            MoveForm()
        End If
    End Sub
    ''' <summary>
    ''' Cursor position minus the form's top-left at the moment of the press, kept for MouseMove.
    ''' </summary>
    Private dragOffset As Size
    Private Sub MoveForm()
        ' user32's title-bar drag is not there under Mono, so the borderless form follows the
        ' mouse in managed code while the left button stays down on the header.
        dragOffset = New Size(Control.MousePosition.X - Me.Left, Control.MousePosition.Y - Me.Top)
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso Me.WindowState <> FormWindowState.Maximized Then
            ' Point minus Size keeps the grab point under the cursor: with offset (30,10), a
            ' cursor at (200,90) puts the form at (170,80).
            Me.Location = Control.MousePosition - dragOffset
        End If
    End Sub
    Private Sub StartupDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.CommandLink1.Focus()
    End Sub
    Private Sub PanelPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = CType(e.Graphics, Graphics)
        Dim panelpenc = New Pen(Color.FromArgb(96, 155, 173), 1)
        ' One pixel is taken off each side because DrawRectangle with a 1-pixel pen covers Width+1
        ' by Height+1 pixels, which keeps the border inside the panel.
        Dim panelrecc = New Rectangle(0, 0, Panel2.Width - 1, Panel2.Height - 1)
        Dim panelbushc As New Drawing2D.LinearGradientBrush(panelrecc, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), Drawing2D.LinearGradientMode.BackwardDiagonal)
        With g
            .Clear(Color.FromArgb(250, 250, 250))
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .FillRectangle(panelbushc, panelrecc)
            .DrawRectangle(panelpenc, panelrecc)
        End With
        ' Pen and brush are created on every paint, so they are disposed here each time.
        panelbushc.Dispose()
        panelpenc.Dispose()
    End Sub

    Private Sub CommandLink1_Click(sender As Object, e As EventArgs) Handles CommandLink1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CommandLink2_Click(sender As Object, e As EventArgs) Handles CommandLink2.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub PanelPaint_Second(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = CType(e.Graphics, Graphics)
        Dim panelpenc = New Pen(Color.FromArgb(96, 155, 173), 1)
        ' Height is not reduced by one, so the bottom border line falls one pixel below the panel
        ' and is clipped.
        Dim panelrecc = New Rectangle(0, 0, Panel1.Width - 1, Panel1.Height)
        Dim panelbushc As New Drawing2D.LinearGradientBrush(panelrecc, Color.FromArgb(166, 197, 227), Color.FromArgb(245, 251, 251), Drawing2D.LinearGradientMode.BackwardDiagonal)
        With g
            .Clear(Color.FromArgb(250, 250, 250))
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .FillRectangle(panelbushc, panelrecc)
            .DrawRectangle(panelpenc, panelrecc)
        End With
        Dim textbrush As New SolidBrush(Color.Black)
        ' Caption position in Panel1 coordinates, 2 pixels in and 8 down.
        Dim textlocation As New PointF(2, 8)
        With e.Graphics
            .CompositingMode = Drawing2D.CompositingMode.SourceOver
            .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .DrawString(Me.Text, Me.Font, textbrush, textlocation)
        End With
        panelbushc.Dispose()
        panelpenc.Dispose()
        textbrush.Dispose()
    End Sub
    Private Sub PanelPaint_First(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        ' Panel1 paints through PanelPaint_Second, the variant that adds the caption.
        PanelPaint_Second(sender, e)
    End Sub
    Private Sub PanelPaint_Second_First(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        ' Panel2 paints through PanelPaint, which draws only the gradient and border.
        PanelPaint(sender, e)
    End Sub
End Class
End Namespace
