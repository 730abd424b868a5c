Namespace App.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptchaForm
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MyTextBox1 = New App.Controls3.CustomTextBox()
        Me.MyTextBox3 = New App.Controls3.CustomTextBox()
        Me.MyTextBox4 = New App.Controls3.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CommandLink1 = New eg.CommandLinkButton()
        Me.validator1 = New Itboy.Components.Validator(Me.components)
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyTextBox5 = New App.Controls3.CustomTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LoadingCircle1 = New dj.LoadingCircle()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox1.Location = New System.Drawing.Point(127, 62)
        Me.MyTextBox1.MaxLength = 15
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.ReadOnly = True
        Me.validator1.SetRegularExpression(Me.MyTextBox1, Global.Resources2.ResourceStrings.GetString(12686))
        Me.validator1.SetRegularExpressionMessage(Me.MyTextBox1, Global.Resources2.ResourceStrings.GetString(19678))
        Me.validator1.SetRequiredMessage(Me.MyTextBox1, Global.Resources2.ResourceStrings.GetString(13056))
        Me.MyTextBox1.PromptText = ""
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(243, 33)
        Me.MyTextBox1.TabIndex = 0
        Me.validator1.SetType(Me.MyTextBox1, CType((Itboy.Components.ValidationType.Required Or Itboy.Components.ValidationType.RegularExpression), Itboy.Components.ValidationType))
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox3.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox3.Location = New System.Drawing.Point(127, 124)
        Me.MyTextBox3.MaxLength = 15
        Me.MyTextBox3.Name = "MyTextBox3"
        Me.MyTextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.validator1.SetRegularExpression(Me.MyTextBox3, Global.Resources2.ResourceStrings.GetString(12686))
        Me.validator1.SetRegularExpressionMessage(Me.MyTextBox3, "密码格式不正确")
        Me.validator1.SetRequiredMessage(Me.MyTextBox3, Global.Resources2.ResourceStrings.GetString(12796))
        Me.MyTextBox3.PromptText = ""
        Me.MyTextBox3.CustomMenuEnabled = True
        Me.MyTextBox3.Size = New System.Drawing.Size(243, 33)
        Me.MyTextBox3.TabIndex = 2
        Me.validator1.SetType(Me.MyTextBox3, CType((Itboy.Components.ValidationType.Required Or Itboy.Components.ValidationType.RegularExpression), Itboy.Components.ValidationType))
        '
        'MyTextBox4
        '
        Me.validator1.SetComparedControl(Me.MyTextBox4, Me.MyTextBox3)
        Me.validator1.SetCompareMessage(Me.MyTextBox4, Global.Resources2.ResourceStrings.GetString(19748))
        Me.validator1.SetCompareOperator(Me.MyTextBox4, Itboy.Components.ValidationCompareOperator.Equal)
        Me.MyTextBox4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox4.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox4.Location = New System.Drawing.Point(127, 184)
        Me.MyTextBox4.MaxLength = 15
        Me.MyTextBox4.Name = "MyTextBox4"
        Me.MyTextBox4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.validator1.SetRequiredMessage(Me.MyTextBox4, Global.Resources2.ResourceStrings.GetString(19792))
        Me.MyTextBox4.PromptText = ""
        Me.MyTextBox4.CustomMenuEnabled = True
        Me.MyTextBox4.Size = New System.Drawing.Size(243, 33)
        Me.MyTextBox4.TabIndex = 3
        Me.validator1.SetType(Me.MyTextBox4, CType((Itboy.Components.ValidationType.Required Or Itboy.Components.ValidationType.Compare), Itboy.Components.ValidationType))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 25)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "邮箱号码:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 25)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "密码:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(38, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 25)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "验证密码:"
        '
        'CommandLink1
        '
        Me.CommandLink1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CommandLink1.LinkFlag = True
        Me.CommandLink1.Note = "现在注册并登陆"
        Me.CommandLink1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink1.Title = "点击注册并登陆后，您将自动同意服务协议和隐私条款"
        Me.CommandLink1.LinkImage = Nothing
        Me.CommandLink1.Location = New System.Drawing.Point(125, 298)
        Me.CommandLink1.Name = "CommandLink1"
        Me.CommandLink1.Size = New System.Drawing.Size(181, 39)
        Me.CommandLink1.TabIndex = 5
        '
        'validator1
        '
        '
        'pictureBox2
        '
        Me.pictureBox2.BackColor = System.Drawing.Color.White
        Me.pictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBox2.Location = New System.Drawing.Point(313, 236)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(55, 25)
        Me.pictureBox2.TabIndex = 98
        Me.pictureBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(131, 237)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 22)
        Me.Label6.TabIndex = 97
        Me.Label6.Text = "帐号注册"
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox5.Location = New System.Drawing.Point(195, 234)
        Me.MyTextBox5.MaxLength = 4
        Me.MyTextBox5.Name = "MyTextBox5"
        Me.MyTextBox5.PromptText = ""
        Me.MyTextBox5.CustomMenuEnabled = True
        Me.MyTextBox5.Size = New System.Drawing.Size(111, 29)
        Me.MyTextBox5.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(127, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(173, 12)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "验证码："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(127, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(233, 12)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "Label8"
        '
        'LoadingCircle1
        '
        Me.LoadingCircle1.Active = False
        Me.LoadingCircle1.BackColor = System.Drawing.Color.Transparent
        Me.LoadingCircle1.Color = System.Drawing.Color.DarkGray
        Me.LoadingCircle1.InnerCircleRadius = 5
        Me.LoadingCircle1.Location = New System.Drawing.Point(314, 304)
        Me.LoadingCircle1.Name = "LoadingCircle1"
        Me.LoadingCircle1.NumberSpoke = 12
        Me.LoadingCircle1.OuterCircleRadius = 11
        Me.LoadingCircle1.RotationSpeed = 100
        Me.LoadingCircle1.Size = New System.Drawing.Size(56, 29)
        Me.LoadingCircle1.SpokeThickness = 2
        Me.LoadingCircle1.StylePreset = dj.LoadingCircle.CircleStyle.Standard
        Me.LoadingCircle1.TabIndex = 102
        Me.LoadingCircle1.Text = "LoadingCircle1"
        Me.LoadingCircle1.Visible = False
        '
        'BackgroundWorker1
        '
        '
        'CaptchaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 362)
        Me.Controls.Add(Me.LoadingCircle1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.pictureBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MyTextBox5)
        Me.Controls.Add(Me.CommandLink1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MyTextBox4)
        Me.Controls.Add(Me.MyTextBox3)
        Me.Controls.Add(Me.MyTextBox1)
        Me.Name = "帐号注册"
        Me.ShowIcon = False
        Me.Movable = False
        Me.Text = "帐号注册"
        Me.Controls.SetChildIndex(Me.MyTextBox1, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox3, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox4, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.CommandLink1, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox5, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.pictureBox2, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.LoadingCircle1, 0)
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents MyTextBox3 As App.Controls3.CustomTextBox
    Friend WithEvents MyTextBox4 As App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CommandLink1 As eg.CommandLinkButton
    Private WithEvents validator1 As Itboy.Components.Validator
    Private WithEvents pictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As App.Controls3.CustomTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LoadingCircle1 As dj.LoadingCircle
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
End Namespace
