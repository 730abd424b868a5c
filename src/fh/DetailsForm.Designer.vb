Namespace fh
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DetailsForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PngButton5 = New Global.ImageButtons.ImageButton()
        Me.PngButton4 = New Global.ImageButtons.ImageButton()
        Me.PngButton3 = New Global.ImageButtons.ImageButton()
        Me.PngButton2 = New Global.ImageButtons.ImageButton()
        Me.PngButton1 = New Global.ImageButtons.ImageButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.MyTextBox8 = New Global.ComboWidgets.SearchComboBox()
        Me.MyTextBox7 = New Global.ComboWidgets.SearchComboBox()
        Me.MyTextBox6 = New Global.ComboWidgets.SearchComboBox()
        Me.MyTextBox5 = New Global.ComboWidgets.SearchComboBox()
        Me.MyTextBox4 = New Global.ComboWidgets.SearchComboBox()
        Me.MyTextBox13 = New Global.App.Controls3.CustomTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MyTextBox14 = New Global.ComboWidgets.SearchComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MyTextBox12 = New Global.App.Controls3.CustomTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MyTextBox11 = New Global.App.Controls3.CustomTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MyTextBox10 = New Global.App.Controls3.CustomTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MyTextBox9 = New Global.App.Controls3.CustomTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyTextBox3 = New Global.App.Controls3.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New Global.App.Controls3.CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New Global.App.Controls3.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel11.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Image = Global.App.Imaging.ImageResources.BitmapResource2076
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(351, 11)
        Me.Button2.Name = hh.ResourceStrings.GetString(32964)
        Me.Button2.Size = New System.Drawing.Size(91, 29)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = hh.ResourceStrings.GetString(57274)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Button1)
        Me.Panel11.Controls.Add(Me.Button2)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel11.Location = New System.Drawing.Point(0, 384)
        Me.Panel11.Name = hh.ResourceStrings.GetString(60360)
        Me.Panel11.Size = New System.Drawing.Size(583, 50)
        Me.Panel11.TabIndex = 33
        '
        'Button1
        '
        Me.Button1.Image = Global.App.Imaging.ImageResources.BitmapResource2004
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(462, 11)
        Me.Button1.Name = hh.ResourceStrings.GetString(32946)
        Me.Button1.Size = New System.Drawing.Size(91, 29)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = hh.ResourceStrings.GetString(12250)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PngButton5
        '
        Me.PngButton5.BackColor = System.Drawing.Color.Transparent
        Me.PngButton5.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton5.FocusedImage = Global.App.Imaging.ImageResources.BitmapResource78
        Me.PngButton5.Caption = ""
        Me.PngButton5.HoverImage = Global.App.Imaging.ImageResources.BitmapResource56
        Me.PngButton5.Opacity = 255
        Me.PngButton5.LabelColor = System.Drawing.Color.White
        Me.PngButton5.NormalImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton5.Location = New System.Drawing.Point(300, 301)
        Me.PngButton5.Name = hh.ResourceStrings.GetString(60378)
        Me.PngButton5.Size = New System.Drawing.Size(21, 21)
        Me.PngButton5.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.PngButton5, hh.ResourceStrings.GetString(57266))
        '
        'PngButton4
        '
        Me.PngButton4.BackColor = System.Drawing.Color.Transparent
        Me.PngButton4.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton4.FocusedImage = Global.App.Imaging.ImageResources.BitmapResource78
        Me.PngButton4.Caption = ""
        Me.PngButton4.HoverImage = Global.App.Imaging.ImageResources.BitmapResource56
        Me.PngButton4.Opacity = 255
        Me.PngButton4.LabelColor = System.Drawing.Color.White
        Me.PngButton4.NormalImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton4.Location = New System.Drawing.Point(300, 261)
        Me.PngButton4.Name = hh.ResourceStrings.GetString(60402)
        Me.PngButton4.Size = New System.Drawing.Size(21, 21)
        Me.PngButton4.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.PngButton4, hh.ResourceStrings.GetString(57266))
        '
        'PngButton3
        '
        Me.PngButton3.BackColor = System.Drawing.Color.Transparent
        Me.PngButton3.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton3.FocusedImage = Global.App.Imaging.ImageResources.BitmapResource78
        Me.PngButton3.Caption = ""
        Me.PngButton3.HoverImage = Global.App.Imaging.ImageResources.BitmapResource56
        Me.PngButton3.Opacity = 255
        Me.PngButton3.LabelColor = System.Drawing.Color.White
        Me.PngButton3.NormalImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton3.Location = New System.Drawing.Point(300, 221)
        Me.PngButton3.Name = hh.ResourceStrings.GetString(60426)
        Me.PngButton3.Size = New System.Drawing.Size(21, 21)
        Me.PngButton3.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.PngButton3, hh.ResourceStrings.GetString(57266))
        '
        'PngButton2
        '
        Me.PngButton2.BackColor = System.Drawing.Color.Transparent
        Me.PngButton2.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton2.FocusedImage = Global.App.Imaging.ImageResources.BitmapResource78
        Me.PngButton2.Caption = ""
        Me.PngButton2.HoverImage = Global.App.Imaging.ImageResources.BitmapResource56
        Me.PngButton2.Opacity = 255
        Me.PngButton2.LabelColor = System.Drawing.Color.White
        Me.PngButton2.NormalImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton2.Location = New System.Drawing.Point(300, 181)
        Me.PngButton2.Name = hh.ResourceStrings.GetString(60450)
        Me.PngButton2.Size = New System.Drawing.Size(21, 21)
        Me.PngButton2.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.PngButton2, hh.ResourceStrings.GetString(57266))
        '
        'PngButton1
        '
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton1.FocusedImage = Global.App.Imaging.ImageResources.BitmapResource78
        Me.PngButton1.Caption = ""
        Me.PngButton1.HoverImage = Global.App.Imaging.ImageResources.BitmapResource56
        Me.PngButton1.Opacity = 255
        Me.PngButton1.LabelColor = System.Drawing.Color.White
        Me.PngButton1.NormalImage = Global.App.Imaging.ImageResources.BitmapResource34
        Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton1.Location = New System.Drawing.Point(300, 141)
        Me.PngButton1.Name = hh.ResourceStrings.GetString(12076)
        Me.PngButton1.Size = New System.Drawing.Size(21, 21)
        Me.PngButton1.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.PngButton1, hh.ResourceStrings.GetString(57266))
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
        Me.Panel3.Name = hh.ResourceStrings.GetString(2634)
        Me.Panel3.Size = New System.Drawing.Size(583, 384)
        Me.Panel3.TabIndex = 40
        '
        'MyTextBox8
        '
        Me.MyTextBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyTextBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyTextBox8.FormattingEnabled = True
        Me.MyTextBox8.Location = New System.Drawing.Point(89, 302)
        Me.MyTextBox8.Name = hh.ResourceStrings.GetString(33358)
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
        Me.MyTextBox7.Location = New System.Drawing.Point(89, 261)
        Me.MyTextBox7.Name = hh.ResourceStrings.GetString(33390)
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
        Me.MyTextBox6.Location = New System.Drawing.Point(89, 222)
        Me.MyTextBox6.Name = hh.ResourceStrings.GetString(33422)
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
        Me.MyTextBox5.Location = New System.Drawing.Point(89, 182)
        Me.MyTextBox5.Name = hh.ResourceStrings.GetString(19854)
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
        Me.MyTextBox4.Location = New System.Drawing.Point(89, 143)
        Me.MyTextBox4.Name = hh.ResourceStrings.GetString(19768)
        Me.MyTextBox4.HintText = ""
        Me.MyTextBox4.ShowContextMenu = True
        Me.MyTextBox4.AutoCompleteEnabled = True
        Me.MyTextBox4.Size = New System.Drawing.Size(204, 20)
        Me.MyTextBox4.TabIndex = 3
        '
        'MyTextBox13
        '
        Me.MyTextBox13.Location = New System.Drawing.Point(89, 339)
        Me.MyTextBox13.Name = hh.ResourceStrings.GetString(33042)
        Me.MyTextBox13.PromptText = ""
        Me.MyTextBox13.CustomMenuEnabled = True
        Me.MyTextBox13.Size = New System.Drawing.Size(463, 21)
        Me.MyTextBox13.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(30, 343)
        Me.Label14.Name = hh.ResourceStrings.GetString(33068)
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = hh.ResourceStrings.GetString(33034)
        '
        'MyTextBox14
        '
        Me.MyTextBox14.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox14.FormattingEnabled = True
        Me.MyTextBox14.Items.AddRange(New Object() {hh.ResourceStrings.GetString(60474), hh.ResourceStrings.GetString(53204)})
        Me.MyTextBox14.Location = New System.Drawing.Point(414, 181)
        Me.MyTextBox14.Name = hh.ResourceStrings.GetString(33096)
        Me.MyTextBox14.HintText = ""
        Me.MyTextBox14.ShowContextMenu = True
        Me.MyTextBox14.Size = New System.Drawing.Size(138, 20)
        Me.MyTextBox14.TabIndex = 12
        Me.MyTextBox14.Text = hh.ResourceStrings.GetString(53204)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(367, 185)
        Me.Label13.Name = hh.ResourceStrings.GetString(33174)
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = hh.ResourceStrings.GetString(60480)
        '
        'MyTextBox12
        '
        Me.MyTextBox12.Location = New System.Drawing.Point(414, 142)
        Me.MyTextBox12.Name = hh.ResourceStrings.GetString(33148)
        Me.MyTextBox12.PromptText = ""
        Me.MyTextBox12.CustomMenuEnabled = True
        Me.MyTextBox12.Size = New System.Drawing.Size(138, 21)
        Me.MyTextBox12.TabIndex = 11
        Me.MyTextBox12.DataType = Global.App.Controls3.CustomTextBox.TextDataType.Key
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(367, 146)
        Me.Label12.Name = hh.ResourceStrings.GetString(33226)
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = hh.ResourceStrings.GetString(33086)
        '
        'MyTextBox11
        '
        Me.MyTextBox11.Location = New System.Drawing.Point(414, 101)
        Me.MyTextBox11.Name = hh.ResourceStrings.GetString(33200)
        Me.MyTextBox11.PromptText = ""
        Me.MyTextBox11.CustomMenuEnabled = True
        Me.MyTextBox11.Size = New System.Drawing.Size(138, 21)
        Me.MyTextBox11.TabIndex = 10
        Me.MyTextBox11.DataType = Global.App.Controls3.CustomTextBox.TextDataType.Num
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(367, 105)
        Me.Label11.Name = hh.ResourceStrings.GetString(33280)
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = hh.ResourceStrings.GetString(33298)
        '
        'MyTextBox10
        '
        Me.MyTextBox10.Location = New System.Drawing.Point(414, 61)
        Me.MyTextBox10.Name = hh.ResourceStrings.GetString(33254)
        Me.MyTextBox10.PromptText = ""
        Me.MyTextBox10.CustomMenuEnabled = True
        Me.MyTextBox10.Size = New System.Drawing.Size(138, 21)
        Me.MyTextBox10.TabIndex = 9
        Me.MyTextBox10.DataType = Global.App.Controls3.CustomTextBox.TextDataType.Num
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(367, 65)
        Me.Label10.Name = hh.ResourceStrings.GetString(33332)
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = hh.ResourceStrings.GetString(33350)
        '
        'MyTextBox9
        '
        Me.MyTextBox9.Location = New System.Drawing.Point(414, 20)
        Me.MyTextBox9.Name = hh.ResourceStrings.GetString(33308)
        Me.MyTextBox9.PromptText = ""
        Me.MyTextBox9.CustomMenuEnabled = True
        Me.MyTextBox9.Size = New System.Drawing.Size(138, 21)
        Me.MyTextBox9.TabIndex = 8
        Me.MyTextBox9.DataType = Global.App.Controls3.CustomTextBox.TextDataType.Num
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(367, 24)
        Me.Label9.Name = hh.ResourceStrings.GetString(21286)
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = hh.ResourceStrings.GetString(33382)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(30, 305)
        Me.Label8.Name = hh.ResourceStrings.GetString(19930)
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = hh.ResourceStrings.GetString(60488)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(30, 265)
        Me.Label7.Name = hh.ResourceStrings.GetString(19878)
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = hh.ResourceStrings.GetString(60500)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(30, 225)
        Me.Label6.Name = hh.ResourceStrings.GetString(12830)
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = hh.ResourceStrings.GetString(60512)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(30, 185)
        Me.Label5.Name = hh.ResourceStrings.GetString(3404)
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = hh.ResourceStrings.GetString(60524)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(30, 145)
        Me.Label4.Name = hh.ResourceStrings.GetString(3346)
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = hh.ResourceStrings.GetString(35248)
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(89, 101)
        Me.MyTextBox3.Name = hh.ResourceStrings.GetString(19724)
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
        Me.Label3.Location = New System.Drawing.Point(30, 105)
        Me.Label3.Name = hh.ResourceStrings.GetString(3254)
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = hh.ResourceStrings.GetString(60536)
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(89, 60)
        Me.MyTextBox2.Name = hh.ResourceStrings.GetString(12856)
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
        Me.Label2.Location = New System.Drawing.Point(30, 64)
        Me.Label2.Name = hh.ResourceStrings.GetString(3420)
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = hh.ResourceStrings.GetString(33244)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(89, 20)
        Me.MyTextBox1.Name = hh.ResourceStrings.GetString(12662)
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
        Me.Label1.Location = New System.Drawing.Point(30, 24)
        Me.Label1.Name = hh.ResourceStrings.GetString(3314)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = hh.ResourceStrings.GetString(33486)
        '
        'DetailsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(583, 434)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = hh.ResourceStrings.GetString(57950)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = hh.ResourceStrings.GetString(57950)
        Me.Panel11.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox8 As Global.ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox7 As Global.ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox6 As Global.ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox5 As Global.ComboWidgets.SearchComboBox
    Friend WithEvents MyTextBox4 As Global.ComboWidgets.SearchComboBox
    Friend WithEvents PngButton5 As Global.ImageButtons.ImageButton
    Friend WithEvents PngButton4 As Global.ImageButtons.ImageButton
    Friend WithEvents PngButton3 As Global.ImageButtons.ImageButton
    Friend WithEvents PngButton2 As Global.ImageButtons.ImageButton
    Friend WithEvents PngButton1 As Global.ImageButtons.ImageButton
    Friend WithEvents MyTextBox13 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox14 As Global.ComboWidgets.SearchComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox12 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox11 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox10 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox9 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As Global.App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
