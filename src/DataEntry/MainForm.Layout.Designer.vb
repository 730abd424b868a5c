Namespace DataEntry
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.清空ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PngButton1 = New ImageButtons.ImageButton
        Me.MtSplitter1 = New LayoutHosts.Splitter3D
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.MyTextBox1 = New App.Controls3.CustomTextBox
        Me.Splitter5 = New System.Windows.Forms.Splitter
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.MyComboBox1 = New ComboWidgets.SearchComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.MyTextBox5 = New App.Controls3.CustomTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.MyTextBox3 = New App.Controls3.CustomTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MyTextBox2 = New App.Controls3.CustomTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.MtSplitter2 = New LayoutHosts.Splitter3D
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(772, 0)
        Me.Panel1.Name = hh.ResourceStrings.GetString(3388)
        Me.Panel1.Size = New System.Drawing.Size(101, 577)
        Me.Panel1.TabIndex = 1
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBox2.Location = New System.Drawing.Point(18, 290)
        Me.CheckBox2.Name = hh.ResourceStrings.GetString(36944)
        Me.CheckBox2.Size = New System.Drawing.Size(68, 23)
        Me.CheckBox2.TabIndex = 9
        Me.CheckBox2.Text = hh.ResourceStrings.GetString(73350)
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(16, 146)
        Me.Label13.Name = hh.ResourceStrings.GetString(33174)
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = hh.ResourceStrings.GetString(73358)
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(15, 546)
        Me.CheckBox1.Name = hh.ResourceStrings.GetString(73374)
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 10
        Me.CheckBox1.Text = hh.ResourceStrings.GetString(73396)
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Enabled = False
        Me.Label12.Location = New System.Drawing.Point(16, 251)
        Me.Label12.Name = hh.ResourceStrings.GetString(33226)
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = hh.ResourceStrings.GetString(73408)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 215)
        Me.Label11.Name = hh.ResourceStrings.GetString(33280)
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = hh.ResourceStrings.GetString(73424)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(16, 181)
        Me.Label10.Name = hh.ResourceStrings.GetString(33332)
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = hh.ResourceStrings.GetString(73440)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(16, 112)
        Me.Label9.Name = hh.ResourceStrings.GetString(21286)
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = hh.ResourceStrings.GetString(73456)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(16, 79)
        Me.Label8.Name = hh.ResourceStrings.GetString(19930)
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = hh.ResourceStrings.GetString(73472)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(16, 47)
        Me.Label7.Name = hh.ResourceStrings.GetString(19878)
        Me.Label7.Size = New System.Drawing.Size(47, 12)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = hh.ResourceStrings.GetString(73488)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(16, 17)
        Me.Label6.Name = hh.ResourceStrings.GetString(12830)
        Me.Label6.Size = New System.Drawing.Size(47, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = hh.ResourceStrings.GetString(73502)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.删除ToolStripMenuItem, Me.ToolStripSeparator3, Me.清空ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = hh.ResourceStrings.GetString(34402)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(101, 54)
        '
        '删除ToolStripMenuItem
        '
        Me.删除ToolStripMenuItem.Name = hh.ResourceStrings.GetString(34360)
        Me.删除ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.删除ToolStripMenuItem.Text = hh.ResourceStrings.GetString(32982)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = hh.ResourceStrings.GetString(41786)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(97, 6)
        '
        '清空ToolStripMenuItem
        '
        Me.清空ToolStripMenuItem.Name = hh.ResourceStrings.GetString(73516)
        Me.清空ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.清空ToolStripMenuItem.Text = hh.ResourceStrings.GetString(73558)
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
        Me.PngButton1.Location = New System.Drawing.Point(469, 12)
        Me.PngButton1.Name = hh.ResourceStrings.GetString(12076)
        Me.PngButton1.Size = New System.Drawing.Size(21, 21)
        Me.PngButton1.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.PngButton1, hh.ResourceStrings.GetString(21754))
        '
        'MtSplitter1
        '
        Me.MtSplitter1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.MtSplitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.MtSplitter1.Enabled = False
        Me.MtSplitter1.Location = New System.Drawing.Point(768, 0)
        Me.MtSplitter1.Name = hh.ResourceStrings.GetString(6906)
        Me.MtSplitter1.Size = New System.Drawing.Size(4, 577)
        Me.MtSplitter1.BorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter1.DarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.MtSplitter1.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MtSplitter1.GradientAngle = 90.0!
        Me.MtSplitter1.TabIndex = 14
        Me.MtSplitter1.TabStop = False
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.White
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Enabled = False
        Me.Splitter3.Location = New System.Drawing.Point(0, 114)
        Me.Splitter3.Name = hh.ResourceStrings.GetString(34056)
        Me.Splitter3.Size = New System.Drawing.Size(768, 3)
        Me.Splitter3.TabIndex = 18
        Me.Splitter3.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Splitter5)
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 72)
        Me.Panel3.Name = hh.ResourceStrings.GetString(2634)
        Me.Panel3.Size = New System.Drawing.Size(768, 42)
        Me.Panel3.TabIndex = 17
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.MyTextBox1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = hh.ResourceStrings.GetString(34100)
        Me.Panel7.Size = New System.Drawing.Size(670, 42)
        Me.Panel7.TabIndex = 2
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyTextBox1.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.ForeColor = System.Drawing.Color.Silver
        Me.MyTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.MyTextBox1.Name = hh.ResourceStrings.GetString(12662)
        Me.MyTextBox1.PromptText = hh.ResourceStrings.GetString(34470)
        Me.MyTextBox1.ShowPrompt = True
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(670, 41)
        Me.MyTextBox1.TabIndex = 4
        Me.MyTextBox1.Text = hh.ResourceStrings.GetString(34470)
        '
        'Splitter5
        '
        Me.Splitter5.BackColor = System.Drawing.Color.White
        Me.Splitter5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter5.Enabled = False
        Me.Splitter5.Location = New System.Drawing.Point(670, 0)
        Me.Splitter5.Name = hh.ResourceStrings.GetString(34078)
        Me.Splitter5.Size = New System.Drawing.Size(3, 42)
        Me.Splitter5.TabIndex = 1
        Me.Splitter5.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(673, 0)
        Me.Panel6.Name = hh.ResourceStrings.GetString(3330)
        Me.Panel6.Size = New System.Drawing.Size(95, 42)
        Me.Panel6.TabIndex = 0
        Me.Panel6.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = hh.ResourceStrings.GetString(32946)
        Me.Button1.Size = New System.Drawing.Size(95, 42)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = hh.ResourceStrings.GetString(67156)
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.White
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 69)
        Me.Splitter2.Name = hh.ResourceStrings.GetString(33560)
        Me.Splitter2.Size = New System.Drawing.Size(768, 3)
        Me.Splitter2.TabIndex = 16
        Me.Splitter2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel2.Controls.Add(Me.PngButton1)
        Me.Panel2.Controls.Add(Me.MyComboBox1)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.MyTextBox5)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.MyTextBox3)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.MyTextBox2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = hh.ResourceStrings.GetString(12226)
        Me.Panel2.Size = New System.Drawing.Size(768, 69)
        Me.Panel2.TabIndex = 15
        '
        'MyComboBox1
        '
        Me.MyComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyComboBox1.FormattingEnabled = True
        Me.MyComboBox1.Location = New System.Drawing.Point(286, 13)
        Me.MyComboBox1.Name = hh.ResourceStrings.GetString(33860)
        Me.MyComboBox1.HintText = ""
        Me.MyComboBox1.ShowContextMenu = True
        Me.MyComboBox1.AutoCompleteEnabled = True
        Me.MyComboBox1.Size = New System.Drawing.Size(177, 20)
        Me.MyComboBox1.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(240, 17)
        Me.Label15.Name = hh.ResourceStrings.GetString(33122)
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = hh.ResourceStrings.GetString(73304)
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTextBox5.Location = New System.Drawing.Point(286, 41)
        Me.MyTextBox5.Name = hh.ResourceStrings.GetString(19854)
        Me.MyTextBox5.PromptText = ""
        Me.MyTextBox5.CustomMenuEnabled = True
        Me.MyTextBox5.Size = New System.Drawing.Size(387, 21)
        Me.MyTextBox5.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(241, 45)
        Me.Label5.Name = hh.ResourceStrings.GetString(3404)
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = hh.ResourceStrings.GetString(33034)
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(63, 41)
        Me.MyTextBox3.Name = hh.ResourceStrings.GetString(19724)
        Me.MyTextBox3.PromptText = ""
        Me.MyTextBox3.CustomMenuEnabled = True
        Me.MyTextBox3.Size = New System.Drawing.Size(168, 21)
        Me.MyTextBox3.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 45)
        Me.Label3.Name = hh.ResourceStrings.GetString(3254)
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = hh.ResourceStrings.GetString(34496)
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(63, 13)
        Me.MyTextBox2.Name = hh.ResourceStrings.GetString(12856)
        Me.MyTextBox2.ReadOnly = True
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(168, 21)
        Me.MyTextBox2.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = hh.ResourceStrings.GetString(3314)
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = hh.ResourceStrings.GetString(34506)
        '
        'MtSplitter2
        '
        Me.MtSplitter2.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.MtSplitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MtSplitter2.Enabled = False
        Me.MtSplitter2.Location = New System.Drawing.Point(0, 117)
        Me.MtSplitter2.Name = hh.ResourceStrings.GetString(22888)
        Me.MtSplitter2.Size = New System.Drawing.Size(768, 4)
        Me.MtSplitter2.BorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter2.DarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.MtSplitter2.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MtSplitter2.GradientAngle = 90.0!
        Me.MtSplitter2.TabIndex = 19
        Me.MtSplitter2.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 525)
        Me.Panel4.Name = hh.ResourceStrings.GetString(3230)
        Me.Panel4.Size = New System.Drawing.Size(768, 52)
        Me.Panel4.TabIndex = 21
        '
        'Label16
        '
        Me.Label16.AutoEllipsis = True
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = hh.ResourceStrings.GetString(33016)
        Me.Label16.Size = New System.Drawing.Size(768, 1)
        Me.Label16.TabIndex = 11
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Image = Global.App.Imaging.ImageResources.BitmapResource2004
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(592, 8)
        Me.Button4.Name = hh.ResourceStrings.GetString(34548)
        Me.Button4.Size = New System.Drawing.Size(72, 37)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = hh.ResourceStrings.GetString(34566)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(211, 17)
        Me.Label14.Name = hh.ResourceStrings.GetString(33068)
        Me.Label14.Size = New System.Drawing.Size(98, 21)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = hh.ResourceStrings.GetString(73566)
        Me.Label14.Visible = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Image = Global.App.Imaging.ImageResources.BitmapResource2032
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(670, 8)
        Me.Button2.Name = hh.ResourceStrings.GetString(32964)
        Me.Button2.Size = New System.Drawing.Size(95, 38)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = hh.ResourceStrings.GetString(57362)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(93, 17)
        Me.Label4.Name = hh.ResourceStrings.GetString(3346)
        Me.Label4.Size = New System.Drawing.Size(46, 21)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = hh.ResourceStrings.GetString(36476)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 17)
        Me.Label2.Name = hh.ResourceStrings.GetString(3420)
        Me.Label2.Size = New System.Drawing.Size(76, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = hh.ResourceStrings.GetString(34516)
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DataGridView1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 121)
        Me.Panel5.Name = hh.ResourceStrings.GetString(3298)
        Me.Panel5.Size = New System.Drawing.Size(768, 404)
        Me.Panel5.TabIndex = 22
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersHeight = 25
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = hh.ResourceStrings.GetString(34440)
        Me.DataGridView1.RowHeadersWidth = 40
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(768, 404)
        Me.DataGridView1.TabIndex = 6
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 577)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.MtSplitter2)
        Me.Controls.Add(Me.Splitter3)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MtSplitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = hh.ResourceStrings.GetString(5170)
        Me.Text = hh.ResourceStrings.GetString(5170)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
