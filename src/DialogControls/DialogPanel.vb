' A user control that handles dialog keys itself: Alt+F4 hides its parent, and Enter clicks the
' focused button; both are reported as handled.
Namespace DialogControls
Partial Friend Class DialogPanel
    Inherits System.Windows.Forms.UserControl

    Dim AxHZSoft1 As Object

    Public Sub New()
        MyBase.New()

        Host.StartupHelper.ahcu()
        onq(Me)
        AxHZSoft1 = Nothing

        'InitializeComponent() 调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub


    Protected Overrides Function ProcessDialogKey(ByVal e As System.Windows.Forms.Keys) As Boolean

        Dim PC As Boolean

        Dim Temp As Boolean
        Dim alt As Boolean
        Dim ctrs As Boolean

        ' Masking with the modifier bits tests for Alt, e.g. Alt+F4 is Keys.Alt Or Keys.F4, and
        ' masking with KeyCode then leaves F4.
        ctrs = (e And Keys.Alt) = Keys.Alt
        If ctrs = True Then
            alt = (e And Keys.KeyCode) = Keys.F4
            If alt = True Then
                ' Needs the control to be placed in a parent.
                Me.Parent.Hide()
                PC = True
                Return PC
            End If
        End If

        ' Modifiers are stripped here, so Shift+Enter also qualifies.
        alt = (e And Keys.KeyCode) = Keys.Return
        If alt = True Then
            Temp = TypeOf Me.ActiveControl Is System.Windows.Forms.Button
            If Temp = True Then
                TryCast(Me.ActiveControl, System.Windows.Forms.Button).PerformClick()
                PC = True
                Return PC
            End If
        End If

        ' Keys not handled above fall through to the standard handling.
        PC = MyBase.ProcessDialogKey(e)
        Return PC
    End Function 'ProcessDialogKey

End Class
End Namespace
