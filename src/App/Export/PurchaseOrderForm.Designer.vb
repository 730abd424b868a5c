Imports Resources2

Namespace App.Export
Partial Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseOrderForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ListPanel = New System.Windows.Forms.Panel()
        Me.OrderListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletePurchaseOrderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Splitter1 = New LayoutHosts.Splitter3D()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.TextBox1 = New App.Controls3.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New App.Controls3.CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox3 = New App.Controls3.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox4 = New App.Controls3.CustomTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox5 = New App.Controls3.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox6 = New App.Controls3.CustomTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox7 = New App.Controls3.CustomTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox8 = New App.Controls3.CustomTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Splitter2 = New LayoutHosts.Splitter3D()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GridPanel = New System.Windows.Forms.Panel()
        Me.ProgressBar = New ProgressWidgets.ProgressView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ListPanel.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.GridPanel.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListPanel
        '
        Me.ListPanel.Controls.Add(Me.OrderListView)
        Me.ListPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.ListPanel.Location = New System.Drawing.Point(629, 0)
        Me.ListPanel.Name = ResourceStrings.ahak(3388)
        Me.ListPanel.Size = New System.Drawing.Size(211, 608)
        Me.ListPanel.TabIndex = 0
        '
        'OrderListView
        '
        Me.OrderListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OrderListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.OrderListView.ContextMenuStrip = Me.ListContextMenu
        Me.OrderListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OrderListView.Font = New System.Drawing.Font(ResourceStrings.ahak(3246), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.OrderListView.FullRowSelect = True
        Me.OrderListView.Location = New System.Drawing.Point(0, 0)
        Me.OrderListView.Name = ResourceStrings.ahak(35226)
        Me.OrderListView.ShowItemToolTips = True
        Me.OrderListView.Size = New System.Drawing.Size(211, 608)
        Me.OrderListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.OrderListView.TabIndex = 12
        Me.OrderListView.UseCompatibleStateImageBehavior = False
        Me.OrderListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ResourceStrings.ahak(34506)
        Me.ColumnHeader1.Width = 86
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ResourceStrings.ahak(67132)
        Me.ColumnHeader2.Width = 95
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletePurchaseOrderMenuItem, Me.ToolStripSeparator1, Me.RefreshMenuItem})
        Me.ListContextMenu.Name = ResourceStrings.ahak(34402)
        Me.ListContextMenu.Size = New System.Drawing.Size(137, 54)
        '
        'DeletePurchaseOrderMenuItem
        '
        Me.DeletePurchaseOrderMenuItem.Name = ResourceStrings.ahak(67438)
        Me.DeletePurchaseOrderMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.DeletePurchaseOrderMenuItem.Text = ResourceStrings.ahak(67742)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = ResourceStrings.ahak(6234)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(133, 6)
        '
        'RefreshMenuItem
        '
        Me.RefreshMenuItem.Name = ResourceStrings.ahak(35712)
        Me.RefreshMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.RefreshMenuItem.Text = ResourceStrings.ahak(21754)
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMenuItem, Me.ToolStripSeparator2, Me.EditMenuItem, Me.ToolStripSeparator3, Me.DeleteMenuItem})
        Me.GridContextMenu.Name = ResourceStrings.ahak(67400)
        Me.GridContextMenu.Size = New System.Drawing.Size(101, 82)
        '
        'AddMenuItem
        '
        Me.AddMenuItem.Name = ResourceStrings.ahak(57854)
        Me.AddMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.AddMenuItem.Text = ResourceStrings.ahak(57266)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = ResourceStrings.ahak(6312)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(97, 6)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = ResourceStrings.ahak(57896)
        Me.EditMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.EditMenuItem.Text = ResourceStrings.ahak(57274)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = ResourceStrings.ahak(41786)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(97, 6)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = ResourceStrings.ahak(34360)
        Me.DeleteMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.DeleteMenuItem.Text = ResourceStrings.ahak(32982)
        '
        'Splitter1
        '
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(625, 0)
        Me.Splitter1.Name = ResourceStrings.ahak(6906)
        Me.Splitter1.Size = New System.Drawing.Size(4, 608)
        Me.Splitter1.SplitterBackColor = System.Drawing.Color.Transparent
        Me.Splitter1.SplitterDarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Splitter1.SplitterLightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Splitter1.SplitterLinearAngle = 90.0!
        Me.Splitter1.TabIndex = 7
        Me.Splitter1.TabStop = False
        '
        'SearchPanel
        '
        Me.SearchPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.SearchPanel.Controls.Add(Me.TextBox8)
        Me.SearchPanel.Controls.Add(Me.Label8)
        Me.SearchPanel.Controls.Add(Me.TextBox7)
        Me.SearchPanel.Controls.Add(Me.Label7)
        Me.SearchPanel.Controls.Add(Me.TextBox6)
        Me.SearchPanel.Controls.Add(Me.Label6)
        Me.SearchPanel.Controls.Add(Me.TextBox5)
        Me.SearchPanel.Controls.Add(Me.Label5)
        Me.SearchPanel.Controls.Add(Me.TextBox4)
        Me.SearchPanel.Controls.Add(Me.Label4)
        Me.SearchPanel.Controls.Add(Me.TextBox3)
        Me.SearchPanel.Controls.Add(Me.Label3)
        Me.SearchPanel.Controls.Add(Me.TextBox2)
        Me.SearchPanel.Controls.Add(Me.Label2)
        Me.SearchPanel.Controls.Add(Me.TextBox1)
        Me.SearchPanel.Controls.Add(Me.Label1)
        Me.SearchPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SearchPanel.Location = New System.Drawing.Point(0, 0)
        Me.SearchPanel.Name = ResourceStrings.ahak(12226)
        Me.SearchPanel.Size = New System.Drawing.Size(625, 125)
        Me.SearchPanel.TabIndex = 8
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox8.Location = New System.Drawing.Point(60, 82)
        Me.TextBox8.Name = ResourceStrings.ahak(33358)
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.RegexPattern = ""
        Me.TextBox8.RoundedBorder = True
        Me.TextBox8.Size = New System.Drawing.Size(143, 21)
        Me.TextBox8.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(9, 86)
        Me.Label8.Name = ResourceStrings.ahak(19930)
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = ResourceStrings.ahak(14950)
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox7.Location = New System.Drawing.Point(470, 50)
        Me.TextBox7.Name = ResourceStrings.ahak(33390)
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.RegexPattern = ""
        Me.TextBox7.RoundedBorder = True
        Me.TextBox7.Size = New System.Drawing.Size(143, 21)
        Me.TextBox7.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(419, 54)
        Me.Label7.Name = ResourceStrings.ahak(19878)
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = ResourceStrings.ahak(34516)
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox6.Location = New System.Drawing.Point(263, 51)
        Me.TextBox6.Name = ResourceStrings.ahak(33422)
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.RegexPattern = ""
        Me.TextBox6.RoundedBorder = True
        Me.TextBox6.Size = New System.Drawing.Size(143, 21)
        Me.TextBox6.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(212, 55)
        Me.Label6.Name = ResourceStrings.ahak(12830)
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = ResourceStrings.ahak(35896)
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox5.Location = New System.Drawing.Point(263, 82)
        Me.TextBox5.Name = ResourceStrings.ahak(19854)
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.RegexPattern = ""
        Me.TextBox5.RoundedBorder = True
        Me.TextBox5.Size = New System.Drawing.Size(350, 21)
        Me.TextBox5.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(212, 86)
        Me.Label5.Name = ResourceStrings.ahak(3404)
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = ResourceStrings.ahak(33034)
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox4.Location = New System.Drawing.Point(60, 50)
        Me.TextBox4.Name = ResourceStrings.ahak(19768)
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.RegexPattern = ""
        Me.TextBox4.RoundedBorder = True
        Me.TextBox4.Size = New System.Drawing.Size(143, 21)
        Me.TextBox4.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(9, 54)
        Me.Label4.Name = ResourceStrings.ahak(3346)
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = ResourceStrings.ahak(67122)
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox3.Location = New System.Drawing.Point(470, 18)
        Me.TextBox3.Name = ResourceStrings.ahak(19724)
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.RegexPattern = ""
        Me.TextBox3.RoundedBorder = True
        Me.TextBox3.Size = New System.Drawing.Size(143, 21)
        Me.TextBox3.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(419, 22)
        Me.Label3.Name = ResourceStrings.ahak(3254)
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = ResourceStrings.ahak(34496)
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.Location = New System.Drawing.Point(263, 18)
        Me.TextBox2.Name = ResourceStrings.ahak(12856)
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.RegexPattern = ""
        Me.TextBox2.RoundedBorder = True
        Me.TextBox2.Size = New System.Drawing.Size(143, 21)
        Me.TextBox2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(212, 22)
        Me.Label2.Name = ResourceStrings.ahak(3420)
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = ResourceStrings.ahak(67132)
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(60, 18)
        Me.TextBox1.Name = ResourceStrings.ahak(12662)
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RegexPattern = ""
        Me.TextBox1.RoundedBorder = True
        Me.TextBox1.Size = New System.Drawing.Size(144, 21)
        Me.TextBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(9, 22)
        Me.Label1.Name = ResourceStrings.ahak(3314)
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = ResourceStrings.ahak(34506)
        '
        'Splitter2
        '
        Me.Splitter2.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 125)
        Me.Splitter2.Name = ResourceStrings.ahak(22888)
        Me.Splitter2.Size = New System.Drawing.Size(625, 4)
        Me.Splitter2.SplitterBackColor = System.Drawing.Color.Transparent
        Me.Splitter2.SplitterDarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Splitter2.SplitterLightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Splitter2.SplitterLinearAngle = 90.0!
        Me.Splitter2.TabIndex = 9
        Me.Splitter2.TabStop = False
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ButtonPanel.Controls.Add(Me.Label9)
        Me.ButtonPanel.Controls.Add(Me.Label10)
        Me.ButtonPanel.Controls.Add(Me.Button3)
        Me.ButtonPanel.Controls.Add(Me.Button2)
        Me.ButtonPanel.Controls.Add(Me.Button1)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 554)
        Me.ButtonPanel.Name = ResourceStrings.ahak(2634)
        Me.ButtonPanel.Size = New System.Drawing.Size(625, 54)
        Me.ButtonPanel.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(60, 15)
        Me.Label9.Name = ResourceStrings.ahak(21286)
        Me.Label9.Size = New System.Drawing.Size(50, 25)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = ResourceStrings.ahak(7520)
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(9, 14)
        Me.Label10.Name = ResourceStrings.ahak(33332)
        Me.Label10.Size = New System.Drawing.Size(64, 25)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = ResourceStrings.ahak(35494)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Image = Global.My.Resources.Resources.Button3Image
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(404, 8)
        Me.Button3.Name = ResourceStrings.ahak(35272)
        Me.Button3.Size = New System.Drawing.Size(81, 36)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = ResourceStrings.ahak(67500)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(322, 8)
        Me.Button2.Name = ResourceStrings.ahak(32964)
        Me.Button2.Size = New System.Drawing.Size(65, 36)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = ResourceStrings.ahak(35888)
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = Global.My.Resources.Resources.Button1Image
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(492, 8)
        Me.Button1.Name = ResourceStrings.ahak(32946)
        Me.Button1.Size = New System.Drawing.Size(124, 36)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = ResourceStrings.ahak(67756)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GridPanel
        '
        Me.GridPanel.Controls.Add(Me.ProgressBar)
        Me.GridPanel.Controls.Add(Me.DataGridView1)
        Me.GridPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridPanel.Location = New System.Drawing.Point(0, 129)
        Me.GridPanel.Name = ResourceStrings.ahak(3230)
        Me.GridPanel.Size = New System.Drawing.Size(625, 425)
        Me.GridPanel.TabIndex = 11
        '
        'ProgressBar
        '
        Me.ProgressBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ProgressBar.BackgroundImage = CType(resources.GetObject(ResourceStrings.ahak(35506)), System.Drawing.Image)
        Me.ProgressBar.CurrentPercent = 0.0!
        Me.ProgressBar.IsBusy = False
        Me.ProgressBar.Location = New System.Drawing.Point(183, 143)
        Me.ProgressBar.Name = ResourceStrings.ahak(35564)
        Me.ProgressBar.Position = CType(0, Long)
        Me.ProgressBar.ProgressText = ResourceStrings.ahak(35590)
        Me.ProgressBar.ProgressToolTip = Nothing
        Me.ProgressBar.Size = New System.Drawing.Size(259, 77)
        Me.ProgressBar.TabIndex = 10
        Me.ProgressBar.Visible = False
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
        Me.DataGridView1.ContextMenuStrip = Me.GridContextMenu
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = ResourceStrings.ahak(34440)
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
        Me.Controls.Add(Me.GridPanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.SearchPanel)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.ListPanel)
        Me.Name = ResourceStrings.ahak(4700)
        Me.Text = ResourceStrings.ahak(4700)
        Me.ListPanel.ResumeLayout(False)
        Me.ListContextMenu.ResumeLayout(False)
        Me.GridContextMenu.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        Me.SearchPanel.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.GridPanel.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
