Imports System.Drawing.Drawing2D

Namespace LayoutHosts
''' <summary>
''' A splitter drawn as a bar that shades from LightColor to DarkColor along GradientAngle,
''' inside a BorderColor frame.
''' </summary>
Public Class Splitter3D
    Inherits Splitter

    Private _borderColor As Color = Color.Transparent
    Private _darkColor As Color = SystemColors.ControlDark
    Private _lightColor As Color = SystemColors.ButtonHighlight
    Private _gradientAngle As Single = 90.0F

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value
            Invalidate()
        End Set
    End Property

    Public Property DarkColor As Color
        Get
            Return _darkColor
        End Get
        Set(value As Color)
            _darkColor = value
            Invalidate()
        End Set
    End Property

    Public Property LightColor As Color
        Get
            Return _lightColor
        End Get
        Set(value As Color)
            _lightColor = value
            Invalidate()
        End Set
    End Property

    Public Property GradientAngle As Single
        Get
            Return _gradientAngle
        End Get
        Set(value As Single)
            _gradientAngle = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        If Width <= 0 OrElse Height <= 0 Then
            Return
        End If
        Using brush As New LinearGradientBrush(ClientRectangle, _lightColor, _darkColor, _gradientAngle)
            e.Graphics.FillRectangle(brush, ClientRectangle)
        End Using
        Using pen As New Pen(_borderColor)
            e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
        End Using
    End Sub

End Class
End Namespace
