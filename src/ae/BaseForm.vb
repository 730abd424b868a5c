Namespace ae
''' <summary>
''' The base of the program's skinned dialogs. It adds the members that the dialogs set:
''' Movable (drag the form by its surface), Resizable (also written ahjr), StyleEnabled and a
''' BorderStyle that stands for the form's FormBorderStyle.
''' </summary>
Public Class BaseForm
    Inherits Form

    Private _movable As Boolean = True
    Private _resizable As Boolean = True
    Private _dragStart As Point
    Private _dragging As Boolean

    Public Property Movable As Boolean
        Get
            Return _movable
        End Get
        Set(value As Boolean)
            _movable = value
        End Set
    End Property

    Public Property Resizable As Boolean
        Get
            Return _resizable
        End Get
        Set(value As Boolean)
            _resizable = value
            If Not value AndAlso MyBase.FormBorderStyle = FormBorderStyle.Sizable Then MyBase.FormBorderStyle = FormBorderStyle.FixedSingle
        End Set
    End Property

    Public Property ahjr As Boolean
        Get
            Return Resizable
        End Get
        Set(value As Boolean)
            Resizable = value
        End Set
    End Property

    Public Property StyleEnabled As Boolean = True

    Public Shadows Property BorderStyle As FormBorderStyle
        Get
            Return MyBase.FormBorderStyle
        End Get
        Set(value As FormBorderStyle)
            MyBase.FormBorderStyle = value
        End Set
    End Property

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        _dragging = _movable AndAlso e.Button = MouseButtons.Left AndAlso WindowState <> FormWindowState.Maximized
        _dragStart = e.Location
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If _dragging AndAlso e.Button = MouseButtons.Left Then
            Location = New Point(Location.X + e.X - _dragStart.X, Location.Y + e.Y - _dragStart.Y)
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        _dragging = False
    End Sub

End Class
End Namespace
