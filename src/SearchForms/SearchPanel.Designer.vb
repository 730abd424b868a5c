Namespace SearchForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.MyTextBox1 = New Global.App.Controls3.CustomTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PngButton1 = New Global.ImageButtons.ImageButton()
        Me.HelpTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource1718
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(197, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(30, 30)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource1738
        Me.Panel3.Controls.Add(Me.MyTextBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(30, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(167, 30)
        Me.Panel3.TabIndex = 2
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyTextBox1.Font = New System.Drawing.Font("Microsoft YaHei UI", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox1.Location = New System.Drawing.Point(3, 6)
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.PromptText = "搜索商品名称"
        Me.MyTextBox1.ShowPrompt = True
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(160, 19)
        Me.MyTextBox1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource1698
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Controls.Add(Me.PngButton1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(30, 30)
        Me.Panel1.TabIndex = 0
        '
        'PngButton1
        '
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource1758
        Me.PngButton1.FocusedImage = Global.App.Imaging.ImageResources.BitmapResource1758
        Me.PngButton1.Caption = "搜索商品名称"
        Me.PngButton1.HoverImage = Global.App.Imaging.ImageResources.BitmapResource1778
        Me.PngButton1.Opacity = 255
        Me.PngButton1.LabelColor = System.Drawing.Color.White
        Me.PngButton1.NormalImage = Global.App.Imaging.ImageResources.BitmapResource1758
        Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PngButton1.Location = New System.Drawing.Point(0, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(30, 30)
        Me.PngButton1.TabIndex = 1
        Me.HelpTip.SetToolTip(Me.PngButton1, "搜索商品名称")
        '
        'SearchPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Name = "SearchPanel"
        Me.Size = New System.Drawing.Size(227, 30)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox1 As Global.App.Controls3.CustomTextBox
    Friend WithEvents PngButton1 As Global.ImageButtons.ImageButton
    Friend WithEvents HelpTip As System.Windows.Forms.ToolTip
End Class
End Namespace
