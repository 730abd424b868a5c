' Turns a label into a box that can be dragged by its body and resized from its bottom-right
' corner with the left mouse button, and removed through its right-click menu. Mouse-down records
' the grab point and notifies the host object by a late-bound call. Two mouse-move handlers share
' the Zone state: one moves or resizes the label using the zone left by the previous move event,
' and the other then updates the zone and cursor for the pointer's current position. Mouse-up ends
' the gesture, and the many small shared helpers are thin casts onto WinForms members.
Imports Microsoft.VisualBasic.CompilerServices

Namespace Sizing
Partial Friend Class ResizableLabel
    Inherits Label
    ''' <summary>
    ''' Gesture flags, cleared on every left press and release; once a move or resize sets one of
    ''' them during a press, the other branch's guard stays blocked until they are cleared again.
    ''' </summary>
    Dim _isMoving As Boolean
    Dim _isResizing As Boolean
    '拖动起始点
    Dim _startX As Short
    Dim _startY As Short
    Dim _reserved As Short
    '右键菜单
    Dim _deleteMenuItem, _contextMenu As Object
    ''' <summary>
    ''' Receives a late-bound call with this label as its only argument on each mouse-down, so it
    ''' must expose a member with the resource-string name that accepts one argument.
    ''' </summary>
    Public _hostControl As Object
    '当前的调整区域
    Dim _zone As ResizeZone
    ''' <summary>
    ''' Only a left press resets the grab point and flags, but focus and the host call happen for
    ''' any button.
    ''' </summary>
    Private Sub ResizableLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If GetButton(e) = System.Windows.Forms.MouseButtons.Left Then
            _startX = CShort(GetX(e))
            _startY = CShort(GetY(e))
            _isMoving = False
            _isResizing = False
        End If
        ' Any exception from focusing or from the late-bound call is discarded, so a host that is
        ' Nothing or lacks the member leaves the press otherwise unaffected.
        Try
            FocusControl(Me)
            InvokeByName(Me._hostControl, Nothing, Resources2.ResourceStrings.ahak(36814), New Object() {Me}, Nothing, Nothing, Nothing, True)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Acts on the zone set by the previous mouse-move event, because this handler is attached
    ''' before the zone handler.
    ''' </summary>
    Private Sub ResizableLabel_MouseMoveDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim newLocation As Point
        Dim newSize As Size
        If Zone = ResizeZone.None Then
            '移动
            _isMoving = True
            newLocation = New Point
            ' The grab point is not updated while moving, because the label moves with the
            ' pointer. Grabbed at local (20,10) with the pointer now at (25,12), the label shifts
            ' by (5,2), which brings the pointer back near local (20,10) for the next event.
            If GetButton(e) = System.Windows.Forms.MouseButtons.Left And _isMoving And Not _isResizing Then
                newLocation.X = GetLocation(sender).X + (GetX(e) - _startX)
                newLocation.Y = GetLocation(sender).Y + (GetY(e) - _startY)
                SetLocation(sender, newLocation)
            End If
        Else
            '修改大小
            _isResizing = True
            ' The grab point is updated after each step, because the label's origin stays put and
            ' each delta must be measured from the last event. Width 130 with startX 128 and the
            ' pointer at 133 gives width 135 and startX 133.
            If GetButton(e) = System.Windows.Forms.MouseButtons.Left And Not _isMoving And _isResizing Then
                ' Each dimension changes only if the result stays above 10. Width 12 with a delta
                ' of -5 would give 7, so 12 is kept while the height may still change.
                If GetSize(sender).Width + (GetX(e) - _startX) > 10 Then
                    newSize.Width = GetSize(sender).Width + (GetX(e) - _startX)
                Else
                    newSize.Width = GetSize(sender).Width
                End If
                If GetSize(sender).Height + (GetY(e) - _startY) > 10 Then
                    newSize.Height = GetSize(sender).Height + (GetY(e) - _startY)
                Else
                    newSize.Height = GetSize(sender).Height
                End If
                SetSize(sender, newSize)
                _startX = CShort(GetX(e))
                _startY = CShort(GetY(e))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Setting Zone to None also restores the SizeAll cursor until the zone handler picks a new
    ''' zone.
    ''' </summary>
    Private Sub ResizableLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If GetButton(e) = System.Windows.Forms.MouseButtons.Left Then
            _isMoving = False
            _isResizing = False
            Zone = ResizeZone.None
        End If
    End Sub
    Public Sub New()
        ' Called before any handler is attached; what it and the next call do to the label is not
        ' visible here.
        RunStartupTask()
        lyk(Me)
        AddMouseDownHandler(Me, New MouseEventHandler(AddressOf Me.ResizableLabel_MouseDown))
        AddMouseMoveHandler(Me, New MouseEventHandler(AddressOf Me.ResizableLabel_MouseMoveDrag))
        AddMouseUpHandler(Me, New MouseEventHandler(AddressOf Me.ResizableLabel_MouseUp))
        ' This second MouseMove handler is attached after the drag handler, so on each event the
        ' drag handler runs with the zone that this handler set on the previous event.
        AddMouseMoveHandler(Me, New MouseEventHandler(AddressOf Me.ResizableLabel_MouseMoveZone))
        _contextMenu = New ContextMenuStrip
        _zone = ResizeZone.None
        SetBackColor(Me, GetHighlightColor())
        SetCursor(Me, GetMoveCursor())
        ' Sets a 130 by 25 starting size; AutoSize is turned off at the end of the constructor, so
        ' text changes do not resize the box.
        ApplyFixedSize(Me, New Size(130, 25))
        SetTextAlign(Me, ContentAlignment.MiddleLeft)
        _deleteMenuItem = New ToolStripMenuItem
        SetItemName(_deleteMenuItem, Resources2.ResourceStrings.ahak(36850))
        SetItemText(_deleteMenuItem, Resources2.ResourceStrings.ahak(36892))
        ' The menu is cleared and then given its single delete item before being attached to the
        ' label.
        ClearItems(GetItems(_contextMenu))
        AddClickHandler(_deleteMenuItem, New EventHandler(AddressOf Me.DeleteMenuItem_Click))
        AddItem(GetItems(_contextMenu), _deleteMenuItem)
        SetContextMenu(Me, _contextMenu)
        SetAutoSize(Me, False)
    End Sub
    ''' <summary>
    ''' Clears the text and then disposes the label; disposing a WinForms control also removes it
    ''' from its parent's Controls collection.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetLabelText(Me, "")
        DisposeComponent(Me)
    End Sub
    ''' <summary>
    ''' Setting a zone also sets the matching resize cursor; opposite sides and corners share one
    ''' cursor, and None or any unlisted value gets SizeAll.
    ''' </summary>
    Public Property Zone() As ResizeZone
        Get
            Return _zone
        End Get
        Set(ByVal value As ResizeZone)
            _zone = value
            Select Case value
                Case ResizeZone.Left
                    SetCursor(Me, GetHorizontalResizeCursor())
                Case ResizeZone.TopLeft
                    SetCursor(Me, GetForwardDiagonalCursor())
                Case ResizeZone.Top
                    SetCursor(Me, GetVerticalResizeCursor())
                Case ResizeZone.TopRight
                    SetCursor(Me, GetBackDiagonalCursor())
                Case ResizeZone.Right
                    SetCursor(Me, GetHorizontalResizeCursor())
                Case ResizeZone.BottomRight
                    SetCursor(Me, GetForwardDiagonalCursor())
                Case ResizeZone.Bottom
                    SetCursor(Me, GetVerticalResizeCursor())
                Case ResizeZone.BottomLeft
                    SetCursor(Me, GetBackDiagonalCursor())
                Case Else
                    SetCursor(Me, GetMoveCursor())
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Uses a 6-pixel band inside each edge. On a 130x25 label, (127,22) falls in the bottom-right
    ''' band and selects BottomRight, (3,12) falls in the left band and keeps the current zone, and
    ''' (60,12) selects None.
    ''' </summary>
    Private Sub ResizableLabel_MouseMoveZone(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        '只有右下角切换为调整大小，其余边缘保持当前区域
        If GetMouseLocation(e).X < 6 And GetMouseLocation(e).Y < 6 Then
        ElseIf GetMouseLocation(e).X < 6 And GetMouseLocation(e).Y > GetHeight(Me) - 6 Then
        ElseIf GetMouseLocation(e).X > GetWidth(Me) - 6 And GetMouseLocation(e).Y > GetHeight(Me) - 6 Then
            Zone = ResizeZone.BottomRight
        ElseIf GetMouseLocation(e).X > GetWidth(Me) - 6 And GetMouseLocation(e).Y < 6 Then
        ElseIf GetMouseLocation(e).X < 6 Then
        ElseIf GetMouseLocation(e).X > GetWidth(Me) - 6 Then
        ElseIf GetMouseLocation(e).Y < 6 Then
        ElseIf GetMouseLocation(e).Y > GetHeight(Me) - 6 Then
        Else
            Zone = ResizeZone.None
        End If
    End Sub
    ''' <summary>
    ''' Every helper below casts its Object argument to the needed WinForms type, so an argument of
    ''' the wrong type throws InvalidCastException.
    ''' </summary>
    Friend Shared Function GetButton(ByVal e As Object) As System.Windows.Forms.MouseButtons
        Return DirectCast(e, MouseEventArgs).Button
    End Function
    Friend Shared Function GetX(ByVal e As Object) As Integer
        Return DirectCast(e, MouseEventArgs).X
    End Function
    Friend Shared Function GetY(ByVal e As Object) As Integer
        Return DirectCast(e, MouseEventArgs).Y
    End Function
    Friend Shared Function FocusControl(ByVal e As Object) As Boolean
        Return DirectCast(e, Control).Focus()
    End Function
    ''' <summary>
    ''' Resolves the member by name at run time through the Visual Basic late binder, so the host's
    ''' type is not fixed at compile time.
    ''' </summary>
    Friend Shared Function InvokeByName(ByVal target As Object, ByVal targetType As System.Type, ByVal memberName As Object, ByVal args As Object, ByVal argNames As Object, ByVal typeArgs As Object, ByVal copyBack As Object, ByVal ignoreReturn As Boolean) As Object
        Return NewLateBinding.LateCall(target, targetType, CStr(memberName), DirectCast(args, Object()), DirectCast(argNames, String()), DirectCast(typeArgs, System.Type()), DirectCast(copyBack, Boolean()), ignoreReturn)
    End Function
    Friend Shared Function GetLocation(ByVal e As Object) As Point
        Return DirectCast(e, Control).Location
    End Function
    Friend Shared Sub SetLocation(ByVal e As Object, ByVal o As Point)
        DirectCast(e, Control).Location = o
    End Sub
    Friend Shared Function GetSize(ByVal e As Object) As Size
        Return DirectCast(e, Control).Size
    End Function
    Friend Shared Sub SetSize(ByVal e As Object, ByVal o As Size)
        DirectCast(e, Control).Size = o
    End Sub
    Friend Shared Sub RunStartupTask()
        Host.StartupHelper.ahcu()
    End Sub
    Friend Shared Sub AddMouseDownHandler(ByVal e As Object, ByVal o As Object)
        AddHandler DirectCast(e, Control).MouseDown, DirectCast(o, MouseEventHandler)
    End Sub
    Friend Shared Sub AddMouseMoveHandler(ByVal e As Object, ByVal o As Object)
        AddHandler DirectCast(e, Control).MouseMove, DirectCast(o, MouseEventHandler)
    End Sub
    Friend Shared Sub AddMouseUpHandler(ByVal e As Object, ByVal o As Object)
        AddHandler DirectCast(e, Control).MouseUp, DirectCast(o, MouseEventHandler)
    End Sub
    Friend Shared Function GetHighlightColor() As Color
        Return Color.Tomato
    End Function
    Friend Shared Sub SetBackColor(ByVal e As Object, ByVal o As Color)
        DirectCast(e, Control).BackColor = o
    End Sub
    Friend Shared Function GetMoveCursor() As Object
        Return System.Windows.Forms.Cursors.SizeAll
    End Function
    Friend Shared Sub SetCursor(ByVal e As Object, ByVal o As Object)
        DirectCast(e, Control).Cursor = DirectCast(o, System.Windows.Forms.Cursor)
    End Sub
    ''' <summary>
    ''' Sets the same Size property as SetSize.
    ''' </summary>
    Friend Shared Sub ApplyFixedSize(ByVal e As Object, ByVal o As Size)
        DirectCast(e, Control).Size = o
    End Sub
    Friend Shared Sub SetTextAlign(ByVal e As Object, ByVal o As ContentAlignment)
        DirectCast(e, Label).TextAlign = o
    End Sub
    Friend Shared Sub SetItemName(ByVal e As Object, ByVal o As Object)
        DirectCast(e, ToolStripItem).Name = CStr(o)
    End Sub
    Friend Shared Sub SetItemText(ByVal e As Object, ByVal o As Object)
        DirectCast(e, ToolStripItem).Text = CStr(o)
    End Sub
    Friend Shared Function GetItems(ByVal e As Object) As Object
        Return DirectCast(e, ToolStrip).Items
    End Function
    Friend Shared Sub ClearItems(ByVal e As Object)
        DirectCast(e, ToolStripItemCollection).Clear()
    End Sub
    Friend Shared Sub AddClickHandler(ByVal e As Object, ByVal o As Object)
        AddHandler DirectCast(e, ToolStripItem).Click, DirectCast(o, EventHandler)
    End Sub
    Friend Shared Function AddItem(ByVal e As Object, ByVal o As Object) As Integer
        Return DirectCast(e, ToolStripItemCollection).Add(DirectCast(o, ToolStripItem))
    End Function
    Friend Shared Sub SetContextMenu(ByVal e As Object, ByVal o As Object)
        DirectCast(e, Control).ContextMenuStrip = DirectCast(o, ContextMenuStrip)
    End Sub
    Friend Shared Sub SetAutoSize(ByVal e As Object, ByVal o As Boolean)
        DirectCast(e, Label).AutoSize = o
    End Sub
    Friend Shared Sub SetLabelText(ByVal e As Object, ByVal o As Object)
        DirectCast(e, Label).Text = CStr(o)
    End Sub
    ''' <summary>
    ''' Dispose runs on this label, so nothing should use the instance after the delete item's
    ''' handler returns.
    ''' </summary>
    Friend Shared Sub DisposeComponent(ByVal e As Object)
        DirectCast(e, System.ComponentModel.Component).Dispose()
    End Sub
    Friend Shared Function GetHorizontalResizeCursor() As Object
        Return System.Windows.Forms.Cursors.SizeWE
    End Function
    Friend Shared Function GetVerticalResizeCursor() As Object
        Return System.Windows.Forms.Cursors.SizeNS
    End Function
    Friend Shared Function GetBackDiagonalCursor() As Object
        Return System.Windows.Forms.Cursors.SizeNESW
    End Function
    Friend Shared Function GetForwardDiagonalCursor() As Object
        Return System.Windows.Forms.Cursors.SizeNWSE
    End Function
    ''' <summary>
    ''' Returns the pointer position relative to the label's top-left corner, the same coordinates
    ''' that GetWidth and GetHeight are compared against.
    ''' </summary>
    Friend Shared Function GetMouseLocation(ByVal e As Object) As Point
        Return DirectCast(e, MouseEventArgs).Location
    End Function
    Friend Shared Function GetHeight(ByVal e As Object) As Integer
        Return DirectCast(e, Control).Height
    End Function
    Friend Shared Function GetWidth(ByVal e As Object) As Integer
        Return DirectCast(e, Control).Width
    End Function
End Class
End Namespace
