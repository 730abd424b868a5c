Namespace Reporting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MyTextBox5 = New App.Controls3.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MyTextBox3 = New App.Controls3.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New App.Controls3.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.删除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.MyTextBox1 = New App.Controls3.CustomTextBox()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.MtSplitter1 = New LayoutHosts.Splitter3D()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.MyTextBox5)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.MyTextBox3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.MyTextBox2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = hh.ResourceStrings.GetString(3388)
        Me.Panel1.Size = New System.Drawing.Size(875, 78)
        Me.Panel1.TabIndex = 6
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Location = New System.Drawing.Point(323, 46)
        Me.MyTextBox5.Name = hh.ResourceStrings.GetString(19854)
        Me.MyTextBox5.PromptText = ""
        Me.MyTextBox5.CustomMenuEnabled = True
        Me.MyTextBox5.Size = New System.Drawing.Size(392, 21)
        Me.MyTextBox5.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(272, 50)
        Me.Label5.Name = hh.ResourceStrings.GetString(3404)
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = hh.ResourceStrings.GetString(33034)
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(66, 46)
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
        Me.Label3.Location = New System.Drawing.Point(15, 50)
        Me.Label3.Name = hh.ResourceStrings.GetString(3254)
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = hh.ResourceStrings.GetString(34496)
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(66, 15)
        Me.MyTextBox2.Name = hh.ResourceStrings.GetString(12856)
        Me.MyTextBox2.ReadOnly = True
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(168, 21)
        Me.MyTextBox2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(15, 19)
        Me.Label1.Name = hh.ResourceStrings.GetString(3314)
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = hh.ResourceStrings.GetString(34506)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 547)
        Me.Panel2.Name = hh.ResourceStrings.GetString(12226)
        Me.Panel2.Size = New System.Drawing.Size(875, 55)
        Me.Panel2.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = hh.ResourceStrings.GetString(3420)
        Me.Label2.Size = New System.Drawing.Size(875, 1)
        Me.Label2.TabIndex = 72
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(237, 25)
        Me.Label10.Name = hh.ResourceStrings.GetString(33332)
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 71
        Me.Label10.Text = hh.ResourceStrings.GetString(7520)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(190, 25)
        Me.Label11.Name = hh.ResourceStrings.GetString(33280)
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = hh.ResourceStrings.GetString(34516)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(153, 25)
        Me.Label8.Name = hh.ResourceStrings.GetString(19930)
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = hh.ResourceStrings.GetString(7520)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(95, 25)
        Me.Label9.Name = hh.ResourceStrings.GetString(21286)
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = hh.ResourceStrings.GetString(34526)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(57, 25)
        Me.Label7.Name = hh.ResourceStrings.GetString(19878)
        Me.Label7.Size = New System.Drawing.Size(11, 12)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = hh.ResourceStrings.GetString(7520)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(10, 25)
        Me.Label6.Name = hh.ResourceStrings.GetString(12830)
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = hh.ResourceStrings.GetString(34538)
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Image = Global.App.Imaging.ImageResources.BitmapResource2004()
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(660, 10)
        Me.Button4.Name = hh.ResourceStrings.GetString(34548)
        Me.Button4.Size = New System.Drawing.Size(86, 37)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = hh.ResourceStrings.GetString(34566)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Image = Global.App.Imaging.ImageResources.BitmapResource790()
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(756, 10)
        Me.Button2.Name = hh.ResourceStrings.GetString(32964)
        Me.Button2.Size = New System.Drawing.Size(112, 37)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = hh.ResourceStrings.GetString(34828)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 78)
        Me.Splitter1.Name = hh.ResourceStrings.GetString(33582)
        Me.Splitter1.Size = New System.Drawing.Size(875, 3)
        Me.Splitter1.TabIndex = 11
        Me.Splitter1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.删除ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = hh.ResourceStrings.GetString(34402)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(101, 26)
        '
        '删除ToolStripMenuItem
        '
        Me.删除ToolStripMenuItem.Name = hh.ResourceStrings.GetString(34360)
        Me.删除ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.删除ToolStripMenuItem.Text = hh.ResourceStrings.GetString(32982)
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.White
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Enabled = False
        Me.Splitter3.Location = New System.Drawing.Point(0, 129)
        Me.Splitter3.Name = hh.ResourceStrings.GetString(34056)
        Me.Splitter3.Size = New System.Drawing.Size(875, 3)
        Me.Splitter3.TabIndex = 15
        Me.Splitter3.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.MyTextBox1)
        Me.Panel4.Controls.Add(Me.Splitter4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 81)
        Me.Panel4.Name = hh.ResourceStrings.GetString(3230)
        Me.Panel4.Size = New System.Drawing.Size(875, 48)
        Me.Panel4.TabIndex = 14
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyTextBox1.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.ForeColor = System.Drawing.Color.Silver
        Me.MyTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.MyTextBox1.Name = hh.ResourceStrings.GetString(12662)
        Me.MyTextBox1.PromptText = hh.ResourceStrings.GetString(34470)
        Me.MyTextBox1.ShowPrompt = True
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(872, 47)
        Me.MyTextBox1.TabIndex = 4
        Me.MyTextBox1.Text = hh.ResourceStrings.GetString(34470)
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.White
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter4.Enabled = False
        Me.Splitter4.Location = New System.Drawing.Point(872, 0)
        Me.Splitter4.Name = hh.ResourceStrings.GetString(33760)
        Me.Splitter4.Size = New System.Drawing.Size(3, 48)
        Me.Splitter4.TabIndex = 1
        Me.Splitter4.TabStop = False
        '
        'MtSplitter1
        '
        Me.MtSplitter1.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.MtSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MtSplitter1.Enabled = False
        Me.MtSplitter1.Location = New System.Drawing.Point(0, 132)
        Me.MtSplitter1.Name = hh.ResourceStrings.GetString(6906)
        Me.MtSplitter1.Size = New System.Drawing.Size(875, 4)
        Me.MtSplitter1.BorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter1.DarkColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.MtSplitter1.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MtSplitter1.GradientAngle = 90.0!
        Me.MtSplitter1.TabIndex = 17
        Me.MtSplitter1.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DataGridView1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 136)
        Me.Panel5.Name = hh.ResourceStrings.GetString(3298)
        Me.Panel5.Size = New System.Drawing.Size(875, 411)
        Me.Panel5.TabIndex = 18
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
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
        Me.DataGridView1.Size = New System.Drawing.Size(875, 411)
        Me.DataGridView1.TabIndex = 8
        '
        'ReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 602)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.MtSplitter1)
        Me.Controls.Add(Me.Splitter3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = hh.ResourceStrings.GetString(3118)
        Me.Text = hh.ResourceStrings.GetString(3118)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox5 As App.Controls3.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As App.Controls3.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents MtSplitter1 As LayoutHosts.Splitter3D
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
End Namespace
