' Draws a calendar card for the current date: the month name, the day number and the weekday, over
' a bordered and tinted background panel, with an image panel and a caption label. Panel1's Paint
' handler fills and outlines the background in the colour held by TextColor. Panel2's Paint
' handler reads the system clock on every repaint, so the card always shows the date at paint
' time. Resizing Panel2 forces a full repaint so that the centred text is placed again.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Namespace CalendarControls
Friend Class CalendarDayView
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Shared colour for both ends of the background gradient and for the border pen; a new value
    ''' only shows on Panel1's next repaint.
    ''' </summary>
    Dim o_bc As Color = Color.FromArgb(80, 200, 200)
    ''' <summary>
    ''' Backing store for DisplayImage, typed Object, so the getter converts it back to Image
    ''' implicitly.
    ''' </summary>
    Dim bi As Object

    <Description("图标."), Category("BSProperty")> _
    Public Property DisplayImage() As Image
        Get
            Return bi
        End Get
        Set(ByVal value As Image)
            bi = value
            ' Panel3 shows the image as its background, so the panel's layout settings decide how
            ' it is sized.
            Me.Panel3.BackgroundImage = bi
        End Set
    End Property
    <Description("文本说明."), Category("BSProperty")> _
    Public Property TextColor() As Color
        Get
            Return o_bc
        End Get
        Set(ByVal value As Color)
            o_bc = value
        End Set
    End Property
    ''' <summary>
    ''' No separate field; the caption lives entirely in Label1.Text.
    ''' </summary>
    <Description("文本说明."), Category("BSProperty")> _
       Public Property CaptionText() As String
        Get
            Return Me.Label1.Text
        End Get
        Set(ByVal value As String)
            Me.Label1.Text = value
        End Set
    End Property

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics = e.Graphics
        Dim p As New Pen(o_bc, 1)
        ' Width and height are reduced by one so that the one-pixel border drawn on this rectangle
        ' stays inside the panel instead of being clipped on the right and bottom.
        Dim rb As New Rectangle(0, 0, Me.Panel1.Width - 1, Me.Panel1.Height - 1) '绘制背景
        ' Both gradient colours are o_bc, so the result is a solid fill in that colour.
        Dim lgb As New Drawing2D.LinearGradientBrush(rb, o_bc, o_bc, Drawing2D.LinearGradientMode.BackwardDiagonal)
        With g
            .Clear(Color.FromArgb(250, 250, 250)) '清除背景色
            .CompositingMode = CompositingMode.SourceOver '1 透明
            .CompositingQuality = CompositingQuality.HighQuality '1 要更快的渲染速度，将此属性设置为 AssumeLinear
            .InterpolationMode = InterpolationMode.HighQualityBicubic '最高品质
            .PixelOffsetMode = PixelOffsetMode.HighSpeed
            .SmoothingMode = SmoothingMode.HighQuality '平滑 0=不平滑
            .TextRenderingHint = TextRenderingHint.ClearTypeGridFit
            .FillRectangle(lgb, rb) '渲染背景
            .DrawRectangle(p, rb)
        End With
        ' The pen and brush are created on every paint and disposed here to avoid leaking GDI
        ' handles.
        lgb.Dispose()
        p.Dispose()
    End Sub
    Private Sub Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        ' Each of the three text blocks has its own Try, so a font or drawing failure in one block
        ' still lets the other two draw; errors are discarded silently.
        Try
            Using titleFont As New Font("华文细黑", 18, FontStyle.Bold)
                Dim titleSize As SizeF = e.Graphics.MeasureString(GetDay(), titleFont)
                ' Centres the month text horizontally, for example a 200-pixel panel and 60-pixel
                ' text give x = 100 - 30 = 70.
                Dim titleX As Single = Me.Panel2.Width / 2 - titleSize.Width / 2
                Dim titleY As Single = 5
                Using DateStrFormat As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    Dim titleRect As New RectangleF(titleX, titleY, titleSize.Width, titleSize.Height)
                    Using textBrush As New SolidBrush(Color.Black)
                        e.Graphics.DrawString(GetDay(), titleFont, textBrush, titleRect, DateStrFormat)
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
        Try
            Using titleFont As New Font("华文细黑", 40, FontStyle.Bold)
                Dim titleSize As SizeF = e.Graphics.MeasureString(Now.Day.ToString, titleFont)
                ' Unlike the month line, this centres on the whole control's width rather than
                ' Panel2's width.
                Dim titleX As Single = Me.Width / 2 - titleSize.Width / 2
                Dim titleY As Single = Me.Panel2.Height / 2 - titleSize.Height / 2
                Using DateStrFormat As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    Dim titleRect As New RectangleF(titleX, titleY, titleSize.Width, titleSize.Height)
                    Using textBrush As New SolidBrush(Color.Black)
                        e.Graphics.DrawString(Now.Day.ToString, titleFont, textBrush, titleRect, DateStrFormat)
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
        Try
            Using titleFont As New Font("华文细黑", 15, FontStyle.Bold)
                ' DayOfWeek.ToString yields the enum name, such as "Monday", and not a localised
                ' name.
                Dim titleSize As SizeF = e.Graphics.MeasureString(Now.DayOfWeek.ToString, titleFont)
                Dim titleX As Single = Me.Width / 2 - titleSize.Width / 2
                ' Anchors the weekday 10 pixels above Panel2's bottom edge.
                Dim titleY As Single = Me.Panel2.Height - titleSize.Height - 10
                Using DateStrFormat As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    Dim titleRect As New RectangleF(titleX, titleY, titleSize.Width, titleSize.Height)
                    Using textBrush As New SolidBrush(Color.Black)
                        e.Graphics.DrawString(Now.DayOfWeek.ToString, titleFont, textBrush, titleRect, DateStrFormat)
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Maps Now.Month to its Chinese month name, for example 3 gives 三月.
    ''' </summary>
    Private Function GetDay() As String
        Select Case Now.Month
            Case 1
                Return "一月"
            Case 2
                Return "二月"
            Case 3
                Return "三月"
            Case 4
                Return "四月"
            Case 5
                Return "五月"
            Case 6
                Return "六月"
            Case 7
                Return "七月"
            Case 8
                Return "八月"
            Case 9
                Return "九月"
            Case 10
                Return "十月"
            Case 11
                Return "十一月"
            Case 12
                Return "十二月"
            Case Else
                Return "一月"
        End Select
    End Function
    ''' <summary>
    ''' Refresh repaints the whole control immediately, so positions computed from the new Panel2
    ''' size take effect at once.
    ''' </summary>
    Private Sub Panel2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.Resize
        Me.Refresh()
    End Sub
End Class
End Namespace
