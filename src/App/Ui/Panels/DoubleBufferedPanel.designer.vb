Namespace App.Ui.Panels
    Partial Friend Class DoubleBufferedPanel : Inherits Panel
        Public Sub New()
            MyBase.New()
            PrepareControl(Me)
            Me.SetStyle(ControlStyles.DoubleBuffer, True)
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.UpdateStyles()
        End Sub
        '优化事件控件的鼠标移出事件
        Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
            '添加控件代替MouseLeave事件，确保控件占用父窗体画布时不执行父窗体的MouseLeave事件
            Dim Control01 As Control = e.Control
            AddHandler Control01.MouseLeave, AddressOf HandleChildMouseLeave
            MyBase.OnControlAdded(e)
        End Sub
        ''' <summary>
        ''' 控件代替MouseLeave事件
        ''' </summary>
        Public Sub HandleChildMouseLeave(e As Object, o As EventArgs)
            Dim m_RectDropDownControl As Rectangle = Rectangle.Empty
            '获取面板在屏幕上的矩形
            m_RectDropDownControl = Me.RectangleToScreen(Me.ClientRectangle)
            '如果鼠标不在面板矩形中，则触发面板的 MouseLeave 事件
            If Not m_RectDropDownControl.Contains(Control.MousePosition) Then
                MyBase.OnMouseLeave(o)
            End If
        End Sub
        '通过事件驱动优化
        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            Dim m_RectScrn As Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
            If Not m_RectScrn.Contains(Control.MousePosition) Then
                MyBase.OnMouseLeave(e)
            End If
        End Sub
    End Class
End Namespace
