Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace BS.NavigationBar

''' <summary>Colour schemes of the bar and its bands.</summary>
Public Enum NaviLayoutStyle
    Office2003Blue
    Office2003Green
    Office2003Silver
    Office2007Blue
    Office2007Black
    Office2007Silver
End Enum

''' <summary>
''' A side bar of bands, like an Outlook navigation pane: a header with the active band's text,
''' the active band below it, and one button per band (VisibleLargeButtons of them) at the bottom
''' that makes it the active band.
''' </summary>
Public Class NaviBar
    Inherits Control
    Implements ISupportInitialize

    Friend Const HeaderHeight As Integer = 27
    Friend Const ButtonHeight As Integer = 32

    Private Shared ReadOnly StyleColors As Color() = {
        Color.FromArgb(89, 135, 214), Color.FromArgb(175, 192, 130), Color.FromArgb(168, 167, 191),
        Color.FromArgb(191, 219, 255), Color.FromArgb(83, 83, 83), Color.FromArgb(208, 212, 221)}

    Private _activeBand As NaviBand
    Private _layoutStyle As NaviLayoutStyle
    Private _visibleLargeButtons As Integer = 1

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Sub New(container As IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    Public Property ActiveBand As NaviBand
        Get
            Return _activeBand
        End Get
        Set(value As NaviBand)
            _activeBand = value
            For Each band As NaviBand In Bands()
                band.Visible = band Is value
            Next
            PerformLayout()
            Invalidate()
        End Set
    End Property

    Public Property LayoutStyle As NaviLayoutStyle
        Get
            Return _layoutStyle
        End Get
        Set(value As NaviLayoutStyle)
            _layoutStyle = value
            Invalidate()
        End Set
    End Property

    Public Property VisibleLargeButtons As Integer
        Get
            Return _visibleLargeButtons
        End Get
        Set(value As Integer)
            _visibleLargeButtons = value
            PerformLayout()
            Invalidate()
        End Set
    End Property

    Private Function Bands() As List(Of NaviBand)
        Return Controls.OfType(Of NaviBand)().ToList()
    End Function

    Private Function ShownButtons() As Integer
        Return Math.Min(_visibleLargeButtons, Bands().Count)
    End Function

    Private Function ButtonBounds(index As Integer) As Rectangle
        Return New Rectangle(1, Height - 1 - (ShownButtons() - index) * ButtonHeight, Width - 2, ButtonHeight)
    End Function

    Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        If TypeOf e.Control Is NaviBand AndAlso e.Control IsNot _activeBand Then
            e.Control.Visible = _activeBand Is Nothing
            If _activeBand Is Nothing Then
                _activeBand = CType(e.Control, NaviBand)
            End If
        End If
    End Sub

    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        MyBase.OnLayout(e)
        If _activeBand IsNot Nothing Then
            _activeBand.Bounds = New Rectangle(1, HeaderHeight, Width - 2, Math.Max(0, Height - HeaderHeight - 1 - ShownButtons() * ButtonHeight))
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim scheme As Color = StyleColors(CInt(_layoutStyle) Mod StyleColors.Length)
        Dim header As New Rectangle(0, 0, Width, HeaderHeight)
        If Width > 0 Then
            Using brush As New LinearGradientBrush(header, ControlPaint.LightLight(scheme), scheme, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, header)
            End Using
        End If
        If _activeBand IsNot Nothing Then
            TextRenderer.DrawText(e.Graphics, _activeBand.Text, Font, header, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End If
        Dim shown As List(Of NaviBand) = Bands()
        For i As Integer = 0 To ShownButtons() - 1
            Dim bounds As Rectangle = ButtonBounds(i)
            Using brush As New SolidBrush(If(shown(i) Is _activeBand, ControlPaint.Light(scheme), ControlPaint.LightLight(scheme)))
                e.Graphics.FillRectangle(brush, bounds)
            End Using
            Dim textLeft As Integer = 6
            If shown(i).SmallImage IsNot Nothing Then
                e.Graphics.DrawImage(shown(i).SmallImage, bounds.Left + 6, bounds.Top + (bounds.Height - 16) \ 2, 16, 16)
                textLeft = 28
            End If
            TextRenderer.DrawText(e.Graphics, shown(i).Text, Font, New Rectangle(bounds.Left + textLeft, bounds.Top, bounds.Width - textLeft, bounds.Height), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        Next
        Using pen As New Pen(scheme)
            e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
        End Using
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim shown As List(Of NaviBand) = Bands()
        For i As Integer = 0 To ShownButtons() - 1
            If ButtonBounds(i).Contains(e.Location) Then
                ActiveBand = shown(i)
            End If
        Next
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        PerformLayout()
    End Sub

End Class

''' <summary>One band of a NaviBar: its controls go into ClientArea.</summary>
Public Class NaviBand
    Inherits Control

    Private ReadOnly _clientArea As New Panel()
    Private _smallImage As Image

    Public Sub New()
        _clientArea.Dock = DockStyle.Fill
        Controls.Add(_clientArea)
    End Sub

    Public Sub New(container As IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    Public ReadOnly Property ClientArea As Panel
        Get
            Return _clientArea
        End Get
    End Property

    Public Property LayoutStyle As NaviLayoutStyle

    Public Property SmallImage As Image
        Get
            Return _smallImage
        End Get
        Set(value As Image)
            _smallImage = value
            If Parent IsNot Nothing Then
                Parent.Invalidate()
            End If
        End Set
    End Property

End Class
End Namespace
