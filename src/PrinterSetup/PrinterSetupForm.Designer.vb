Namespace PrinterSetup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrinterSetupForm
    Inherits System.Windows.Forms.Form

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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.MyComboBox1 = New Global.ComboWidgets.SearchComboBox
        Me.MyTextBox5 = New Global.App.Controls3.CustomTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.MyTextBox4 = New Global.App.Controls3.CustomTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.MyTextBox3 = New Global.App.Controls3.CustomTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MyTextBox2 = New Global.App.Controls3.CustomTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.MyTextBox1 = New Global.App.Controls3.CustomTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 249)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(397, 48)
        Me.Panel2.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.Image = Global.App.Imaging.ImageResources.BitmapResource2004()
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(232, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 29)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "投诉"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = Global.App.Imaging.ImageResources.BitmapResource2032()
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(117, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 29)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "取消"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.MyComboBox1)
        Me.Panel3.Controls.Add(Me.MyTextBox5)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.MyTextBox4)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.MyTextBox3)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.MyTextBox2)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.MyTextBox1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(397, 249)
        Me.Panel3.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(59, 205)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "快递缩"
        '
        'MyComboBox1
        '
        Me.MyComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MyComboBox1.FormattingEnabled = True
        Me.MyComboBox1.Location = New System.Drawing.Point(118, 201)
        Me.MyComboBox1.Name = "MyComboBox1"
        Me.MyComboBox1.HintText = ""
        Me.MyComboBox1.Size = New System.Drawing.Size(200, 20)
        Me.MyComboBox1.TabIndex = 10
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Location = New System.Drawing.Point(118, 163)
        Me.MyTextBox5.MaxLength = 200
        Me.MyTextBox5.Name = "MyTextBox5"
        Me.MyTextBox5.PromptText = ""
        Me.MyTextBox5.CustomMenuEnabled = True
        Me.MyTextBox5.Size = New System.Drawing.Size(200, 21)
        Me.MyTextBox5.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(59, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "订单链"
        '
        'MyTextBox4
        '
        Me.MyTextBox4.Location = New System.Drawing.Point(118, 128)
        Me.MyTextBox4.MaxLength = 200
        Me.MyTextBox4.Name = "MyTextBox4"
        Me.MyTextBox4.PromptText = ""
        Me.MyTextBox4.CustomMenuEnabled = True
        Me.MyTextBox4.Size = New System.Drawing.Size(200, 21)
        Me.MyTextBox4.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(59, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "投诉量"
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(118, 93)
        Me.MyTextBox3.MaxLength = 200
        Me.MyTextBox3.Name = "MyTextBox3"
        Me.MyTextBox3.PromptText = ""
        Me.MyTextBox3.CustomMenuEnabled = True
        Me.MyTextBox3.Size = New System.Drawing.Size(200, 21)
        Me.MyTextBox3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(59, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "微信ID"
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(118, 58)
        Me.MyTextBox2.MaxLength = 200
        Me.MyTextBox2.Name = "MyTextBox2"
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(200, 21)
        Me.MyTextBox2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(59, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "手机号"
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(118, 23)
        Me.MyTextBox1.MaxLength = 100
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.PromptText = ""
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(200, 21)
        Me.MyTextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(59, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "报警单号"
        '
        'PrinterSetupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 297)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "添加投诉"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "添加投诉"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox1 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MyComboBox1 As Global.ComboWidgets.SearchComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
End Namespace
