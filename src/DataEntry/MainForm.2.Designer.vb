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
        Me.ContentPanel1 = New System.Windows.Forms.Panel
        Me.OptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me.FieldLabel13 = New System.Windows.Forms.Label
        Me.OptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me.FieldLabel12 = New System.Windows.Forms.Label
        Me.FieldLabel11 = New System.Windows.Forms.Label
        Me.FieldLabel10 = New System.Windows.Forms.Label
        Me.FieldLabel9 = New System.Windows.Forms.Label
        Me.FieldLabel8 = New System.Windows.Forms.Label
        Me.FieldLabel7 = New System.Windows.Forms.Label
        Me.FieldLabel6 = New System.Windows.Forms.Label
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageButton1 = New dz.ImageButton
        Me.ThemedSplitter1 = New LayoutHosts.Splitter3D
        Me.LayoutSplitter3 = New System.Windows.Forms.Splitter
        Me.ContentPanel3 = New System.Windows.Forms.Panel
        Me.ContentPanel7 = New System.Windows.Forms.Panel
        Me.ValueTextBox1 = New App.Controls3.CustomTextBox
        Me.LayoutSplitter5 = New System.Windows.Forms.Splitter
        Me.ContentPanel6 = New System.Windows.Forms.Panel
        Me.ActionButton1 = New System.Windows.Forms.Button
        Me.LayoutSplitter2 = New System.Windows.Forms.Splitter
        Me.ContentPanel2 = New System.Windows.Forms.Panel
        Me.OptionComboBox1 = New ComboWidgets.SearchComboBox
        Me.FieldLabel15 = New System.Windows.Forms.Label
        Me.ValueTextBox5 = New App.Controls3.CustomTextBox
        Me.FieldLabel5 = New System.Windows.Forms.Label
        Me.ValueTextBox3 = New App.Controls3.CustomTextBox
        Me.FieldLabel3 = New System.Windows.Forms.Label
        Me.ValueTextBox2 = New App.Controls3.CustomTextBox
        Me.FieldLabel1 = New System.Windows.Forms.Label
        Me.ThemedSplitter2 = New LayoutHosts.Splitter3D
        Me.ContentPanel4 = New System.Windows.Forms.Panel
        Me.FieldLabel16 = New System.Windows.Forms.Label
        Me.ActionButton4 = New System.Windows.Forms.Button
        Me.FieldLabel14 = New System.Windows.Forms.Label
        Me.ActionButton2 = New System.Windows.Forms.Button
        Me.FieldLabel4 = New System.Windows.Forms.Label
        Me.FieldLabel2 = New System.Windows.Forms.Label
        Me.ContentPanel5 = New System.Windows.Forms.Panel
        Me.RecordGrid = New System.Windows.Forms.DataGridView
        Me.ContentPanel1.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.ContentPanel3.SuspendLayout()
        Me.ContentPanel7.SuspendLayout()
        Me.ContentPanel6.SuspendLayout()
        Me.ContentPanel2.SuspendLayout()
        Me.ContentPanel4.SuspendLayout()
        Me.ContentPanel5.SuspendLayout()
        CType(Me.RecordGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContentPanel1
        '
        Me.ContentPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ContentPanel1.Controls.Add(Me.OptionCheckBox2)
        Me.ContentPanel1.Controls.Add(Me.FieldLabel13)
        Me.ContentPanel1.Controls.Add(Me.OptionCheckBox1)
        Me.ContentPanel1.Controls.Add(Me.FieldLabel12)
        Me.ContentPanel1.Controls.Add(Me.FieldLabel11)
        Me.ContentPanel1.Controls.Add(Me.FieldLabel10)
        Me.ContentPanel1.Controls.Add(Me.FieldLabel9)
        Me.ContentPanel1.Controls.Add(Me.FieldLabel8)
        Me.ContentPanel1.Controls.Add(Me.FieldLabel7)
        Me.ContentPanel1.Controls.Add(Me.FieldLabel6)
        Me.ContentPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ContentPanel1.Location = New System.Drawing.Point(772, 0)
        Me.ContentPanel1.Name = hh.ResourceStrings.GetString(3388)
        Me.ContentPanel1.Size = New System.Drawing.Size(101, 577)
        Me.ContentPanel1.TabIndex = 1
        '
        'OptionCheckBox2
        '
        Me.OptionCheckBox2.AutoSize = True
        Me.OptionCheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.OptionCheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OptionCheckBox2.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.OptionCheckBox2.ForeColor = System.Drawing.Color.Maroon
        Me.OptionCheckBox2.Location = New System.Drawing.Point(18, 290)
        Me.OptionCheckBox2.Name = hh.ResourceStrings.GetString(36944)
        Me.OptionCheckBox2.Size = New System.Drawing.Size(68, 23)
        Me.OptionCheckBox2.TabIndex = 9
        Me.OptionCheckBox2.Text = hh.ResourceStrings.GetString(73350)
        Me.OptionCheckBox2.UseVisualStyleBackColor = False
        '
        'FieldLabel13
        '
        Me.FieldLabel13.AutoSize = True
        Me.FieldLabel13.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel13.Location = New System.Drawing.Point(16, 146)
        Me.FieldLabel13.Name = hh.ResourceStrings.GetString(33174)
        Me.FieldLabel13.Size = New System.Drawing.Size(53, 12)
        Me.FieldLabel13.TabIndex = 8
        Me.FieldLabel13.Text = hh.ResourceStrings.GetString(73358)
        '
        'OptionCheckBox1
        '
        Me.OptionCheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OptionCheckBox1.AutoSize = True
        Me.OptionCheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.OptionCheckBox1.Enabled = False
        Me.OptionCheckBox1.Location = New System.Drawing.Point(15, 546)
        Me.OptionCheckBox1.Name = hh.ResourceStrings.GetString(73374)
        Me.OptionCheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.OptionCheckBox1.TabIndex = 10
        Me.OptionCheckBox1.Text = hh.ResourceStrings.GetString(73396)
        Me.OptionCheckBox1.UseVisualStyleBackColor = False
        '
        'FieldLabel12
        '
        Me.FieldLabel12.AutoSize = True
        Me.FieldLabel12.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel12.Enabled = False
        Me.FieldLabel12.Location = New System.Drawing.Point(16, 251)
        Me.FieldLabel12.Name = hh.ResourceStrings.GetString(33226)
        Me.FieldLabel12.Size = New System.Drawing.Size(53, 12)
        Me.FieldLabel12.TabIndex = 6
        Me.FieldLabel12.Text = hh.ResourceStrings.GetString(73408)
        '
        'FieldLabel11
        '
        Me.FieldLabel11.AutoSize = True
        Me.FieldLabel11.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel11.Location = New System.Drawing.Point(16, 215)
        Me.FieldLabel11.Name = hh.ResourceStrings.GetString(33280)
        Me.FieldLabel11.Size = New System.Drawing.Size(53, 12)
        Me.FieldLabel11.TabIndex = 5
        Me.FieldLabel11.Text = hh.ResourceStrings.GetString(73424)
        '
        'FieldLabel10
        '
        Me.FieldLabel10.AutoSize = True
        Me.FieldLabel10.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel10.Location = New System.Drawing.Point(16, 181)
        Me.FieldLabel10.Name = hh.ResourceStrings.GetString(33332)
        Me.FieldLabel10.Size = New System.Drawing.Size(53, 12)
        Me.FieldLabel10.TabIndex = 4
        Me.FieldLabel10.Text = hh.ResourceStrings.GetString(73440)
        '
        'FieldLabel9
        '
        Me.FieldLabel9.AutoSize = True
        Me.FieldLabel9.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel9.Location = New System.Drawing.Point(16, 112)
        Me.FieldLabel9.Name = hh.ResourceStrings.GetString(21286)
        Me.FieldLabel9.Size = New System.Drawing.Size(59, 12)
        Me.FieldLabel9.TabIndex = 3
        Me.FieldLabel9.Text = hh.ResourceStrings.GetString(73456)
        '
        'FieldLabel8
        '
        Me.FieldLabel8.AutoSize = True
        Me.FieldLabel8.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel8.Location = New System.Drawing.Point(16, 79)
        Me.FieldLabel8.Name = hh.ResourceStrings.GetString(19930)
        Me.FieldLabel8.Size = New System.Drawing.Size(59, 12)
        Me.FieldLabel8.TabIndex = 2
        Me.FieldLabel8.Text = hh.ResourceStrings.GetString(73472)
        '
        'FieldLabel7
        '
        Me.FieldLabel7.AutoSize = True
        Me.FieldLabel7.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel7.Location = New System.Drawing.Point(16, 47)
        Me.FieldLabel7.Name = hh.ResourceStrings.GetString(19878)
        Me.FieldLabel7.Size = New System.Drawing.Size(47, 12)
        Me.FieldLabel7.TabIndex = 1
        Me.FieldLabel7.Text = hh.ResourceStrings.GetString(73488)
        '
        'FieldLabel6
        '
        Me.FieldLabel6.AutoSize = True
        Me.FieldLabel6.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel6.Location = New System.Drawing.Point(16, 17)
        Me.FieldLabel6.Name = hh.ResourceStrings.GetString(12830)
        Me.FieldLabel6.Size = New System.Drawing.Size(47, 12)
        Me.FieldLabel6.TabIndex = 0
        Me.FieldLabel6.Text = hh.ResourceStrings.GetString(73502)
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem, Me.MenuSeparator3, Me.ClearMenuItem})
        Me.RowContextMenu.Name = hh.ResourceStrings.GetString(34402)
        Me.RowContextMenu.Size = New System.Drawing.Size(101, 54)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = hh.ResourceStrings.GetString(34360)
        Me.DeleteMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.DeleteMenuItem.Text = hh.ResourceStrings.GetString(32982)
        '
        'MenuSeparator3
        '
        Me.MenuSeparator3.Name = hh.ResourceStrings.GetString(41786)
        Me.MenuSeparator3.Size = New System.Drawing.Size(97, 6)
        '
        'ClearMenuItem
        '
        Me.ClearMenuItem.Name = hh.ResourceStrings.GetString(73516)
        Me.ClearMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.ClearMenuItem.Text = hh.ResourceStrings.GetString(73558)
        '
        'ImageButton1
        '
        Me.ImageButton1.BackColor = System.Drawing.Color.Transparent
        Me.ImageButton1.BackgroundImage = GetStoredImageA()
        Me.ImageButton1.PreviewImage = GetStoredImageB()
        Me.ImageButton1.PreviewTitle = ""
        Me.ImageButton1.PreviewThumbnail = GetStoredImageC()
        Me.ImageButton1.PreviewIndex = 255
        Me.ImageButton1.PreviewColor = System.Drawing.Color.White
        Me.ImageButton1.PreviewOverlay = GetStoredImageA()
        Me.ImageButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImageButton1.Location = New System.Drawing.Point(469, 12)
        Me.ImageButton1.Name = hh.ResourceStrings.GetString(12076)
        Me.ImageButton1.Size = New System.Drawing.Size(21, 21)
        Me.ImageButton1.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.ImageButton1, hh.ResourceStrings.GetString(21754))
        '
        'ThemedSplitter1
        '
        Me.ThemedSplitter1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.ThemedSplitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ThemedSplitter1.Enabled = False
        Me.ThemedSplitter1.Location = New System.Drawing.Point(768, 0)
        Me.ThemedSplitter1.Name = hh.ResourceStrings.GetString(6906)
        Me.ThemedSplitter1.Size = New System.Drawing.Size(4, 577)
        Me.ThemedSplitter1.ThemeFirstColor = System.Drawing.Color.Transparent
        Me.ThemedSplitter1.ThemeSecondColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.ThemedSplitter1.ThemeThirdColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ThemedSplitter1.ThemeSize = 90.0!
        Me.ThemedSplitter1.TabIndex = 14
        Me.ThemedSplitter1.TabStop = False
        '
        'LayoutSplitter3
        '
        Me.LayoutSplitter3.BackColor = System.Drawing.Color.White
        Me.LayoutSplitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutSplitter3.Enabled = False
        Me.LayoutSplitter3.Location = New System.Drawing.Point(0, 114)
        Me.LayoutSplitter3.Name = hh.ResourceStrings.GetString(34056)
        Me.LayoutSplitter3.Size = New System.Drawing.Size(768, 3)
        Me.LayoutSplitter3.TabIndex = 18
        Me.LayoutSplitter3.TabStop = False
        '
        'ContentPanel3
        '
        Me.ContentPanel3.Controls.Add(Me.ContentPanel7)
        Me.ContentPanel3.Controls.Add(Me.LayoutSplitter5)
        Me.ContentPanel3.Controls.Add(Me.ContentPanel6)
        Me.ContentPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ContentPanel3.Location = New System.Drawing.Point(0, 72)
        Me.ContentPanel3.Name = hh.ResourceStrings.GetString(2634)
        Me.ContentPanel3.Size = New System.Drawing.Size(768, 42)
        Me.ContentPanel3.TabIndex = 17
        '
        'ContentPanel7
        '
        Me.ContentPanel7.Controls.Add(Me.ValueTextBox1)
        Me.ContentPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel7.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel7.Name = hh.ResourceStrings.GetString(34100)
        Me.ContentPanel7.Size = New System.Drawing.Size(670, 42)
        Me.ContentPanel7.TabIndex = 2
        '
        'ValueTextBox1
        '
        Me.ValueTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ValueTextBox1.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ValueTextBox1.ForeColor = System.Drawing.Color.Silver
        Me.ValueTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.ValueTextBox1.Name = hh.ResourceStrings.GetString(12662)
        Me.ValueTextBox1.InputText = hh.ResourceStrings.GetString(34470)
        Me.ValueTextBox1.InputFlagV = True
        Me.ValueTextBox1.InputFlagT = True
        Me.ValueTextBox1.Size = New System.Drawing.Size(670, 41)
        Me.ValueTextBox1.TabIndex = 4
        Me.ValueTextBox1.Text = hh.ResourceStrings.GetString(34470)
        '
        'LayoutSplitter5
        '
        Me.LayoutSplitter5.BackColor = System.Drawing.Color.White
        Me.LayoutSplitter5.Dock = System.Windows.Forms.DockStyle.Right
        Me.LayoutSplitter5.Enabled = False
        Me.LayoutSplitter5.Location = New System.Drawing.Point(670, 0)
        Me.LayoutSplitter5.Name = hh.ResourceStrings.GetString(34078)
        Me.LayoutSplitter5.Size = New System.Drawing.Size(3, 42)
        Me.LayoutSplitter5.TabIndex = 1
        Me.LayoutSplitter5.TabStop = False
        '
        'ContentPanel6
        '
        Me.ContentPanel6.Controls.Add(Me.ActionButton1)
        Me.ContentPanel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.ContentPanel6.Location = New System.Drawing.Point(673, 0)
        Me.ContentPanel6.Name = hh.ResourceStrings.GetString(3330)
        Me.ContentPanel6.Size = New System.Drawing.Size(95, 42)
        Me.ContentPanel6.TabIndex = 0
        Me.ContentPanel6.Visible = False
        '
        'ActionButton1
        '
        Me.ActionButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.ActionButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ActionButton1.ForeColor = System.Drawing.Color.White
        Me.ActionButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ActionButton1.Location = New System.Drawing.Point(0, 0)
        Me.ActionButton1.Name = hh.ResourceStrings.GetString(32946)
        Me.ActionButton1.Size = New System.Drawing.Size(95, 42)
        Me.ActionButton1.TabIndex = 5
        Me.ActionButton1.Text = hh.ResourceStrings.GetString(67156)
        Me.ActionButton1.UseVisualStyleBackColor = False
        '
        'LayoutSplitter2
        '
        Me.LayoutSplitter2.BackColor = System.Drawing.Color.White
        Me.LayoutSplitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutSplitter2.Enabled = False
        Me.LayoutSplitter2.Location = New System.Drawing.Point(0, 69)
        Me.LayoutSplitter2.Name = hh.ResourceStrings.GetString(33560)
        Me.LayoutSplitter2.Size = New System.Drawing.Size(768, 3)
        Me.LayoutSplitter2.TabIndex = 16
        Me.LayoutSplitter2.TabStop = False
        '
        'ContentPanel2
        '
        Me.ContentPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ContentPanel2.Controls.Add(Me.ImageButton1)
        Me.ContentPanel2.Controls.Add(Me.OptionComboBox1)
        Me.ContentPanel2.Controls.Add(Me.FieldLabel15)
        Me.ContentPanel2.Controls.Add(Me.ValueTextBox5)
        Me.ContentPanel2.Controls.Add(Me.FieldLabel5)
        Me.ContentPanel2.Controls.Add(Me.ValueTextBox3)
        Me.ContentPanel2.Controls.Add(Me.FieldLabel3)
        Me.ContentPanel2.Controls.Add(Me.ValueTextBox2)
        Me.ContentPanel2.Controls.Add(Me.FieldLabel1)
        Me.ContentPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ContentPanel2.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel2.Name = hh.ResourceStrings.GetString(12226)
        Me.ContentPanel2.Size = New System.Drawing.Size(768, 69)
        Me.ContentPanel2.TabIndex = 15
        '
        'OptionComboBox1
        '
        Me.OptionComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.OptionComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.OptionComboBox1.FormattingEnabled = True
        Me.OptionComboBox1.Location = New System.Drawing.Point(286, 13)
        Me.OptionComboBox1.Name = hh.ResourceStrings.GetString(33860)
        Me.OptionComboBox1.FilterText = ""
        Me.OptionComboBox1.FilterFlagP = True
        Me.OptionComboBox1.FilterFlagO = True
        Me.OptionComboBox1.Size = New System.Drawing.Size(177, 20)
        Me.OptionComboBox1.TabIndex = 1
        '
        'FieldLabel15
        '
        Me.FieldLabel15.AutoSize = True
        Me.FieldLabel15.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel15.ForeColor = System.Drawing.Color.Blue
        Me.FieldLabel15.Location = New System.Drawing.Point(240, 17)
        Me.FieldLabel15.Name = hh.ResourceStrings.GetString(33122)
        Me.FieldLabel15.Size = New System.Drawing.Size(41, 12)
        Me.FieldLabel15.TabIndex = 67
        Me.FieldLabel15.Text = hh.ResourceStrings.GetString(73304)
        '
        'ValueTextBox5
        '
        Me.ValueTextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValueTextBox5.Location = New System.Drawing.Point(286, 41)
        Me.ValueTextBox5.Name = hh.ResourceStrings.GetString(19854)
        Me.ValueTextBox5.InputText = ""
        Me.ValueTextBox5.InputFlagT = True
        Me.ValueTextBox5.Size = New System.Drawing.Size(387, 21)
        Me.ValueTextBox5.TabIndex = 3
        '
        'FieldLabel5
        '
        Me.FieldLabel5.AutoSize = True
        Me.FieldLabel5.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel5.Location = New System.Drawing.Point(241, 45)
        Me.FieldLabel5.Name = hh.ResourceStrings.GetString(3404)
        Me.FieldLabel5.Size = New System.Drawing.Size(29, 12)
        Me.FieldLabel5.TabIndex = 65
        Me.FieldLabel5.Text = hh.ResourceStrings.GetString(33034)
        '
        'ValueTextBox3
        '
        Me.ValueTextBox3.Location = New System.Drawing.Point(63, 41)
        Me.ValueTextBox3.Name = hh.ResourceStrings.GetString(19724)
        Me.ValueTextBox3.InputText = ""
        Me.ValueTextBox3.InputFlagT = True
        Me.ValueTextBox3.Size = New System.Drawing.Size(168, 21)
        Me.ValueTextBox3.TabIndex = 2
        '
        'FieldLabel3
        '
        Me.FieldLabel3.AutoSize = True
        Me.FieldLabel3.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel3.Location = New System.Drawing.Point(15, 45)
        Me.FieldLabel3.Name = hh.ResourceStrings.GetString(3254)
        Me.FieldLabel3.Size = New System.Drawing.Size(41, 12)
        Me.FieldLabel3.TabIndex = 61
        Me.FieldLabel3.Text = hh.ResourceStrings.GetString(34496)
        '
        'ValueTextBox2
        '
        Me.ValueTextBox2.Location = New System.Drawing.Point(63, 13)
        Me.ValueTextBox2.Name = hh.ResourceStrings.GetString(12856)
        Me.ValueTextBox2.ReadOnly = True
        Me.ValueTextBox2.InputText = ""
        Me.ValueTextBox2.InputFlagT = True
        Me.ValueTextBox2.Size = New System.Drawing.Size(168, 21)
        Me.ValueTextBox2.TabIndex = 0
        '
        'FieldLabel1
        '
        Me.FieldLabel1.AutoSize = True
        Me.FieldLabel1.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel1.ForeColor = System.Drawing.Color.Blue
        Me.FieldLabel1.Location = New System.Drawing.Point(12, 17)
        Me.FieldLabel1.Name = hh.ResourceStrings.GetString(3314)
        Me.FieldLabel1.Size = New System.Drawing.Size(41, 12)
        Me.FieldLabel1.TabIndex = 2
        Me.FieldLabel1.Text = hh.ResourceStrings.GetString(34506)
        '
        'ThemedSplitter2
        '
        Me.ThemedSplitter2.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.ThemedSplitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ThemedSplitter2.Enabled = False
        Me.ThemedSplitter2.Location = New System.Drawing.Point(0, 117)
        Me.ThemedSplitter2.Name = hh.ResourceStrings.GetString(22888)
        Me.ThemedSplitter2.Size = New System.Drawing.Size(768, 4)
        Me.ThemedSplitter2.ThemeFirstColor = System.Drawing.Color.Transparent
        Me.ThemedSplitter2.ThemeSecondColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.ThemedSplitter2.ThemeThirdColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ThemedSplitter2.ThemeSize = 90.0!
        Me.ThemedSplitter2.TabIndex = 19
        Me.ThemedSplitter2.TabStop = False
        '
        'ContentPanel4
        '
        Me.ContentPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ContentPanel4.Controls.Add(Me.FieldLabel16)
        Me.ContentPanel4.Controls.Add(Me.ActionButton4)
        Me.ContentPanel4.Controls.Add(Me.FieldLabel14)
        Me.ContentPanel4.Controls.Add(Me.ActionButton2)
        Me.ContentPanel4.Controls.Add(Me.FieldLabel4)
        Me.ContentPanel4.Controls.Add(Me.FieldLabel2)
        Me.ContentPanel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ContentPanel4.Location = New System.Drawing.Point(0, 525)
        Me.ContentPanel4.Name = hh.ResourceStrings.GetString(3230)
        Me.ContentPanel4.Size = New System.Drawing.Size(768, 52)
        Me.ContentPanel4.TabIndex = 21
        '
        'FieldLabel16
        '
        Me.FieldLabel16.AutoEllipsis = True
        Me.FieldLabel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FieldLabel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.FieldLabel16.Location = New System.Drawing.Point(0, 0)
        Me.FieldLabel16.Name = hh.ResourceStrings.GetString(33016)
        Me.FieldLabel16.Size = New System.Drawing.Size(768, 1)
        Me.FieldLabel16.TabIndex = 11
        '
        'ActionButton4
        '
        Me.ActionButton4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionButton4.Image = GetStoredImageD()
        Me.ActionButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ActionButton4.Location = New System.Drawing.Point(592, 8)
        Me.ActionButton4.Name = hh.ResourceStrings.GetString(34548)
        Me.ActionButton4.Size = New System.Drawing.Size(72, 37)
        Me.ActionButton4.TabIndex = 8
        Me.ActionButton4.Text = hh.ResourceStrings.GetString(34566)
        Me.ActionButton4.UseVisualStyleBackColor = True
        '
        'FieldLabel14
        '
        Me.FieldLabel14.AutoSize = True
        Me.FieldLabel14.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel14.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FieldLabel14.ForeColor = System.Drawing.Color.Red
        Me.FieldLabel14.Location = New System.Drawing.Point(211, 17)
        Me.FieldLabel14.Name = hh.ResourceStrings.GetString(33068)
        Me.FieldLabel14.Size = New System.Drawing.Size(98, 21)
        Me.FieldLabel14.TabIndex = 10
        Me.FieldLabel14.Text = hh.ResourceStrings.GetString(73566)
        Me.FieldLabel14.Visible = False
        '
        'ActionButton2
        '
        Me.ActionButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionButton2.Image = GetStoredImageE()
        Me.ActionButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ActionButton2.Location = New System.Drawing.Point(670, 8)
        Me.ActionButton2.Name = hh.ResourceStrings.GetString(32964)
        Me.ActionButton2.Size = New System.Drawing.Size(95, 38)
        Me.ActionButton2.TabIndex = 7
        Me.ActionButton2.Text = hh.ResourceStrings.GetString(57362)
        Me.ActionButton2.UseVisualStyleBackColor = True
        '
        'FieldLabel4
        '
        Me.FieldLabel4.AutoSize = True
        Me.FieldLabel4.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel4.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FieldLabel4.Location = New System.Drawing.Point(93, 17)
        Me.FieldLabel4.Name = hh.ResourceStrings.GetString(3346)
        Me.FieldLabel4.Size = New System.Drawing.Size(46, 21)
        Me.FieldLabel4.TabIndex = 1
        Me.FieldLabel4.Text = hh.ResourceStrings.GetString(36476)
        '
        'FieldLabel2
        '
        Me.FieldLabel2.AutoSize = True
        Me.FieldLabel2.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel2.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FieldLabel2.Location = New System.Drawing.Point(11, 17)
        Me.FieldLabel2.Name = hh.ResourceStrings.GetString(3420)
        Me.FieldLabel2.Size = New System.Drawing.Size(76, 21)
        Me.FieldLabel2.TabIndex = 0
        Me.FieldLabel2.Text = hh.ResourceStrings.GetString(34516)
        '
        'ContentPanel5
        '
        Me.ContentPanel5.Controls.Add(Me.RecordGrid)
        Me.ContentPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel5.Location = New System.Drawing.Point(0, 121)
        Me.ContentPanel5.Name = hh.ResourceStrings.GetString(3298)
        Me.ContentPanel5.Size = New System.Drawing.Size(768, 404)
        Me.ContentPanel5.TabIndex = 22
        '
        'RecordGrid
        '
        Me.RecordGrid.AllowUserToAddRows = False
        Me.RecordGrid.AllowUserToDeleteRows = False
        Me.RecordGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.RecordGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RecordGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.RecordGrid.BackgroundColor = System.Drawing.Color.White
        Me.RecordGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RecordGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.RecordGrid.ColumnHeadersHeight = 25
        Me.RecordGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.RecordGrid.ContextMenuStrip = Me.RowContextMenu
        Me.RecordGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecordGrid.GridColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.RecordGrid.Location = New System.Drawing.Point(0, 0)
        Me.RecordGrid.MultiSelect = False
        Me.RecordGrid.Name = hh.ResourceStrings.GetString(34440)
        Me.RecordGrid.RowHeadersWidth = 40
        Me.RecordGrid.RowTemplate.Height = 23
        Me.RecordGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RecordGrid.Size = New System.Drawing.Size(768, 404)
        Me.RecordGrid.TabIndex = 6
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 577)
        Me.Controls.Add(Me.ContentPanel5)
        Me.Controls.Add(Me.ContentPanel4)
        Me.Controls.Add(Me.ThemedSplitter2)
        Me.Controls.Add(Me.LayoutSplitter3)
        Me.Controls.Add(Me.ContentPanel3)
        Me.Controls.Add(Me.LayoutSplitter2)
        Me.Controls.Add(Me.ContentPanel2)
        Me.Controls.Add(Me.ThemedSplitter1)
        Me.Controls.Add(Me.ContentPanel1)
        Me.Name = hh.ResourceStrings.GetString(5170)
        Me.Text = hh.ResourceStrings.GetString(5170)
        Me.ContentPanel1.ResumeLayout(False)
        Me.ContentPanel1.PerformLayout()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ContentPanel3.ResumeLayout(False)
        Me.ContentPanel7.ResumeLayout(False)
        Me.ContentPanel7.PerformLayout()
        Me.ContentPanel6.ResumeLayout(False)
        Me.ContentPanel2.ResumeLayout(False)
        Me.ContentPanel2.PerformLayout()
        Me.ContentPanel4.ResumeLayout(False)
        Me.ContentPanel4.PerformLayout()
        Me.ContentPanel5.ResumeLayout(False)
        CType(Me.RecordGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
