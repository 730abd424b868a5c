Imports Resources2

Namespace App.Forms2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MergeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteRecordMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.MyTextBox1 = New Global.App.Controls3.CustomTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker6 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker7 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker8 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker9 = New System.ComponentModel.BackgroundWorker()
        Me.MtSplitter1 = New Global.LayoutHosts.Splitter3D()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.MyTextBox4 = New Global.App.Controls3.CustomTextBox()
        Me.MyComboBox2 = New Global.ComboWidgets.SearchComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MyTextBox3 = New Global.App.Controls3.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New Global.App.Controls3.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyComboBox1 = New Global.ComboWidgets.SearchComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MtSplitter2 = New Global.LayoutHosts.Splitter3D()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.MyProgress1 = New Global.ProgressWidgets.ProgressView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.ToolStripSeparator1, Me.SplitMenuItem, Me.ToolStripSeparator4, Me.MergeMenuItem, Me.ToolStripSeparator2, Me.DeleteRecordMenuItem})
        Me.ContextMenuStrip1.Name = ResourceStrings.GetString(34402)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 110)
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.Name = ResourceStrings.GetString(34968)
        Me.DetailsMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.DetailsMenuItem.Text = ResourceStrings.GetString(35014)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = ResourceStrings.GetString(6234)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(121, 6)
        '
        'SplitMenuItem
        '
        Me.SplitMenuItem.Name = ResourceStrings.GetString(35026)
        Me.SplitMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.SplitMenuItem.Text = ResourceStrings.GetString(35068)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = ResourceStrings.GetString(35076)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(121, 6)
        '
        'MergeMenuItem
        '
        Me.MergeMenuItem.Name = ResourceStrings.GetString(35118)
        Me.MergeMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.MergeMenuItem.Text = ResourceStrings.GetString(33640)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = ResourceStrings.GetString(6312)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(121, 6)
        '
        'DeleteRecordMenuItem
        '
        Me.DeleteRecordMenuItem.Name = ResourceStrings.GetString(35160)
        Me.DeleteRecordMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.DeleteRecordMenuItem.Text = ResourceStrings.GetString(35206)
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.White
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter4.Enabled = False
        Me.Splitter4.Location = New System.Drawing.Point(0, 0)
        Me.Splitter4.Name = ResourceStrings.GetString(33760)
        Me.Splitter4.Size = New System.Drawing.Size(125, 3)
        Me.Splitter4.TabIndex = 1
        Me.Splitter4.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.White
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 24)
        Me.Splitter2.Name = ResourceStrings.GetString(33560)
        Me.Splitter2.Size = New System.Drawing.Size(125, 3)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Splitter4)
        Me.Panel3.Controls.Add(Me.MyTextBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = ResourceStrings.GetString(2634)
        Me.Panel3.Size = New System.Drawing.Size(125, 24)
        Me.Panel3.TabIndex = 0
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyTextBox1.ForeColor = System.Drawing.Color.Silver
        Me.MyTextBox1.Location = New System.Drawing.Point(0, 3)
        Me.MyTextBox1.MaxLength = 200
        Me.MyTextBox1.Name = ResourceStrings.GetString(12662)
        Me.MyTextBox1.PromptText = ResourceStrings.GetString(35218)
        Me.MyTextBox1.ShowPrompt = True
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(125, 21)
        Me.MyTextBox1.TabIndex = 0
        Me.MyTextBox1.Text = ResourceStrings.GetString(35218)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Splitter2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(712, 0)
        Me.Panel1.Name = ResourceStrings.GetString(3388)
        Me.Panel1.Size = New System.Drawing.Size(125, 516)
        Me.Panel1.TabIndex = 6
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ListView1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 27)
        Me.Panel4.Name = ResourceStrings.GetString(3230)
        Me.Panel4.Size = New System.Drawing.Size(125, 489)
        Me.Panel4.TabIndex = 2
        '
        'ListView1
        '
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Font = New System.Drawing.Font(ResourceStrings.GetString(3246), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = ResourceStrings.GetString(35226)
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(125, 489)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ResourceStrings.GetString(35248)
        Me.ColumnHeader1.Width = 102
        '
        'MtSplitter1
        '
        Me.MtSplitter1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.MtSplitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.MtSplitter1.Enabled = False
        Me.MtSplitter1.Location = New System.Drawing.Point(708, 0)
        Me.MtSplitter1.Name = ResourceStrings.GetString(6906)
        Me.MtSplitter1.Size = New System.Drawing.Size(4, 516)
        Me.MtSplitter1.BorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter1.DarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.MtSplitter1.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MtSplitter1.GradientAngle = 90.0!
        Me.MtSplitter1.TabIndex = 10
        Me.MtSplitter1.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.MyTextBox4)
        Me.Panel5.Controls.Add(Me.MyComboBox2)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.MyTextBox3)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.MyTextBox2)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.MyComboBox1)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = ResourceStrings.GetString(3298)
        Me.Panel5.Size = New System.Drawing.Size(708, 85)
        Me.Panel5.TabIndex = 11
        '
        'Button4
        '
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(612, 47)
        Me.Button4.Name = ResourceStrings.GetString(34548)
        Me.Button4.Size = New System.Drawing.Size(85, 27)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = ResourceStrings.GetString(35260)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(393, 47)
        Me.Button3.Name = ResourceStrings.GetString(35272)
        Me.Button3.Size = New System.Drawing.Size(109, 27)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = ResourceStrings.GetString(35290)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'MyTextBox4
        '
        Me.MyTextBox4.Location = New System.Drawing.Point(213, 50)
        Me.MyTextBox4.Name = ResourceStrings.GetString(19768)
        Me.MyTextBox4.ShortcutsEnabled = False
        Me.MyTextBox4.PromptText = ""
        Me.MyTextBox4.CustomMenuEnabled = True
        Me.MyTextBox4.Size = New System.Drawing.Size(169, 21)
        Me.MyTextBox4.TabIndex = 5
        Me.MyTextBox4.Text = ResourceStrings.GetString(35304)
        Me.MyTextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextBox4.DataType = Global.App.Controls3.CustomTextBox.TextDataType.Num
        '
        'MyComboBox2
        '
        Me.MyComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MyComboBox2.ForeColor = System.Drawing.Color.Black
        Me.MyComboBox2.FormattingEnabled = True
        Me.MyComboBox2.Items.AddRange(New Object() {ResourceStrings.GetString(35312), ResourceStrings.GetString(35342), ResourceStrings.GetString(35372)})
        Me.MyComboBox2.Location = New System.Drawing.Point(71, 50)
        Me.MyComboBox2.Name = ResourceStrings.GetString(33834)
        Me.MyComboBox2.HintText = ""
        Me.MyComboBox2.Size = New System.Drawing.Size(135, 20)
        Me.MyComboBox2.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(12, 54)
        Me.Label14.Name = ResourceStrings.GetString(33068)
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = ResourceStrings.GetString(35400)
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(508, 47)
        Me.Button1.Name = ResourceStrings.GetString(32946)
        Me.Button1.Size = New System.Drawing.Size(98, 27)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = ResourceStrings.GetString(35412)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(423, 16)
        Me.MyTextBox3.Name = ResourceStrings.GetString(19724)
        Me.MyTextBox3.PromptText = ""
        Me.MyTextBox3.CustomMenuEnabled = True
        Me.MyTextBox3.Size = New System.Drawing.Size(274, 21)
        Me.MyTextBox3.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(391, 20)
        Me.Label5.Name = ResourceStrings.GetString(3404)
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = ResourceStrings.GetString(33192)
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(259, 16)
        Me.MyTextBox2.Name = ResourceStrings.GetString(12856)
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(123, 21)
        Me.MyTextBox2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(212, 20)
        Me.Label3.Name = ResourceStrings.GetString(3254)
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = ResourceStrings.GetString(33244)
        '
        'MyComboBox1
        '
        Me.MyComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyComboBox1.ForeColor = System.Drawing.Color.Black
        Me.MyComboBox1.FormattingEnabled = True
        Me.MyComboBox1.Location = New System.Drawing.Point(71, 16)
        Me.MyComboBox1.Name = ResourceStrings.GetString(33860)
        Me.MyComboBox1.HintText = ""
        Me.MyComboBox1.ShowContextMenu = True
        Me.MyComboBox1.AutoCompleteEnabled = True
        Me.MyComboBox1.Size = New System.Drawing.Size(135, 20)
        Me.MyComboBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = ResourceStrings.GetString(3314)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ResourceStrings.GetString(33486)
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 470)
        Me.Panel6.Name = ResourceStrings.GetString(3330)
        Me.Panel6.Size = New System.Drawing.Size(708, 46)
        Me.Panel6.TabIndex = 12
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(605, 9)
        Me.Button2.Name = ResourceStrings.GetString(32964)
        Me.Button2.Size = New System.Drawing.Size(91, 27)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = ResourceStrings.GetString(35424)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(521, 13)
        Me.Label12.Name = ResourceStrings.GetString(33226)
        Me.Label12.Size = New System.Drawing.Size(50, 25)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = ResourceStrings.GetString(7520)
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(448, 13)
        Me.Label13.Name = ResourceStrings.GetString(33174)
        Me.Label13.Size = New System.Drawing.Size(82, 25)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = ResourceStrings.GetString(35432)
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(398, 13)
        Me.Label10.Name = ResourceStrings.GetString(33332)
        Me.Label10.Size = New System.Drawing.Size(50, 25)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = ResourceStrings.GetString(7520)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(325, 13)
        Me.Label11.Name = ResourceStrings.GetString(33280)
        Me.Label11.Size = New System.Drawing.Size(82, 25)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = ResourceStrings.GetString(35448)
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(277, 13)
        Me.Label8.Name = ResourceStrings.GetString(19930)
        Me.Label8.Size = New System.Drawing.Size(50, 25)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = ResourceStrings.GetString(7520)
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(204, 13)
        Me.Label9.Name = ResourceStrings.GetString(21286)
        Me.Label9.Size = New System.Drawing.Size(82, 25)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = ResourceStrings.GetString(35464)
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(156, 13)
        Me.Label6.Name = ResourceStrings.GetString(12830)
        Me.Label6.Size = New System.Drawing.Size(50, 25)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = ResourceStrings.GetString(7520)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(94, 13)
        Me.Label7.Name = ResourceStrings.GetString(19878)
        Me.Label7.Size = New System.Drawing.Size(66, 25)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = ResourceStrings.GetString(35480)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(55, 13)
        Me.Label4.Name = ResourceStrings.GetString(3346)
        Me.Label4.Size = New System.Drawing.Size(50, 25)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = ResourceStrings.GetString(7520)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 13)
        Me.Label2.Name = ResourceStrings.GetString(3420)
        Me.Label2.Size = New System.Drawing.Size(59, 25)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = ResourceStrings.GetString(35494)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MtSplitter2
        '
        Me.MtSplitter2.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.MtSplitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MtSplitter2.Enabled = False
        Me.MtSplitter2.Location = New System.Drawing.Point(0, 85)
        Me.MtSplitter2.Name = ResourceStrings.GetString(22888)
        Me.MtSplitter2.Size = New System.Drawing.Size(708, 4)
        Me.MtSplitter2.BorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter2.DarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.MtSplitter2.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MtSplitter2.GradientAngle = 90.0!
        Me.MtSplitter2.TabIndex = 13
        Me.MtSplitter2.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.MyProgress1)
        Me.Panel7.Controls.Add(Me.DataGridView1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 89)
        Me.Panel7.Name = ResourceStrings.GetString(34100)
        Me.Panel7.Size = New System.Drawing.Size(708, 381)
        Me.Panel7.TabIndex = 14
        '
        'MyProgress1
        '
        Me.MyProgress1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyProgress1.BackgroundImage = Global.My.Resources.Resources.ButtonImage
        Me.MyProgress1.Percentage = 0.0!
        Me.MyProgress1.ShowPercentage = False
        Me.MyProgress1.Location = New System.Drawing.Point(248, 130)
        Me.MyProgress1.Name = ResourceStrings.GetString(35564)
        Me.MyProgress1.SpinTicks = CType(0, Long)
        Me.MyProgress1.Caption = ResourceStrings.GetString(35590)
        Me.MyProgress1.Subtitle = Nothing
        Me.MyProgress1.Size = New System.Drawing.Size(267, 79)
        Me.MyProgress1.TabIndex = 9
        Me.MyProgress1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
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
        Me.DataGridView1.Name = ResourceStrings.GetString(34440)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 10
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(708, 381)
        Me.DataGridView1.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoEllipsis = True
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = ResourceStrings.GetString(33122)
        Me.Label15.Size = New System.Drawing.Size(708, 1)
        Me.Label15.TabIndex = 23
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(837, 516)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.MtSplitter2)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.MtSplitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = ResourceStrings.GetString(2696)
        Me.Text = ResourceStrings.GetString(2696)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
