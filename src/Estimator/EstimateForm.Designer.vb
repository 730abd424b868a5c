Namespace Estimator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EstimateForm
    Inherits ae.BaseForm

    'Form 重写 Dispose，以清理组件列表。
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MyPanel1 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel11 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.MyPanel10 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.MyTextBox2 = New App.Controls3.CustomTextBox()
        Me.MyPanel9 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.MyTextBox1 = New App.Controls3.CustomTextBox()
        Me.MyPanel8 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MyPanel7 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MyPanel6 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MyPanel5 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MyPanel4 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MyPanel3 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MyPanel2 = New App.Ui.Panels.DoubleBufferedPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel11.SuspendLayout()
        Me.MyPanel10.SuspendLayout()
        Me.MyPanel9.SuspendLayout()
        Me.MyPanel8.SuspendLayout()
        Me.MyPanel7.SuspendLayout()
        Me.MyPanel6.SuspendLayout()
        Me.MyPanel5.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = App.Imaging.ImageResources.BitmapResource790()
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(804, 51)
        Me.Button1.Name = hh.ResourceStrings.ahak(32946)
        Me.Button1.Size = New System.Drawing.Size(69, 63)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = hh.ResourceStrings.ahak(36416)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MyPanel1
        '
        Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel1.Controls.Add(Me.Label10)
        Me.MyPanel1.Controls.Add(Me.Label9)
        Me.MyPanel1.Controls.Add(Me.Label8)
        Me.MyPanel1.Controls.Add(Me.Label7)
        Me.MyPanel1.Controls.Add(Me.Label6)
        Me.MyPanel1.Controls.Add(Me.Label5)
        Me.MyPanel1.Controls.Add(Me.Label4)
        Me.MyPanel1.Controls.Add(Me.Label3)
        Me.MyPanel1.Controls.Add(Me.Label2)
        Me.MyPanel1.Controls.Add(Me.Label1)
        Me.MyPanel1.Location = New System.Drawing.Point(12, 51)
        Me.MyPanel1.Name = hh.ResourceStrings.ahak(21840)
        Me.MyPanel1.Size = New System.Drawing.Size(788, 27)
        Me.MyPanel1.TabIndex = 31
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(721, 8)
        Me.Label10.Name = hh.ResourceStrings.ahak(33332)
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = hh.ResourceStrings.ahak(34516)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(615, 8)
        Me.Label9.Name = hh.ResourceStrings.ahak(21286)
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = hh.ResourceStrings.ahak(36432)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(437, 8)
        Me.Label8.Name = hh.ResourceStrings.ahak(19930)
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = hh.ResourceStrings.ahak(36444)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(525, 8)
        Me.Label7.Name = hh.ResourceStrings.ahak(19878)
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = hh.ResourceStrings.ahak(33382)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(384, 8)
        Me.Label6.Name = hh.ResourceStrings.ahak(12830)
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = hh.ResourceStrings.ahak(33446)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(325, 8)
        Me.Label5.Name = hh.ResourceStrings.ahak(3404)
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = hh.ResourceStrings.ahak(33454)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(266, 8)
        Me.Label4.Name = hh.ResourceStrings.ahak(3346)
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = hh.ResourceStrings.ahak(33462)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(207, 8)
        Me.Label3.Name = hh.ResourceStrings.ahak(3254)
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = hh.ResourceStrings.ahak(33470)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(148, 8)
        Me.Label2.Name = hh.ResourceStrings.ahak(3420)
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = hh.ResourceStrings.ahak(33478)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = hh.ResourceStrings.ahak(3314)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = hh.ResourceStrings.ahak(33486)
        '
        'MyPanel11
        '
        Me.MyPanel11.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel11.Controls.Add(Me.Label18)
        Me.MyPanel11.Location = New System.Drawing.Point(711, 79)
        Me.MyPanel11.Name = hh.ResourceStrings.ahak(36454)
        Me.MyPanel11.Size = New System.Drawing.Size(89, 34)
        Me.MyPanel11.TabIndex = 41
        '
        'Label18
        '
        Me.Label18.AutoEllipsis = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font(hh.ResourceStrings.ahak(3246), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = hh.ResourceStrings.ahak(34002)
        Me.Label18.Size = New System.Drawing.Size(89, 34)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = hh.ResourceStrings.ahak(36476)
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel10
        '
        Me.MyPanel10.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel10.Controls.Add(Me.MyTextBox2)
        Me.MyPanel10.Location = New System.Drawing.Point(607, 79)
        Me.MyPanel10.Name = hh.ResourceStrings.ahak(36486)
        Me.MyPanel10.Size = New System.Drawing.Size(101, 34)
        Me.MyPanel10.TabIndex = 40
        '
        'MyTextBox2
        '
        Me.MyTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyTextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyTextBox2.Font = New System.Drawing.Font(hh.ResourceStrings.ahak(3246), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox2.Location = New System.Drawing.Point(0, 0)
        Me.MyTextBox2.MaxLength = 10
        Me.MyTextBox2.Name = hh.ResourceStrings.ahak(12856)
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(101, 34)
        Me.MyTextBox2.TabIndex = 1
        Me.MyTextBox2.Text = hh.ResourceStrings.ahak(7520)
        Me.MyTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextBox2.DataType = App.Controls3.CustomTextBox.TextDataType.Key
        '
        'MyPanel9
        '
        Me.MyPanel9.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel9.Controls.Add(Me.MyTextBox1)
        Me.MyPanel9.Location = New System.Drawing.Point(503, 79)
        Me.MyPanel9.Name = hh.ResourceStrings.ahak(36508)
        Me.MyPanel9.Size = New System.Drawing.Size(101, 34)
        Me.MyPanel9.TabIndex = 39
        '
        'MyTextBox1
        '
        Me.MyTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyTextBox1.Font = New System.Drawing.Font(hh.ResourceStrings.ahak(3246), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.MyTextBox1.MaxLength = 10
        Me.MyTextBox1.Name = hh.ResourceStrings.ahak(12662)
        Me.MyTextBox1.PromptText = ""
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(101, 34)
        Me.MyTextBox1.TabIndex = 0
        Me.MyTextBox1.Text = hh.ResourceStrings.ahak(36476)
        Me.MyTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextBox1.DataType = App.Controls3.CustomTextBox.TextDataType.Num
        '
        'MyPanel8
        '
        Me.MyPanel8.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel8.Controls.Add(Me.Label17)
        Me.MyPanel8.Location = New System.Drawing.Point(444, 79)
        Me.MyPanel8.Name = hh.ResourceStrings.ahak(36528)
        Me.MyPanel8.Size = New System.Drawing.Size(56, 34)
        Me.MyPanel8.TabIndex = 38
        '
        'Label17
        '
        Me.Label17.AutoEllipsis = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font(hh.ResourceStrings.ahak(3246), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = hh.ResourceStrings.ahak(33984)
        Me.Label17.Size = New System.Drawing.Size(56, 34)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = hh.ResourceStrings.ahak(7520)
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel7
        '
        Me.MyPanel7.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel7.Controls.Add(Me.Label16)
        Me.MyPanel7.Location = New System.Drawing.Point(385, 79)
        Me.MyPanel7.Name = hh.ResourceStrings.ahak(36548)
        Me.MyPanel7.Size = New System.Drawing.Size(56, 34)
        Me.MyPanel7.TabIndex = 37
        '
        'Label16
        '
        Me.Label16.AutoEllipsis = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = hh.ResourceStrings.ahak(33016)
        Me.Label16.Size = New System.Drawing.Size(56, 34)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = hh.ResourceStrings.ahak(33446)
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel6
        '
        Me.MyPanel6.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel6.Controls.Add(Me.Label15)
        Me.MyPanel6.Location = New System.Drawing.Point(326, 79)
        Me.MyPanel6.Name = hh.ResourceStrings.ahak(36568)
        Me.MyPanel6.Size = New System.Drawing.Size(56, 34)
        Me.MyPanel6.TabIndex = 36
        '
        'Label15
        '
        Me.Label15.AutoEllipsis = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = hh.ResourceStrings.ahak(33122)
        Me.Label15.Size = New System.Drawing.Size(56, 34)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = hh.ResourceStrings.ahak(33454)
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel5
        '
        Me.MyPanel5.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel5.Controls.Add(Me.Label14)
        Me.MyPanel5.Location = New System.Drawing.Point(267, 79)
        Me.MyPanel5.Name = hh.ResourceStrings.ahak(36588)
        Me.MyPanel5.Size = New System.Drawing.Size(56, 34)
        Me.MyPanel5.TabIndex = 35
        '
        'Label14
        '
        Me.Label14.AutoEllipsis = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = hh.ResourceStrings.ahak(33068)
        Me.Label14.Size = New System.Drawing.Size(56, 34)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = hh.ResourceStrings.ahak(33462)
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel4
        '
        Me.MyPanel4.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel4.Controls.Add(Me.Label13)
        Me.MyPanel4.Location = New System.Drawing.Point(208, 79)
        Me.MyPanel4.Name = hh.ResourceStrings.ahak(36608)
        Me.MyPanel4.Size = New System.Drawing.Size(56, 34)
        Me.MyPanel4.TabIndex = 34
        '
        'Label13
        '
        Me.Label13.AutoEllipsis = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = hh.ResourceStrings.ahak(33174)
        Me.Label13.Size = New System.Drawing.Size(56, 34)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = hh.ResourceStrings.ahak(33470)
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel3
        '
        Me.MyPanel3.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel3.Controls.Add(Me.Label12)
        Me.MyPanel3.Location = New System.Drawing.Point(149, 79)
        Me.MyPanel3.Name = hh.ResourceStrings.ahak(36628)
        Me.MyPanel3.Size = New System.Drawing.Size(56, 34)
        Me.MyPanel3.TabIndex = 33
        '
        'Label12
        '
        Me.Label12.AutoEllipsis = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = hh.ResourceStrings.ahak(33226)
        Me.Label12.Size = New System.Drawing.Size(56, 34)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = hh.ResourceStrings.ahak(33478)
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel2.Controls.Add(Me.Label11)
        Me.MyPanel2.Location = New System.Drawing.Point(14, 79)
        Me.MyPanel2.Name = hh.ResourceStrings.ahak(36648)
        Me.MyPanel2.Size = New System.Drawing.Size(132, 34)
        Me.MyPanel2.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.AutoEllipsis = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = hh.ResourceStrings.ahak(33280)
        Me.Label11.Size = New System.Drawing.Size(132, 34)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = hh.ResourceStrings.ahak(33486)
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EstimateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.ClientSize = New System.Drawing.Size(885, 139)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MyPanel11)
        Me.Controls.Add(Me.MyPanel10)
        Me.Controls.Add(Me.MyPanel9)
        Me.Controls.Add(Me.MyPanel8)
        Me.Controls.Add(Me.MyPanel7)
        Me.Controls.Add(Me.MyPanel6)
        Me.Controls.Add(Me.MyPanel5)
        Me.Controls.Add(Me.MyPanel4)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = hh.ResourceStrings.ahak(36668)
        Me.Movable = False
        Me.Text = hh.ResourceStrings.ahak(36668)
        Me.Controls.SetChildIndex(Me.MyPanel1, 0)
        Me.Controls.SetChildIndex(Me.MyPanel2, 0)
        Me.Controls.SetChildIndex(Me.MyPanel3, 0)
        Me.Controls.SetChildIndex(Me.MyPanel4, 0)
        Me.Controls.SetChildIndex(Me.MyPanel5, 0)
        Me.Controls.SetChildIndex(Me.MyPanel6, 0)
        Me.Controls.SetChildIndex(Me.MyPanel7, 0)
        Me.Controls.SetChildIndex(Me.MyPanel8, 0)
        Me.Controls.SetChildIndex(Me.MyPanel9, 0)
        Me.Controls.SetChildIndex(Me.MyPanel10, 0)
        Me.Controls.SetChildIndex(Me.MyPanel11, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.MyPanel11.ResumeLayout(False)
        Me.MyPanel10.ResumeLayout(False)
        Me.MyPanel10.PerformLayout()
        Me.MyPanel9.ResumeLayout(False)
        Me.MyPanel9.PerformLayout()
        Me.MyPanel8.ResumeLayout(False)
        Me.MyPanel7.ResumeLayout(False)
        Me.MyPanel6.ResumeLayout(False)
        Me.MyPanel5.ResumeLayout(False)
        Me.MyPanel4.ResumeLayout(False)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MyPanel1 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyPanel11 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents MyPanel10 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents MyPanel9 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents MyPanel8 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents MyPanel7 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MyPanel6 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MyPanel5 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MyPanel4 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MyPanel3 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MyPanel2 As App.Ui.Panels.DoubleBufferedPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
End Namespace
