Namespace App2
Partial Friend Class DataImportForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 修改ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 添加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents 刷新ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除采购单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MtSplitter1 As LayoutHosts.Splitter3D
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox8 As App.Controls3.CustomTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox7 As App.Controls3.CustomTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox6 As App.Controls3.CustomTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As App.Controls3.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As App.Controls3.CustomTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As App.Controls3.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MtSplitter2 As LayoutHosts.Splitter3D
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents MyProgress1 As ProgressWidgets.ProgressView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.删除采购单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.刷新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.添加ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.修改ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.MtSplitter1 = New LayoutHosts.Splitter3D()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MyTextBox1 = New App.Controls3.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New App.Controls3.CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyTextBox3 = New App.Controls3.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox4 = New App.Controls3.CustomTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyTextBox5 = New App.Controls3.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MyTextBox6 = New App.Controls3.CustomTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyTextBox7 = New App.Controls3.CustomTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MyTextBox8 = New App.Controls3.CustomTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MtSplitter2 = New LayoutHosts.Splitter3D()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.MyProgress1 = New ProgressWidgets.ProgressView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(629, 0)
        Me.Panel1.Name = Resources2.ResourceStrings.ahak(3388)
        Me.Panel1.Size = New System.Drawing.Size(211, 608)
        Me.Panel1.TabIndex = 0
        '
        'ListView1
        '
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Font = New System.Drawing.Font(Resources2.ResourceStrings.ahak(3246), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = Resources2.ResourceStrings.ahak(35226)
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(211, 608)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 12
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = Resources2.ResourceStrings.ahak(34506)
        Me.ColumnHeader1.Width = 86
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = Resources2.ResourceStrings.ahak(67132)
        Me.ColumnHeader2.Width = 95
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.删除采购单ToolStripMenuItem, Me.ToolStripSeparator1, Me.刷新ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = Resources2.ResourceStrings.ahak(34402)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 54)
        '
        '删除采购单ToolStripMenuItem
        '
        Me.删除采购单ToolStripMenuItem.Name = Resources2.ResourceStrings.ahak(67438)
        Me.删除采购单ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.删除采购单ToolStripMenuItem.Text = Resources2.ResourceStrings.ahak(67742)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = Resources2.ResourceStrings.ahak(6234)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(133, 6)
        '
        '刷新ToolStripMenuItem
        '
        Me.刷新ToolStripMenuItem.Name = Resources2.ResourceStrings.ahak(35712)
        Me.刷新ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.刷新ToolStripMenuItem.Text = Resources2.ResourceStrings.ahak(21754)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加ToolStripMenuItem, Me.ToolStripSeparator2, Me.修改ToolStripMenuItem, Me.ToolStripSeparator3, Me.删除ToolStripMenuItem})
        Me.ContextMenuStrip2.Name = Resources2.ResourceStrings.ahak(67400)
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(101, 82)
        '
        '添加ToolStripMenuItem
        '
        Me.添加ToolStripMenuItem.Name = Resources2.ResourceStrings.ahak(57854)
        Me.添加ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.添加ToolStripMenuItem.Text = Resources2.ResourceStrings.ahak(57266)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = Resources2.ResourceStrings.ahak(6312)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(97, 6)
        '
        '修改ToolStripMenuItem
        '
        Me.修改ToolStripMenuItem.Name = Resources2.ResourceStrings.ahak(57896)
        Me.修改ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.修改ToolStripMenuItem.Text = Resources2.ResourceStrings.ahak(57274)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = Resources2.ResourceStrings.ahak(41786)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(97, 6)
        '
        '删除ToolStripMenuItem
        '
        Me.删除ToolStripMenuItem.Name = Resources2.ResourceStrings.ahak(34360)
        Me.删除ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.删除ToolStripMenuItem.Text = Resources2.ResourceStrings.ahak(32982)
        '
        'MtSplitter1
        '
        Me.MtSplitter1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.MtSplitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.MtSplitter1.Location = New System.Drawing.Point(625, 0)
        Me.MtSplitter1.Name = Resources2.ResourceStrings.ahak(6906)
        Me.MtSplitter1.Size = New System.Drawing.Size(4, 608)
        Me.MtSplitter1.BorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter1.DarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.MtSplitter1.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MtSplitter1.GradientAngle = 90.0!
        Me.MtSplitter1.TabIndex = 7
        Me.MtSplitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel2.Controls.Add(Me.MyTextBox8)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.MyTextBox7)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.MyTextBox6)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.MyTextBox5)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.MyTextBox4)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.MyTextBox3)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.MyTextBox2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.MyTextBox1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = Resources2.ResourceStrings.ahak(12226)
        Me.Panel2.Size = New System.Drawing.Size(625, 125)
        Me.Panel2.TabIndex = 8
        '
        'MyTextBox8
        '
        Me.MyTextBox8.BackColor = System.Drawing.SystemColors.Control
        Me.MyTextBox8.Location = New System.Drawing.Point(60, 82)
        Me.MyTextBox8.Name = Resources2.ResourceStrings.ahak(33358)
        Me.MyTextBox8.ReadOnly = True
        Me.MyTextBox8.PromptText = ""
        Me.MyTextBox8.CustomMenuEnabled = True
        Me.MyTextBox8.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox8.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(9, 86)
        Me.Label8.Name = Resources2.ResourceStrings.ahak(19930)
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = Resources2.ResourceStrings.ahak(14950)
        '
        'MyTextBox7
        '
        Me.MyTextBox7.BackColor = System.Drawing.SystemColors.Control
        Me.MyTextBox7.Location = New System.Drawing.Point(470, 50)
        Me.MyTextBox7.Name = Resources2.ResourceStrings.ahak(33390)
        Me.MyTextBox7.ReadOnly = True
        Me.MyTextBox7.PromptText = ""
        Me.MyTextBox7.CustomMenuEnabled = True
        Me.MyTextBox7.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox7.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(419, 54)
        Me.Label7.Name = Resources2.ResourceStrings.ahak(19878)
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = Resources2.ResourceStrings.ahak(34516)
        '
        'MyTextBox6
        '
        Me.MyTextBox6.BackColor = System.Drawing.SystemColors.Control
        Me.MyTextBox6.Location = New System.Drawing.Point(263, 51)
        Me.MyTextBox6.Name = Resources2.ResourceStrings.ahak(33422)
        Me.MyTextBox6.ReadOnly = True
        Me.MyTextBox6.PromptText = ""
        Me.MyTextBox6.CustomMenuEnabled = True
        Me.MyTextBox6.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox6.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(212, 55)
        Me.Label6.Name = Resources2.ResourceStrings.ahak(12830)
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = Resources2.ResourceStrings.ahak(35896)
        '
        'MyTextBox5
        '
        Me.MyTextBox5.BackColor = System.Drawing.SystemColors.Control
        Me.MyTextBox5.Location = New System.Drawing.Point(263, 82)
        Me.MyTextBox5.Name = Resources2.ResourceStrings.ahak(19854)
        Me.MyTextBox5.ReadOnly = True
        Me.MyTextBox5.PromptText = ""
        Me.MyTextBox5.CustomMenuEnabled = True
        Me.MyTextBox5.Size = New System.Drawing.Size(350, 21)
        Me.MyTextBox5.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(212, 86)
        Me.Label5.Name = Resources2.ResourceStrings.ahak(3404)
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = Resources2.ResourceStrings.ahak(33034)
        '
        'MyTextBox4
        '
        Me.MyTextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.MyTextBox4.Location = New System.Drawing.Point(60, 50)
        Me.MyTextBox4.Name = Resources2.ResourceStrings.ahak(19768)
        Me.MyTextBox4.ReadOnly = True
        Me.MyTextBox4.PromptText = ""
        Me.MyTextBox4.CustomMenuEnabled = True
        Me.MyTextBox4.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox4.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(9, 54)
        Me.Label4.Name = Resources2.ResourceStrings.ahak(3346)
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = Resources2.ResourceStrings.ahak(67122)
        '
        'MyTextBox3
        '
        Me.MyTextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.MyTextBox3.Location = New System.Drawing.Point(470, 18)
        Me.MyTextBox3.Name = Resources2.ResourceStrings.ahak(19724)
        Me.MyTextBox3.ReadOnly = True
        Me.MyTextBox3.PromptText = ""
        Me.MyTextBox3.CustomMenuEnabled = True
        Me.MyTextBox3.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox3.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(419, 22)
        Me.Label3.Name = Resources2.ResourceStrings.ahak(3254)
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = Resources2.ResourceStrings.ahak(34496)
        '
        'MyTextBox2
        '
        Me.MyTextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.MyTextBox2.Location = New System.Drawing.Point(263, 18)
        Me.MyTextBox2.Name = Resources2.ResourceStrings.ahak(12856)
        Me.MyTextBox2.ReadOnly = True
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(212, 22)
        Me.Label2.Name = Resources2.ResourceStrings.ahak(3420)
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = Resources2.ResourceStrings.ahak(67132)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.MyTextBox1.Location = New System.Drawing.Point(60, 18)
        Me.MyTextBox1.Name = Resources2.ResourceStrings.ahak(12662)
        Me.MyTextBox1.ReadOnly = True
        Me.MyTextBox1.PromptText = ""
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(144, 21)
        Me.MyTextBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(9, 22)
        Me.Label1.Name = Resources2.ResourceStrings.ahak(3314)
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = Resources2.ResourceStrings.ahak(34506)
        '
        'MtSplitter2
        '
        Me.MtSplitter2.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.MtSplitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MtSplitter2.Enabled = False
        Me.MtSplitter2.Location = New System.Drawing.Point(0, 125)
        Me.MtSplitter2.Name = Resources2.ResourceStrings.ahak(22888)
        Me.MtSplitter2.Size = New System.Drawing.Size(625, 4)
        Me.MtSplitter2.BorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter2.DarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.MtSplitter2.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MtSplitter2.GradientAngle = 90.0!
        Me.MtSplitter2.TabIndex = 9
        Me.MtSplitter2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 554)
        Me.Panel3.Name = Resources2.ResourceStrings.ahak(2634)
        Me.Panel3.Size = New System.Drawing.Size(625, 54)
        Me.Panel3.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(60, 15)
        Me.Label9.Name = Resources2.ResourceStrings.ahak(21286)
        Me.Label9.Size = New System.Drawing.Size(50, 25)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = Resources2.ResourceStrings.ahak(7520)
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(9, 14)
        Me.Label10.Name = Resources2.ResourceStrings.ahak(33332)
        Me.Label10.Size = New System.Drawing.Size(64, 25)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = Resources2.ResourceStrings.ahak(35494)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Image = Global.My.Resources.Resources.Button3Image
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(404, 8)
        Me.Button3.Name = Resources2.ResourceStrings.ahak(35272)
        Me.Button3.Size = New System.Drawing.Size(81, 36)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = Resources2.ResourceStrings.ahak(67500)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(322, 8)
        Me.Button2.Name = Resources2.ResourceStrings.ahak(32964)
        Me.Button2.Size = New System.Drawing.Size(65, 36)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = Resources2.ResourceStrings.ahak(35888)
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = Global.My.Resources.Resources.Button1Image
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(492, 8)
        Me.Button1.Name = Resources2.ResourceStrings.ahak(32946)
        Me.Button1.Size = New System.Drawing.Size(124, 36)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = Resources2.ResourceStrings.ahak(67756)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.MyProgress1)
        Me.Panel4.Controls.Add(Me.DataGridView1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 129)
        Me.Panel4.Name = Resources2.ResourceStrings.ahak(3230)
        Me.Panel4.Size = New System.Drawing.Size(625, 425)
        Me.Panel4.TabIndex = 11
        '
        'MyProgress1
        '
        Me.MyProgress1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyProgress1.BackgroundImage = Global.My.Resources.Resources.ButtonImage
        Me.MyProgress1.Percentage = 0.0!
        Me.MyProgress1.ShowPercentage = False
        Me.MyProgress1.Location = New System.Drawing.Point(183, 143)
        Me.MyProgress1.Name = Resources2.ResourceStrings.ahak(35564)
        Me.MyProgress1.SpinTicks = CType(0, Long)
        Me.MyProgress1.Caption = Resources2.ResourceStrings.ahak(35590)
        Me.MyProgress1.Subtitle = Nothing
        Me.MyProgress1.Size = New System.Drawing.Size(259, 77)
        Me.MyProgress1.TabIndex = 10
        Me.MyProgress1.Visible = False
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
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = Resources2.ResourceStrings.ahak(34440)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 30
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(625, 425)
        Me.DataGridView1.TabIndex = 8
        '
        'PurchaseOrderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 608)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.MtSplitter2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MtSplitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "DataImportForm"
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
