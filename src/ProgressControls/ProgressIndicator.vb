Imports System.Drawing.Drawing2D

Namespace ProgressControls
''' <summary>
''' A ring of circles in which a run of lit circles turns while the indicator is started. It can
''' show a percentage in its centre.
''' </summary>
Friend Class ProgressIndicator
    Inherits Control

    Private WithEvents _timer As New Timer With {.Interval = 100}
    Private _position As Integer
    Private _percentage As Single
    Private _showPercentage As Boolean

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                 ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property CircleColor As Color = Color.DarkGray
    ''' <summary>Circle diameter as a share of the distance between two neighbouring circles.</summary>
    Public Property CircleSize As Single = 1.0!
    Public Property NumberOfCircles As Integer = 8
    Public Property NumberOfVisibleCircles As Integer = 8

    ''' <summary>Milliseconds between two steps of the turn.</summary>
    Public Property AnimationSpeed As Integer
        Get
            Return _timer.Interval
        End Get
        Set(value As Integer)
            _timer.Interval = value
        End Set
    End Property

    Public Property ShowPercentage As Boolean
        Get
            Return _showPercentage
        End Get
        Set(value As Boolean)
            _showPercentage = value
            Invalidate()
        End Set
    End Property

    Public Property Percentage As Single
        Get
            Return _percentage
        End Get
        Set(value As Single)
            _percentage = value
            Invalidate()
        End Set
    End Property

    Public Sub Start()
        _timer.Start()
    End Sub

    Public Sub [Stop]()
        _timer.Stop()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        _position = (_position + 1) Mod Math.Max(NumberOfCircles, 1)
        Invalidate()
    End Sub

    ''' <summary>
    ''' The lit run ends at the current position: the leading circle is drawn fully opaque and each
    ''' one behind it fainter.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If NumberOfCircles < 1 Then Return
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim side As Single = Math.Min(Width, Height) - 2
        Dim ring As Single = side / 2 / (1 + CircleSize * CSng(Math.PI) / NumberOfCircles)
        Dim diameter As Single = side - 2 * ring
        Dim cx As Single = Width / 2.0!, cy As Single = Height / 2.0!
        Dim visible As Integer = Math.Min(NumberOfVisibleCircles, NumberOfCircles)
        For n As Integer = 0 To visible - 1
            Dim index As Integer = (_position - n + NumberOfCircles) Mod NumberOfCircles
            Dim angle As Double = 2 * Math.PI * index / NumberOfCircles
            Dim alpha As Integer = 255 - n * 255 \ Math.Max(visible, 1)
            Using brush As New SolidBrush(Color.FromArgb(alpha, CircleColor))
                g.FillEllipse(brush, cx + ring * CSng(Math.Sin(angle)) - diameter / 2, cy - ring * CSng(Math.Cos(angle)) - diameter / 2, diameter, diameter)
            End Using
        Next
        If _showPercentage Then
            Using brush As New SolidBrush(ForeColor), sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.DrawString(CInt(_percentage).ToString() & "%", Font, brush, New RectangleF(0, 0, Width, Height), sf)
            End Using
        End If
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then _timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
