Namespace RecordBrowser
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        ' DebuggerStepThrough on this method makes the debugger step over the whole layout build.
        Me.components = New System.ComponentModel.Container()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        ' The menu is created with Me.components, so it is disposed along with that container.
        Me.cms_phparts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsPh_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsPh_Delet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker6 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker7 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker8 = New System.ComponentModel.BackgroundWorker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnPh_Add = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPh_Del = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPh_Save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPh_Print = New System.Windows.Forms.ToolStripButton()
        Me.Label8 = New LayoutHosts.Splitter3D()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lvwDanju = New System.Windows.Forms.ListView()
        Me.ch0 = New System.Windows.Forms.ColumnHeader()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Label2 = New App.Controls3.CustomTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button1 = New ProgressWidgets.ProgressView()
        Me.Dashboard1 = New App.Dashboard.DashboardControl()
        Me.Panel1 = New LayoutHosts.Splitter3D()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button4 = New App.Controls3.CustomTextBox()
        Me.TextBox1 = New System.Windows.Forms.Label()
        Me.Label33 = New App.Controls3.CustomTextBox()
        Me.Button6 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New ComboWidgets.SearchComboBox()
        Me.Button2 = New System.Windows.Forms.Label()
        ' Layout is suspended on every container before any property changes, so docking is worked
        ' out once at the matching ResumeLayout calls instead of after each setting.
        Me.cms_phparts.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cms_phparts
        '
        Me.cms_phparts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsPh_Print, Me.ToolStripSeparator1, Me.cmsPh_Delet, Me.ToolStripSeparator2, Me.ToolStripMenuItem1, Me.ToolStripSeparator6, Me.ToolStripMenuItem2})
        Me.cms_phparts.Name = "cms_phparts"
        Me.cms_phparts.Size = New System.Drawing.Size(125, 110)
        '
        'cmsPh_Print
        '
        Me.cmsPh_Print.Name = "cmsPh_Print"
        Me.cmsPh_Print.Size = New System.Drawing.Size(124, 22)
        Me.cmsPh_Print.Text = "打印(&P)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(121, 6)
        '
        'cmsPh_Delet
        '
        Me.cmsPh_Delet.Name = "cmsPh_Delet"
        Me.cmsPh_Delet.Size = New System.Drawing.Size(124, 22)
        Me.cmsPh_Delet.Text = "删除(&D)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(121, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(121, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPh_Add, Me.ToolStripSeparator3, Me.btnPh_Del, Me.ToolStripSeparator4, Me.btnPh_Save, Me.ToolStripSeparator5, Me.btnPh_Print})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(962, 39)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnPh_Add
        '
        Me.btnPh_Add.Image = Nothing
        Me.btnPh_Add.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ' Magenta pixels in the button image are drawn as transparent; the other buttons use the
        ' same rule.
        Me.btnPh_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPh_Add.Name = "btnPh_Add"
        Me.btnPh_Add.Size = New System.Drawing.Size(92, 36)
        ' (&N) lets Alt+N trigger the button; the same pattern gives Alt+D, Alt+S and Alt+P on the
        ' others.
        Me.btnPh_Add.Text = "新建(&N)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btnPh_Del
        '
        Me.btnPh_Del.Image = Nothing
        Me.btnPh_Del.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPh_Del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPh_Del.Name = "btnPh_Del"
        Me.btnPh_Del.Size = New System.Drawing.Size(92, 36)
        Me.btnPh_Del.Text = "删除(&D)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btnPh_Save
        '
        Me.btnPh_Save.Image = Nothing
        Me.btnPh_Save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPh_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPh_Save.Name = "btnPh_Save"
        Me.btnPh_Save.Size = New System.Drawing.Size(92, 36)
        Me.btnPh_Save.Text = "保存(&S)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'btnPh_Print
        '
        Me.btnPh_Print.Image = Nothing
        Me.btnPh_Print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPh_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPh_Print.Name = "btnPh_Print"
        Me.btnPh_Print.Size = New System.Drawing.Size(92, 36)
        Me.btnPh_Print.Text = "打印(&P)"
        '
        'Label8
        '
        Me.Label8.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Location = New System.Drawing.Point(809, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(4, 596)
        Me.Label8.BorderColor = System.Drawing.Color.Transparent
        Me.Label8.DarkColor = System.Drawing.Color.FromArgb(189, 189, 189)
        Me.Label8.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label8.GradientAngle = 90.0!
        Me.Label8.TabIndex = 10
        Me.Label8.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel12)
        Me.Panel3.Controls.Add(Me.Splitter1)
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(813, 39)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(149, 596)
        Me.Panel3.TabIndex = 9
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.lvwDanju)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 27)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(149, 569)
        Me.Panel12.TabIndex = 2
        '
        'lvwDanju
        '
        Me.lvwDanju.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwDanju.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ch0})
        Me.lvwDanju.Dock = System.Windows.Forms.DockStyle.Fill
        ' Character set 134 selects GB2312, so 宋体 renders the Chinese item text.
        Me.lvwDanju.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lvwDanju.FullRowSelect = True
        Me.lvwDanju.Location = New System.Drawing.Point(0, 0)
        Me.lvwDanju.Name = "lvwDanju"
        Me.lvwDanju.ShowItemToolTips = True
        Me.lvwDanju.Size = New System.Drawing.Size(149, 569)
        ' Ascending sorting orders items by their text as they are added. An index read before an
        ' insert may therefore point at a different item afterwards.
        Me.lvwDanju.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwDanju.TabIndex = 11
        Me.lvwDanju.UseCompatibleStateImageBehavior = False
        Me.lvwDanju.View = System.Windows.Forms.View.Details
        '
        'ch0
        '
        Me.ch0.Text = "进价"
        ' This is a fixed 123 px of the 149-px list; the column does not resize with the panel.
        Me.ch0.Width = 123
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        ' Disabled so it cannot be dragged; it only leaves a fixed 3-px white gap between the
        ' header field and the list.
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 24)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(149, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Splitter2)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(149, 24)
        Me.Panel6.TabIndex = 0
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.White
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(149, 3)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(0, 3)
        Me.Label2.MaxLength = 200
        Me.Label2.Name = "Label2"
        Me.Label2.PromptText = ""
        Me.Label2.ShowPrompt = True
        Me.Label2.CustomMenuEnabled = True
        Me.Label2.Size = New System.Drawing.Size(149, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(809, 596)
        Me.Panel2.TabIndex = 11
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Dashboard1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 60)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(809, 536)
        Me.Panel5.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Button1.Percentage = 0.0!
        Me.Button1.ShowPercentage = False
        Me.Button1.Location = New System.Drawing.Point(276, 162)
        Me.Button1.Name = "Button1"
        Me.Button1.SpinTicks = 0L
        Me.Button1.Caption = ""
        Me.Button1.Subtitle = Nothing
        Me.Button1.Size = New System.Drawing.Size(249, 80)
        Me.Button1.TabIndex = 9
        ' It stays hidden until code sets Visible; while hidden it neither draws nor takes mouse
        ' input over Dashboard1.
        Me.Button1.Visible = False
        '
        'Dashboard1
        '
        Me.Dashboard1.ShowTopGradient = True
        Me.Dashboard1.ShowBottomGradient = True
        Me.Dashboard1.AutoNumber = True
        Me.Dashboard1.TableName = ""
        Me.Dashboard1.PrimaryKey = ""
        Me.Dashboard1.QueryCondition = ""
        Me.Dashboard1.DisplayColumns = ""
        Me.Dashboard1.SelectStatement = ""
        Me.Dashboard1.HeaderText = ""
        Me.Dashboard1.FontColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Dashboard1.DisplayFont = New System.Drawing.Font("宋体", 9.0!)
        Me.Dashboard1.BottomGradientHeight = 40
        Me.Dashboard1.TopGradientLeftColor = System.Drawing.Color.FromArgb(191, 197, 202)
        ' An alpha of 200 out of 255 draws this colour at about 78% opacity.
        Me.Dashboard1.TopLineColor = System.Drawing.Color.FromArgb(200, 96, 155, 173)
        Me.Dashboard1.TopGradientRightColor = System.Drawing.Color.FromArgb(245, 251, 251)
        ' Right-clicking anywhere in the data panel opens cms_phparts with its print and delete
        ' entries.
        Me.Dashboard1.ContextMenuStrip = Me.cms_phparts
        Me.Dashboard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dashboard1.PageCount = 60000L
        Me.Dashboard1.Location = New System.Drawing.Point(0, 0)
        Me.Dashboard1.Name = "Dashboard1"
        Me.Dashboard1.AutoCountRows = True
        Me.Dashboard1.PagingEnabled = False
        Me.Dashboard1.Size = New System.Drawing.Size(809, 536)
        Me.Dashboard1.TabIndex = 0
        Me.Dashboard1.TopGradientHeight = 30
        Me.Dashboard1.BottomGradientLeftColor = System.Drawing.Color.FromArgb(191, 197, 202)
        Me.Dashboard1.BottomLineColor = System.Drawing.Color.FromArgb(200, 96, 155, 173)
        Me.Dashboard1.BottomGradientRightColor = System.Drawing.Color.FromArgb(245, 251, 251)
        '
        'Panel1
        '
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(0, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(809, 4)
        Me.Panel1.BorderColor = System.Drawing.Color.Transparent
        Me.Panel1.DarkColor = System.Drawing.Color.FromArgb(189, 189, 189)
        Me.Panel1.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel1.GradientAngle = 90.0!
        Me.Panel1.TabIndex = 5
        Me.Panel1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.TextBox1)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.ComboBox1)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(809, 56)
        Me.Panel4.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(470, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.PromptText = ""
        Me.Button4.CustomMenuEnabled = True
        Me.Button4.Size = New System.Drawing.Size(182, 21)
        Me.Button4.TabIndex = 5
        '
        'TextBox1
        '
        Me.TextBox1.AutoSize = True
        Me.TextBox1.BackColor = System.Drawing.Color.Transparent
        Me.TextBox1.Location = New System.Drawing.Point(438, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(29, 12)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "TextBox1"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(306, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.PromptText = ""
        Me.Label33.CustomMenuEnabled = True
        Me.Label33.Size = New System.Drawing.Size(123, 21)
        Me.Label33.TabIndex = 3
        '
        'Button6
        '
        Me.Button6.AutoSize = True
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.Location = New System.Drawing.Point(262, 22)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(41, 12)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "Button6"
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.ForeColor = System.Drawing.Color.Black
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(79, 18)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.HintText = ""
        Me.ComboBox1.ShowContextMenu = True
        Me.ComboBox1.AutoCompleteEnabled = True
        Me.ComboBox1.Size = New System.Drawing.Size(177, 20)
        Me.ComboBox1.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        ' The labels sit at y=22 and the 21-px fields at y=18 so that their centres line up: 22 +
        ' 12/2 = 28 against 18 + 21/2 = 28.5.
        Me.Button2.Location = New System.Drawing.Point(20, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(53, 12)
        ' TabIndex runs from 0 to 5 left to right across the header, each label just before its
        ' field.
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Button2"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' The widths add up as 809 (Panel2) + 4 (Label8) + 149 (Panel3) = 962, and the heights as
        ' 39 (ToolStrip1) + 596 = 635.
        Me.ClientSize = New System.Drawing.Size(962, 635)
        ' Controls dock in reverse order of adding. ToolStrip1 is added last, so it docks first
        ' and takes the top 39 px. Panel3 then takes the right 149 px, Label8 the next 4 px at
        ' x=809, and Panel2 fills the rest. Reordering these Add calls changes the layout.
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "MainForm"
        Me.Text = "MainForm"
        ' The containers resume without an immediate layout. PerformLayout is then run only on
        ' ToolStrip1, Panel6, Panel4 and the form, so their children are placed before the form
        ' first shows.
        Me.cms_phparts.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
