Namespace DatabaseRepairTool
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RepairForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MyPanel3 = New App.Ui.Panels.DoubleBufferedPanel
        Me.MyPanel5 = New App.Ui.Panels.DoubleBufferedPanel
        Me.CrystalButton1 = New App.Controls2.GlowButton
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.MyPanel4 = New App.Ui.Panels.DoubleBufferedPanel
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.MyPanel2 = New App.Ui.Panels.DoubleBufferedPanel
        Me.MyPanel1 = New App.Ui.Panels.DoubleBufferedPanel
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel5.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.MyPanel5)
        Me.MyPanel3.Controls.Add(Me.MyPanel4)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(73, 0)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New System.Drawing.Size(405, 311)
        Me.MyPanel3.TabIndex = 54
        '
        'MyPanel5
        '
        Me.MyPanel5.Controls.Add(Me.CrystalButton1)
        Me.MyPanel5.Controls.Add(Me.Splitter1)
        Me.MyPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel5.Location = New System.Drawing.Point(0, 133)
        Me.MyPanel5.Name = "MyPanel5"
        Me.MyPanel5.Size = New System.Drawing.Size(405, 178)
        Me.MyPanel5.TabIndex = 52
        '
        'CrystalButton1
        '
        Me.CrystalButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.AccentColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.CaptionText = "开始查询"
        Me.CrystalButton1.GradientAlpha = 192
        Me.CrystalButton1.MaxAlpha = 255
        Me.CrystalButton1.BorderAlpha = 255
        Me.CrystalButton1.BorderColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(265, 120)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = "CrystalButton1"
        Me.CrystalButton1.Size = New System.Drawing.Size(138, 40)
        Me.CrystalButton1.TabIndex = 5
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(405, 3)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'MyPanel4
        '
        Me.MyPanel4.Controls.Add(Me.CheckBox2)
        Me.MyPanel4.Controls.Add(Me.Label1)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel4.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel4.Name = "MyPanel4"
        Me.MyPanel4.Size = New System.Drawing.Size(405, 133)
        Me.MyPanel4.TabIndex = 51
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(3, 47)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox2.TabIndex = 46
        Me.CheckBox2.Text = "压缩数据库后测试连接"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(0, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(405, 35)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "说明："
        '
        'MyPanel2
        '
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.MyPanel2.Location = New System.Drawing.Point(478, 0)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(73, 311)
        Me.MyPanel2.TabIndex = 53
        '
        'MyPanel1
        '
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(73, 311)
        Me.MyPanel1.TabIndex = 52
        '
        'RepairForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(551, 311)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = "WC_DatabaseRepair33"
        Me.Text = "WC_DatabaseRepair33"
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel5.ResumeLayout(False)
        Me.MyPanel4.ResumeLayout(False)
        Me.MyPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPanel3 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents MyPanel5 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents CrystalButton1 As App.Controls2.GlowButton
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel4 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyPanel2 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents MyPanel1 As App.Ui.Panels.DoubleBufferedPanel
End Class
End Namespace
