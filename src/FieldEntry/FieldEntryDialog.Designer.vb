Namespace FieldEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldEntryDialog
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

    '为 Windows 窗体设计器所必需的

    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MyTextBox15 = New App.Controls3.CustomTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MyTextBox13 = New App.Controls3.CustomTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MyTextBox14 = New App.Controls3.CustomTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MyTextBox12 = New App.Controls3.CustomTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MyTextBox11 = New App.Controls3.CustomTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MyTextBox10 = New App.Controls3.CustomTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MyTextBox9 = New App.Controls3.CustomTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MyTextBox8 = New App.Controls3.CustomTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MyTextBox7 = New App.Controls3.CustomTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MyTextBox6 = New App.Controls3.CustomTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MyTextBox5 = New App.Controls3.CustomTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyTextBox4 = New App.Controls3.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MyTextBox3 = New App.Controls3.CustomTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New App.Controls3.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New App.Controls3.CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(369, 362)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 29)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "载入备份文件"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(263, 362)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 29)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "备份数据"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MyTextBox15
        '
        Me.MyTextBox15.Location = New System.Drawing.Point(89, 321)
        Me.MyTextBox15.Name = "MyTextBox15"
        Me.MyTextBox15.ReadOnly = True
        Me.MyTextBox15.PromptText = ""
        Me.MyTextBox15.CustomMenuEnabled = True
        Me.MyTextBox15.Size = New System.Drawing.Size(371, 21)
        Me.MyTextBox15.TabIndex = 109
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(30, 325)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 116
        Me.Label16.Text = "客户名"
        '
        'MyTextBox13
        '
        Me.MyTextBox13.Location = New System.Drawing.Point(89, 280)
        Me.MyTextBox13.Name = "MyTextBox13"
        Me.MyTextBox13.ReadOnly = True
        Me.MyTextBox13.PromptText = ""
        Me.MyTextBox13.CustomMenuEnabled = True
        Me.MyTextBox13.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox13.TabIndex = 96
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(30, 284)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 115
        Me.Label14.Text = "读取星期"
        '
        'MyTextBox14
        '
        Me.MyTextBox14.Location = New System.Drawing.Point(329, 280)
        Me.MyTextBox14.Name = "MyTextBox14"
        Me.MyTextBox14.ReadOnly = True
        Me.MyTextBox14.PromptText = ""
        Me.MyTextBox14.CustomMenuEnabled = True
        Me.MyTextBox14.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox14.TabIndex = 107
        Me.MyTextBox14.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(270, 284)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 114
        Me.Label15.Text = "读取星期"
        Me.Label15.Visible = False
        '
        'MyTextBox12
        '
        Me.MyTextBox12.Location = New System.Drawing.Point(329, 243)
        Me.MyTextBox12.Name = "MyTextBox12"
        Me.MyTextBox12.ReadOnly = True
        Me.MyTextBox12.PromptText = ""
        Me.MyTextBox12.CustomMenuEnabled = True
        Me.MyTextBox12.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox12.TabIndex = 106
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(270, 247)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 113
        Me.Label13.Text = "读取时间"
        '
        'MyTextBox11
        '
        Me.MyTextBox11.Location = New System.Drawing.Point(329, 206)
        Me.MyTextBox11.Name = "MyTextBox11"
        Me.MyTextBox11.ReadOnly = True
        Me.MyTextBox11.PromptText = ""
        Me.MyTextBox11.CustomMenuEnabled = True
        Me.MyTextBox11.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox11.TabIndex = 104
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(270, 210)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 112
        Me.Label12.Text = "读取时间"
        '
        'MyTextBox10
        '
        Me.MyTextBox10.Location = New System.Drawing.Point(329, 168)
        Me.MyTextBox10.Name = "MyTextBox10"
        Me.MyTextBox10.ReadOnly = True
        Me.MyTextBox10.PromptText = ""
        Me.MyTextBox10.CustomMenuEnabled = True
        Me.MyTextBox10.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox10.TabIndex = 102
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(270, 172)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 111
        Me.Label11.Text = "程序版本"
        '
        'MyTextBox9
        '
        Me.MyTextBox9.Location = New System.Drawing.Point(329, 129)
        Me.MyTextBox9.Name = "MyTextBox9"
        Me.MyTextBox9.ReadOnly = True
        Me.MyTextBox9.PromptText = ""
        Me.MyTextBox9.CustomMenuEnabled = True
        Me.MyTextBox9.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox9.TabIndex = 101
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(270, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "数据路径"
        '
        'MyTextBox8
        '
        Me.MyTextBox8.Location = New System.Drawing.Point(329, 92)
        Me.MyTextBox8.Name = "MyTextBox8"
        Me.MyTextBox8.ReadOnly = True
        Me.MyTextBox8.PromptText = ""
        Me.MyTextBox8.CustomMenuEnabled = True
        Me.MyTextBox8.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox8.TabIndex = 100
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(270, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "数据分区"
        '
        'MyTextBox7
        '
        Me.MyTextBox7.Location = New System.Drawing.Point(329, 55)
        Me.MyTextBox7.Name = "MyTextBox7"
        Me.MyTextBox7.ReadOnly = True
        Me.MyTextBox7.PromptText = ""
        Me.MyTextBox7.CustomMenuEnabled = True
        Me.MyTextBox7.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox7.TabIndex = 98
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(270, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 105
        Me.Label8.Text = "作者"
        '
        'MyTextBox6
        '
        Me.MyTextBox6.Location = New System.Drawing.Point(89, 243)
        Me.MyTextBox6.Name = "MyTextBox6"
        Me.MyTextBox6.ReadOnly = True
        Me.MyTextBox6.PromptText = ""
        Me.MyTextBox6.CustomMenuEnabled = True
        Me.MyTextBox6.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox6.TabIndex = 95
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(30, 247)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "文件"
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Location = New System.Drawing.Point(89, 205)
        Me.MyTextBox5.Name = "MyTextBox5"
        Me.MyTextBox5.ReadOnly = True
        Me.MyTextBox5.PromptText = ""
        Me.MyTextBox5.CustomMenuEnabled = True
        Me.MyTextBox5.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox5.TabIndex = 94
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(30, 209)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "编码信息"
        '
        'MyTextBox4
        '
        Me.MyTextBox4.Location = New System.Drawing.Point(89, 167)
        Me.MyTextBox4.Name = "MyTextBox4"
        Me.MyTextBox4.ReadOnly = True
        Me.MyTextBox4.PromptText = ""
        Me.MyTextBox4.CustomMenuEnabled = True
        Me.MyTextBox4.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox4.TabIndex = 92
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(30, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "时间信息"
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(89, 129)
        Me.MyTextBox3.Name = "MyTextBox3"
        Me.MyTextBox3.ReadOnly = True
        Me.MyTextBox3.PromptText = ""
        Me.MyTextBox3.CustomMenuEnabled = True
        Me.MyTextBox3.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox3.TabIndex = 91
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(30, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "数据来源"
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(89, 92)
        Me.MyTextBox2.Name = "MyTextBox2"
        Me.MyTextBox2.ReadOnly = True
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox2.TabIndex = 89
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(30, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 90
        Me.Label3.Text = "集合号"
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(89, 55)
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.ReadOnly = True
        Me.MyTextBox1.PromptText = ""
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox1.TabIndex = 88
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(30, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "程序名称"
        '
        'FieldEntryDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 411)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.MyTextBox15)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.MyTextBox13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.MyTextBox14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.MyTextBox12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.MyTextBox11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.MyTextBox10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.MyTextBox9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.MyTextBox8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MyTextBox7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.MyTextBox6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MyTextBox5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MyTextBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.MyTextBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MyTextBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MyTextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Name = "软件详细信息"
        Me.Movable = False
        Me.Text = "软件详细信息"
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox2, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox3, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox4, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox5, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox6, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox7, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox8, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox9, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox10, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox11, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox12, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox14, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox13, 0)
        Me.Controls.SetChildIndex(Me.Label16, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox15, 0)
        Me.Controls.SetChildIndex(Me.Button2, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MyTextBox15 As App.Controls3.CustomTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox13 As App.Controls3.CustomTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox14 As App.Controls3.CustomTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox12 As App.Controls3.CustomTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox11 As App.Controls3.CustomTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox10 As App.Controls3.CustomTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox9 As App.Controls3.CustomTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox8 As App.Controls3.CustomTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox7 As App.Controls3.CustomTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox6 As App.Controls3.CustomTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As App.Controls3.CustomTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As App.Controls3.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As App.Controls3.CustomTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
