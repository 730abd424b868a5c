Namespace App.Controls2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlowButton
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (Me.components Is Nothing) Then
                    Me.components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tmrOn = New System.Windows.Forms.Timer(Me.components)
        Me.tmrOut = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'tmrOn
        '
        Me.tmrOn.Interval = 1
        '
        'tmrOut
        '
        Me.tmrOut.Interval = 1
        '
        'GlowButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font(Resources2.ResourceStrings.ahak(2684), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Name = Resources2.ResourceStrings.ahak(39238)
        Me.Size = New System.Drawing.Size(100, 30)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tmrOn As System.Windows.Forms.Timer
    Friend WithEvents tmrOut As System.Windows.Forms.Timer
End Class
End Namespace
