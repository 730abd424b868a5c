Namespace App.Ui3
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.components = New System.ComponentModel.Container()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.MyTextBox8 = New ComboWidgets.SearchComboBox()
        Me.MyTextBox7 = New ComboWidgets.SearchComboBox()
        Me.MyTextBox6 = New ComboWidgets.SearchComboBox()
        Me.MyTextBox5 = New ComboWidgets.SearchComboBox()
        Me.MyTextBox4 = New ComboWidgets.SearchComboBox()
        Me.PngButton5 = New ImageButtons.ImageButton()
        Me.PngButton4 = New ImageButtons.ImageButton()
        Me.PngButton3 = New ImageButtons.ImageButton()
        Me.PngButton2 = New ImageButtons.ImageButton()
        Me.PngButton1 = New ImageButtons.ImageButton()
        Me.MyTextBox13 = New App.Controls3.CustomTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MyTextBox14 = New ComboWidgets.SearchComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MyTextBox12 = New App.Controls3.CustomTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MyTextBox11 = New App.Controls3.CustomTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MyTextBox10 = New App.Controls3.CustomTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MyTextBox9 = New App.Controls3.CustomTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyTextBox3 = New App.Controls3.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New App.Controls3.CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New App.Controls3.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel3.Controls.Add(Me.MyTextBox8)
        Me.Panel3.Controls.Add(Me.MyTextBox7)
        Me.Panel3.Controls.Add(Me.MyTextBox6)
        Me.Panel3.Controls.Add(Me.MyTextBox5)
        Me.Panel3.Controls.Add(Me.MyTextBox4)
        Me.Panel3.Controls.Add(Me.PngButton5)
        Me.Panel3.Controls.Add(Me.PngButton4)
        Me.Panel3.Controls.Add(Me.PngButton3)
        Me.Panel3.Controls.Add(Me.PngButton2)
        Me.Panel3.Controls.Add(Me.PngButton1)
        Me.Panel3.Controls.Add(Me.MyTextBox13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.MyTextBox14)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.MyTextBox12)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.MyTextBox11)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.MyTextBox10)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.MyTextBox9)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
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
        Me.Panel3.Size = New System.Drawing.Size(583, 383)
        Me.Panel3.TabIndex = 32
        '
        'MyTextBox8
        '
        Me.MyTextBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyTextBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyTextBox8.FormattingEnabled = True
        Me.MyTextBox8.Location = New System.Drawing.Point(89, 303)
        Me.MyTextBox8.Name = "MyTextBox8"
        Me.MyTextBox8.HintText = ""
        Me.MyTextBox8.ShowContextMenu = True
        Me.MyTextBox8.AutoCompleteEnabled = True
        Me.MyTextBox8.Size = New System.Drawing.Size(204, 20)
        Me.MyTextBox8.TabIndex = 7
        '
        'MyTextBox7
        '
        Me.MyTextBox7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyTextBox7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyTextBox7.FormattingEnabled = True
        Me.MyTextBox7.Location = New System.Drawing.Point(89, 262)
        Me.MyTextBox7.Name = "MyTextBox7"
        Me.MyTextBox7.HintText = ""
        Me.MyTextBox7.ShowContextMenu = True
        Me.MyTextBox7.AutoCompleteEnabled = True
        Me.MyTextBox7.Size = New System.Drawing.Size(204, 20)
        Me.MyTextBox7.TabIndex = 6
        '
        'MyTextBox6
        '
        Me.MyTextBox6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyTextBox6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyTextBox6.FormattingEnabled = True
        Me.MyTextBox6.Location = New System.Drawing.Point(89, 223)
        Me.MyTextBox6.Name = "MyTextBox6"
        Me.MyTextBox6.HintText = ""
        Me.MyTextBox6.ShowContextMenu = True
        Me.MyTextBox6.AutoCompleteEnabled = True
        Me.MyTextBox6.Size = New System.Drawing.Size(204, 20)
        Me.MyTextBox6.TabIndex = 5
        '
        'MyTextBox5
        '
        Me.MyTextBox5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyTextBox5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyTextBox5.FormattingEnabled = True
        Me.MyTextBox5.Location = New System.Drawing.Point(89, 183)
        Me.MyTextBox5.Name = "MyTextBox5"
        Me.MyTextBox5.HintText = ""
        Me.MyTextBox5.ShowContextMenu = True
        Me.MyTextBox5.AutoCompleteEnabled = True
        Me.MyTextBox5.Size = New System.Drawing.Size(204, 20)
        Me.MyTextBox5.TabIndex = 4
        '
        'MyTextBox4
        '
        Me.MyTextBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyTextBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyTextBox4.FormattingEnabled = True
        Me.MyTextBox4.Location = New System.Drawing.Point(89, 144)
        Me.MyTextBox4.Name = "MyTextBox4"
        Me.MyTextBox4.HintText = ""
        Me.MyTextBox4.ShowContextMenu = True
        Me.MyTextBox4.AutoCompleteEnabled = True
        Me.MyTextBox4.Size = New System.Drawing.Size(204, 20)
        Me.MyTextBox4.TabIndex = 3
        '
        'PngButton5
        '
        Me.PngButton5.BackColor = System.Drawing.Color.Transparent
        Me.PngButton5.BackgroundImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton5.FocusedImage = App.Imaging.ImageResources.BitmapResource78()
        Me.PngButton5.Caption = ""
        Me.PngButton5.HoverImage = App.Imaging.ImageResources.BitmapResource56()
        Me.PngButton5.Opacity = 255
        Me.PngButton5.LabelColor = System.Drawing.Color.White
        Me.PngButton5.NormalImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton5.Location = New System.Drawing.Point(300, 302)
        Me.PngButton5.Name = "PngButton5"
        Me.PngButton5.Size = New System.Drawing.Size(21, 21)
        Me.PngButton5.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.PngButton5, "保存[F11]")
        '
        'PngButton4
        '
        Me.PngButton4.BackColor = System.Drawing.Color.Transparent
        Me.PngButton4.BackgroundImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton4.FocusedImage = App.Imaging.ImageResources.BitmapResource78()
        Me.PngButton4.Caption = ""
        Me.PngButton4.HoverImage = App.Imaging.ImageResources.BitmapResource56()
        Me.PngButton4.Opacity = 255
        Me.PngButton4.LabelColor = System.Drawing.Color.White
        Me.PngButton4.NormalImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton4.Location = New System.Drawing.Point(300, 262)
        Me.PngButton4.Name = "PngButton4"
        Me.PngButton4.Size = New System.Drawing.Size(21, 21)
        Me.PngButton4.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.PngButton4, "保存[F11]")
        '
        'PngButton3
        '
        Me.PngButton3.BackColor = System.Drawing.Color.Transparent
        Me.PngButton3.BackgroundImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton3.FocusedImage = App.Imaging.ImageResources.BitmapResource78()
        Me.PngButton3.Caption = ""
        Me.PngButton3.HoverImage = App.Imaging.ImageResources.BitmapResource56()
        Me.PngButton3.Opacity = 255
        Me.PngButton3.LabelColor = System.Drawing.Color.White
        Me.PngButton3.NormalImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton3.Location = New System.Drawing.Point(300, 222)
        Me.PngButton3.Name = "PngButton3"
        Me.PngButton3.Size = New System.Drawing.Size(21, 21)
        Me.PngButton3.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.PngButton3, "保存[F11]")
        '
        'PngButton2
        '
        Me.PngButton2.BackColor = System.Drawing.Color.Transparent
        Me.PngButton2.BackgroundImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton2.FocusedImage = App.Imaging.ImageResources.BitmapResource78()
        Me.PngButton2.Caption = ""
        Me.PngButton2.HoverImage = App.Imaging.ImageResources.BitmapResource56()
        Me.PngButton2.Opacity = 255
        Me.PngButton2.LabelColor = System.Drawing.Color.White
        Me.PngButton2.NormalImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton2.Location = New System.Drawing.Point(300, 182)
        Me.PngButton2.Name = "PngButton2"
        Me.PngButton2.Size = New System.Drawing.Size(21, 21)
        Me.PngButton2.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.PngButton2, "保存[F11]")
        '
        'PngButton1
        '
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton1.FocusedImage = App.Imaging.ImageResources.BitmapResource78()
        Me.PngButton1.Caption = ""
        Me.PngButton1.HoverImage = App.Imaging.ImageResources.BitmapResource56()
        Me.PngButton1.Opacity = 255
        Me.PngButton1.LabelColor = System.Drawing.Color.White
        Me.PngButton1.NormalImage = App.Imaging.ImageResources.BitmapResource34()
        Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton1.Location = New System.Drawing.Point(300, 142)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(21, 21)
        Me.PngButton1.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.PngButton1, "保存[F11]")
        '
        'MyTextBox13
        '
        Me.MyTextBox13.Location = New System.Drawing.Point(89, 340)
        Me.MyTextBox13.Name = "MyTextBox13"
        Me.MyTextBox13.PromptText = ""
        Me.MyTextBox13.CustomMenuEnabled = True
        Me.MyTextBox13.Size = New System.Drawing.Size(463, 21)
        Me.MyTextBox13.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(30, 344)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = "奖励金额"
        '
        'MyTextBox14
        '
        Me.MyTextBox14.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox14.FormattingEnabled = True
        Me.MyTextBox14.Items.AddRange(New Object() {"", ""})
        Me.MyTextBox14.Location = New System.Drawing.Point(414, 182)
        Me.MyTextBox14.Name = "MyTextBox14"
        Me.MyTextBox14.HintText = ""
        Me.MyTextBox14.ShowContextMenu = True
        Me.MyTextBox14.Size = New System.Drawing.Size(138, 20)
        Me.MyTextBox14.TabIndex = 12
        Me.MyTextBox14.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(367, 186)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "活动结束"
        '
        'MyTextBox12
        '
        Me.MyTextBox12.Location = New System.Drawing.Point(414, 143)
        Me.MyTextBox12.Name = "MyTextBox12"
        Me.MyTextBox12.PromptText = ""
        Me.MyTextBox12.CustomMenuEnabled = True
        Me.MyTextBox12.Size = New System.Drawing.Size(138, 21)
        Me.MyTextBox12.TabIndex = 11
        Me.MyTextBox12.DataType = App.Controls3.CustomTextBox.TextDataType.Key
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(367, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "消费红包"
        '
        'MyTextBox11
        '
        Me.MyTextBox11.Location = New System.Drawing.Point(414, 102)
        Me.MyTextBox11.Name = "MyTextBox11"
        Me.MyTextBox11.PromptText = ""
        Me.MyTextBox11.CustomMenuEnabled = True
        Me.MyTextBox11.Size = New System.Drawing.Size(138, 21)
        Me.MyTextBox11.TabIndex = 10
        Me.MyTextBox11.DataType = App.Controls3.CustomTextBox.TextDataType.Num
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(367, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "加油卡"
        '
        'MyTextBox10
        '
        Me.MyTextBox10.Location = New System.Drawing.Point(414, 62)
        Me.MyTextBox10.Name = "MyTextBox10"
        Me.MyTextBox10.PromptText = ""
        Me.MyTextBox10.CustomMenuEnabled = True
        Me.MyTextBox10.Size = New System.Drawing.Size(138, 21)
        Me.MyTextBox10.TabIndex = 9
        Me.MyTextBox10.DataType = App.Controls3.CustomTextBox.TextDataType.Num
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(367, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "少于金"
        '
        'MyTextBox9
        '
        Me.MyTextBox9.Location = New System.Drawing.Point(414, 21)
        Me.MyTextBox9.Name = "MyTextBox9"
        Me.MyTextBox9.PromptText = ""
        Me.MyTextBox9.CustomMenuEnabled = True
        Me.MyTextBox9.Size = New System.Drawing.Size(138, 21)
        Me.MyTextBox9.TabIndex = 8
        Me.MyTextBox9.DataType = App.Controls3.CustomTextBox.TextDataType.Num
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(367, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "达到额"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(30, 306)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "分"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(30, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "分"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(30, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "自动转为粉丝"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(30, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "自动转为粉丝"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(30, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "会员名称："
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(89, 102)
        Me.MyTextBox3.Name = "MyTextBox3"
        Me.MyTextBox3.PromptText = ""
        Me.MyTextBox3.CustomMenuEnabled = True
        Me.MyTextBox3.Size = New System.Drawing.Size(232, 21)
        Me.MyTextBox3.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(30, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "积分："
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(89, 61)
        Me.MyTextBox2.Name = "MyTextBox2"
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(232, 21)
        Me.MyTextBox2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(30, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "会员等级："
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(89, 21)
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.PromptText = ""
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(232, 21)
        Me.MyTextBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(30, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "普通折扣（%）："
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 383)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(583, 50)
        Me.Panel1.TabIndex = 28
        '
        'Button1
        '
        Me.Button1.Image = App.Imaging.ImageResources.BitmapResource2004()
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(462, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 29)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "取消[F12]"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = App.Imaging.ImageResources.BitmapResource2076()
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(351, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 29)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "保存[F11]"
        Me.Button2.UseVisualStyleBackColor = True
        '
        '新增等级
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(583, 433)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "新增等级"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "新增等级"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox13 As App.Controls3.CustomTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox14 As ComboWidgets.SearchComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox12 As App.Controls3.CustomTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox11 As App.Controls3.CustomTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox10 As App.Controls3.CustomTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox9 As App.Controls3.CustomTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As App.Controls3.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PngButton1 As ImageButtons.ImageButton
    Friend WithEvents PngButton5 As ImageButtons.ImageButton
    Friend WithEvents PngButton4 As ImageButtons.ImageButton
    Friend WithEvents PngButton3 As ImageButtons.ImageButton
    Friend WithEvents PngButton2 As ImageButtons.ImageButton
    Friend WithEvents MyTextBox8 As ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox7 As ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox6 As ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox5 As ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox4 As ComboWidgets.SearchComboBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
