Imports System.Drawing.Drawing2D

Namespace dj
''' <summary>
''' A busy indicator: a ring of spokes whose brightest spoke moves one step on each timer tick
''' while Active is set.
''' </summary>
Public Class LoadingCircle
    Inherits Control

    Public Enum CircleStyle
        Standard
        Vs2010
    End Enum

    Private WithEvents _timer As New Timer()
    Private _active As Boolean
    Private _color As Color = Color.DarkGray
    Private _innerCircleRadius As Integer = 8
    Private _outerCircleRadius As Integer = 10
    Private _numberSpoke As Integer = 10
    Private _spokeThickness As Integer = 4
    Private _progress As Integer

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        _timer.Interval = 100
    End Sub

    Public Property Active As Boolean
        Get
            Return _active
        End Get
        Set(value As Boolean)
            _active = value
            _timer.Enabled = value
            Invalidate()
        End Set
    End Property

    Public Property Color As Color
        Get
            Return _color
        End Get
        Set(value As Color)
            _color = value
            Invalidate()
        End Set
    End Property

    Public Property InnerCircleRadius As Integer
        Get
            Return _innerCircleRadius
        End Get
        Set(value As Integer)
            _innerCircleRadius = value
            Invalidate()
        End Set
    End Property

    Public Property OuterCircleRadius As Integer
        Get
            Return _outerCircleRadius
        End Get
        Set(value As Integer)
            _outerCircleRadius = value
            Invalidate()
        End Set
    End Property

    Public Property NumberSpoke As Integer
        Get
            Return _numberSpoke
        End Get
        Set(value As Integer)
            _numberSpoke = Math.Max(1, value)
            Invalidate()
        End Set
    End Property

    Public Property SpokeThickness As Integer
        Get
            Return _spokeThickness
        End Get
        Set(value As Integer)
            _spokeThickness = value
            Invalidate()
        End Set
    End Property

    ''' <summary>Milliseconds between two steps.</summary>
    Public Property RotationSpeed As Integer
        Get
            Return _timer.Interval
        End Get
        Set(value As Integer)
            _timer.Interval = Math.Max(1, value)
        End Set
    End Property

    Public Property StylePreset As CircleStyle

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        _progress = (_progress + 1) Mod _numberSpoke
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Dim centre As New PointF(Width / 2.0F, Height / 2.0F)
        For i As Integer = 0 To _numberSpoke - 1
            Dim angle As Double = 2 * Math.PI * i / _numberSpoke
            ' Spokes behind the leading one fade out; while inactive all are drawn faint.
            Dim age As Integer = (_progress - i + _numberSpoke) Mod _numberSpoke
            Dim alpha As Integer = If(_active, 255 - age * 200 \ _numberSpoke, 55)
            Using pen As New Pen(Color.FromArgb(alpha, _color), _spokeThickness)
                pen.StartCap = LineCap.Round
                pen.EndCap = LineCap.Round
                e.Graphics.DrawLine(pen,
                    CSng(centre.X + _innerCircleRadius * Math.Cos(angle)), CSng(centre.Y + _innerCircleRadius * Math.Sin(angle)),
                    CSng(centre.X + _outerCircleRadius * Math.Cos(angle)), CSng(centre.Y + _outerCircleRadius * Math.Sin(angle)))
            End Using
        Next
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            _timer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
