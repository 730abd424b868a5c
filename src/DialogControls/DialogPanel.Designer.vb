Option Strict Off
Option Explicit On

Namespace DialogControls
Partial Class DialogPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso AxHZSoft1 IsNot Nothing Then
            DirectCast(AxHZSoft1, IDisposable).Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'DialogPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "mp"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.Size = New System.Drawing.Size(40, 32)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
