Namespace App.Forms3
Partial Class ConfigForm
    Inherits ae.BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._resource = New System.ComponentModel.Container()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MyTextBox18 = New Global.App.Controls3.CustomTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.MyTextBox17 = New Global.App.Controls3.CustomTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.MyComboBox4 = New Global.ComboWidgets.SearchComboBox()
        Me.MyComboBox3 = New Global.ComboWidgets.SearchComboBox()
        Me.MyComboBox2 = New Global.ComboWidgets.SearchComboBox()
        Me.MyComboBox1 = New Global.ComboWidgets.SearchComboBox()
        Me.Splitter6 = New System.Windows.Forms.Splitter()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.MyTextBox11 = New Global.App.Controls3.CustomTextBox()
        Me.MyTextBox16 = New Global.App.Controls3.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MyTextBox15 = New Global.App.Controls3.CustomTextBox()
        Me.MyTextBox12 = New Global.App.Controls3.CustomTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MyTextBox14 = New Global.App.Controls3.CustomTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MyTextBox13 = New Global.App.Controls3.CustomTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Splitter5 = New System.Windows.Forms.Splitter()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New Global.App.Controls3.CustomTextBox()
        Me.MyTextBox10 = New Global.App.Controls3.CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox9 = New Global.App.Controls3.CustomTextBox()
        Me.MyTextBox2 = New Global.App.Controls3.CustomTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyTextBox8 = New Global.App.Controls3.CustomTextBox()
        Me.MyTextBox3 = New Global.App.Controls3.CustomTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MyTextBox7 = New Global.App.Controls3.CustomTextBox()
        Me.MyTextBox4 = New Global.App.Controls3.CustomTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyTextBox6 = New Global.App.Controls3.CustomTextBox()
        Me.MyTextBox5 = New Global.App.Controls3.CustomTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.PngButton1 = New Global.ImageButtons.ImageButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.Splitter4)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Splitter3)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 33)
        Me.Panel3.Name = hh.ResourceStrings.GetString(2634)
        Me.Panel3.Size = New System.Drawing.Size(664, 435)
        Me.Panel3.TabIndex = 13
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.Controls.Add(Me.MyTextBox18)
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.MyTextBox17)
        Me.Panel6.Controls.Add(Me.Label23)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(240, 0)
        Me.Panel6.Name = hh.ResourceStrings.GetString(3330)
        Me.Panel6.Size = New System.Drawing.Size(184, 435)
        Me.Panel6.TabIndex = 24
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(149, 264)
        Me.Label26.Name = hh.ResourceStrings.GetString(33604)
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = hh.ResourceStrings.GetString(33446)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(149, 146)
        Me.Label25.Name = hh.ResourceStrings.GetString(33622)
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = hh.ResourceStrings.GetString(33446)
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(13, 187)
        Me.Button2.Name = hh.ResourceStrings.GetString(32964)
        Me.Button2.Size = New System.Drawing.Size(130, 27)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = hh.ResourceStrings.GetString(35068)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MyTextBox18
        '
        Me.MyTextBox18.Location = New System.Drawing.Point(13, 261)
        Me.MyTextBox18.Name = hh.ResourceStrings.GetString(33648)
        Me.MyTextBox18.ShortcutsEnabled = False
        Me.MyTextBox18.PromptText = ""
        Me.MyTextBox18.Size = New System.Drawing.Size(130, 21)
        Me.MyTextBox18.TabIndex = 1
        Me.MyTextBox18.DataType = Global.App.Controls3.CustomTextBox.TextDataType.Num
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(11, 240)
        Me.Label24.Name = hh.ResourceStrings.GetString(33674)
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = hh.ResourceStrings.GetString(33692)
        '
        'MyTextBox17
        '
        Me.MyTextBox17.Location = New System.Drawing.Point(13, 143)
        Me.MyTextBox17.Name = hh.ResourceStrings.GetString(33704)
        Me.MyTextBox17.ShortcutsEnabled = False
        Me.MyTextBox17.PromptText = ""
        Me.MyTextBox17.Size = New System.Drawing.Size(130, 21)
        Me.MyTextBox17.TabIndex = 0
        Me.MyTextBox17.DataType = Global.App.Controls3.CustomTextBox.TextDataType.Num
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(11, 122)
        Me.Label23.Name = hh.ResourceStrings.GetString(33730)
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = hh.ResourceStrings.GetString(36158)
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.White
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter4.Enabled = False
        Me.Splitter4.Location = New System.Drawing.Point(424, 0)
        Me.Splitter4.Name = hh.ResourceStrings.GetString(33760)
        Me.Splitter4.Size = New System.Drawing.Size(3, 435)
        Me.Splitter4.TabIndex = 23
        Me.Splitter4.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.MyComboBox4)
        Me.Panel5.Controls.Add(Me.MyComboBox3)
        Me.Panel5.Controls.Add(Me.MyComboBox2)
        Me.Panel5.Controls.Add(Me.MyComboBox1)
        Me.Panel5.Controls.Add(Me.Splitter6)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.MyTextBox11)
        Me.Panel5.Controls.Add(Me.MyTextBox16)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Controls.Add(Me.MyTextBox15)
        Me.Panel5.Controls.Add(Me.MyTextBox12)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.Label15)
        Me.Panel5.Controls.Add(Me.MyTextBox14)
        Me.Panel5.Controls.Add(Me.Label16)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Controls.Add(Me.MyTextBox13)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.Label20)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(427, 0)
        Me.Panel5.Name = hh.ResourceStrings.GetString(3298)
        Me.Panel5.Size = New System.Drawing.Size(237, 435)
        Me.Panel5.TabIndex = 22
        '
        'MyComboBox4
        '
        Me.MyComboBox4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyComboBox4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyComboBox4.FormattingEnabled = True
        Me.MyComboBox4.Location = New System.Drawing.Point(84, 237)
        Me.MyComboBox4.Name = hh.ResourceStrings.GetString(33782)
        Me.MyComboBox4.HintText = ""
        Me.MyComboBox4.AutoCompleteEnabled = True
        Me.MyComboBox4.ShowContextMenu = True
        Me.MyComboBox4.Size = New System.Drawing.Size(131, 20)
        Me.MyComboBox4.TabIndex = 5
        '
        'MyComboBox3
        '
        Me.MyComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyComboBox3.FormattingEnabled = True
        Me.MyComboBox3.Location = New System.Drawing.Point(84, 199)
        Me.MyComboBox3.Name = hh.ResourceStrings.GetString(33808)
        Me.MyComboBox3.HintText = ""
        Me.MyComboBox3.AutoCompleteEnabled = True
        Me.MyComboBox3.ShowContextMenu = True
        Me.MyComboBox3.Size = New System.Drawing.Size(131, 20)
        Me.MyComboBox3.TabIndex = 4
        '
        'MyComboBox2
        '
        Me.MyComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyComboBox2.FormattingEnabled = True
        Me.MyComboBox2.Location = New System.Drawing.Point(84, 160)
        Me.MyComboBox2.Name = hh.ResourceStrings.GetString(33834)
        Me.MyComboBox2.HintText = ""
        Me.MyComboBox2.AutoCompleteEnabled = True
        Me.MyComboBox2.ShowContextMenu = True
        Me.MyComboBox2.Size = New System.Drawing.Size(131, 20)
        Me.MyComboBox2.TabIndex = 3
        '
        'MyComboBox1
        '
        Me.MyComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyComboBox1.FormattingEnabled = True
        Me.MyComboBox1.Location = New System.Drawing.Point(84, 123)
        Me.MyComboBox1.Name = hh.ResourceStrings.GetString(33860)
        Me.MyComboBox1.HintText = ""
        Me.MyComboBox1.AutoCompleteEnabled = True
        Me.MyComboBox1.ShowContextMenu = True
        Me.MyComboBox1.Size = New System.Drawing.Size(131, 20)
        Me.MyComboBox1.TabIndex = 2
        '
        'Splitter6
        '
        Me.Splitter6.BackColor = System.Drawing.Color.White
        Me.Splitter6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter6.Enabled = False
        Me.Splitter6.Location = New System.Drawing.Point(0, 27)
        Me.Splitter6.Name = hh.ResourceStrings.GetString(33886)
        Me.Splitter6.Size = New System.Drawing.Size(237, 3)
        Me.Splitter6.TabIndex = 41
        Me.Splitter6.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = hh.ResourceStrings.GetString(33908)
        Me.Panel8.Size = New System.Drawing.Size(237, 27)
        Me.Panel8.TabIndex = 40
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(68, 5)
        Me.Label22.Name = hh.ResourceStrings.GetString(33924)
        Me.Label22.Size = New System.Drawing.Size(110, 16)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = hh.ResourceStrings.GetString(36170)
        '
        'MyTextBox11
        '
        Me.MyTextBox11.Location = New System.Drawing.Point(84, 48)
        Me.MyTextBox11.Name = hh.ResourceStrings.GetString(33200)
        Me.MyTextBox11.ReadOnly = True
        Me.MyTextBox11.PromptText = ""
        Me.MyTextBox11.CustomMenuEnabled = True
        Me.MyTextBox11.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox11.TabIndex = 18
        '
        'MyTextBox16
        '
        Me.MyTextBox16.Location = New System.Drawing.Point(84, 392)
        Me.MyTextBox16.Name = hh.ResourceStrings.GetString(33958)
        Me.MyTextBox16.ReadOnly = True
        Me.MyTextBox16.PromptText = ""
        Me.MyTextBox16.CustomMenuEnabled = True
        Me.MyTextBox16.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox16.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(25, 52)
        Me.Label1.Name = hh.ResourceStrings.GetString(3314)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = hh.ResourceStrings.GetString(33486)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(25, 396)
        Me.Label12.Name = hh.ResourceStrings.GetString(33226)
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = hh.ResourceStrings.GetString(33298)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(25, 89)
        Me.Label13.Name = hh.ResourceStrings.GetString(33174)
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = hh.ResourceStrings.GetString(33478)
        '
        'MyTextBox15
        '
        Me.MyTextBox15.Location = New System.Drawing.Point(84, 353)
        Me.MyTextBox15.Name = hh.ResourceStrings.GetString(32990)
        Me.MyTextBox15.ReadOnly = True
        Me.MyTextBox15.PromptText = ""
        Me.MyTextBox15.CustomMenuEnabled = True
        Me.MyTextBox15.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox15.TabIndex = 22
        '
        'MyTextBox12
        '
        Me.MyTextBox12.Location = New System.Drawing.Point(84, 85)
        Me.MyTextBox12.Name = hh.ResourceStrings.GetString(33148)
        Me.MyTextBox12.ReadOnly = True
        Me.MyTextBox12.PromptText = ""
        Me.MyTextBox12.CustomMenuEnabled = True
        Me.MyTextBox12.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox12.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(25, 357)
        Me.Label14.Name = hh.ResourceStrings.GetString(33068)
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = hh.ResourceStrings.GetString(33350)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(25, 126)
        Me.Label15.Name = hh.ResourceStrings.GetString(33122)
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = hh.ResourceStrings.GetString(33470)
        '
        'MyTextBox14
        '
        Me.MyTextBox14.Location = New System.Drawing.Point(84, 316)
        Me.MyTextBox14.Name = hh.ResourceStrings.GetString(33096)
        Me.MyTextBox14.ReadOnly = True
        Me.MyTextBox14.PromptText = ""
        Me.MyTextBox14.CustomMenuEnabled = True
        Me.MyTextBox14.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox14.TabIndex = 21
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(25, 320)
        Me.Label16.Name = hh.ResourceStrings.GetString(33016)
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = hh.ResourceStrings.GetString(33382)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(25, 164)
        Me.Label17.Name = hh.ResourceStrings.GetString(33984)
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = hh.ResourceStrings.GetString(33462)
        '
        'MyTextBox13
        '
        Me.MyTextBox13.Location = New System.Drawing.Point(84, 277)
        Me.MyTextBox13.Name = hh.ResourceStrings.GetString(33042)
        Me.MyTextBox13.ReadOnly = True
        Me.MyTextBox13.PromptText = ""
        Me.MyTextBox13.CustomMenuEnabled = True
        Me.MyTextBox13.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox13.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(25, 281)
        Me.Label18.Name = hh.ResourceStrings.GetString(34002)
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = hh.ResourceStrings.GetString(33692)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(25, 202)
        Me.Label19.Name = hh.ResourceStrings.GetString(34020)
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = hh.ResourceStrings.GetString(33454)
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(25, 240)
        Me.Label20.Name = hh.ResourceStrings.GetString(34038)
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = hh.ResourceStrings.GetString(33446)
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.White
        Me.Splitter3.Enabled = False
        Me.Splitter3.Location = New System.Drawing.Point(237, 0)
        Me.Splitter3.Name = hh.ResourceStrings.GetString(34056)
        Me.Splitter3.Size = New System.Drawing.Size(3, 435)
        Me.Splitter3.TabIndex = 21
        Me.Splitter3.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.Splitter5)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.MyTextBox1)
        Me.Panel4.Controls.Add(Me.MyTextBox10)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.MyTextBox9)
        Me.Panel4.Controls.Add(Me.MyTextBox2)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.MyTextBox8)
        Me.Panel4.Controls.Add(Me.MyTextBox3)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.MyTextBox7)
        Me.Panel4.Controls.Add(Me.MyTextBox4)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.MyTextBox6)
        Me.Panel4.Controls.Add(Me.MyTextBox5)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = hh.ResourceStrings.GetString(3230)
        Me.Panel4.Size = New System.Drawing.Size(237, 435)
        Me.Panel4.TabIndex = 20
        '
        'Splitter5
        '
        Me.Splitter5.BackColor = System.Drawing.Color.White
        Me.Splitter5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter5.Enabled = False
        Me.Splitter5.Location = New System.Drawing.Point(0, 27)
        Me.Splitter5.Name = hh.ResourceStrings.GetString(34078)
        Me.Splitter5.Size = New System.Drawing.Size(237, 3)
        Me.Splitter5.TabIndex = 21
        Me.Splitter5.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.Label21)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = hh.ResourceStrings.GetString(34100)
        Me.Panel7.Size = New System.Drawing.Size(237, 27)
        Me.Panel7.TabIndex = 20
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font(hh.ResourceStrings.GetString(3246), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(71, 5)
        Me.Label21.Name = hh.ResourceStrings.GetString(34116)
        Me.Label21.Size = New System.Drawing.Size(110, 16)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = hh.ResourceStrings.GetString(36186)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(84, 45)
        Me.MyTextBox1.Name = hh.ResourceStrings.GetString(12662)
        Me.MyTextBox1.ReadOnly = True
        Me.MyTextBox1.PromptText = ""
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox1.TabIndex = 8
        '
        'MyTextBox10
        '
        Me.MyTextBox10.Location = New System.Drawing.Point(84, 389)
        Me.MyTextBox10.Name = hh.ResourceStrings.GetString(33254)
        Me.MyTextBox10.ReadOnly = True
        Me.MyTextBox10.PromptText = ""
        Me.MyTextBox10.CustomMenuEnabled = True
        Me.MyTextBox10.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox10.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(25, 49)
        Me.Label2.Name = hh.ResourceStrings.GetString(3420)
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = hh.ResourceStrings.GetString(33486)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(25, 393)
        Me.Label11.Name = hh.ResourceStrings.GetString(33280)
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = hh.ResourceStrings.GetString(33298)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(25, 86)
        Me.Label3.Name = hh.ResourceStrings.GetString(3254)
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = hh.ResourceStrings.GetString(33478)
        '
        'MyTextBox9
        '
        Me.MyTextBox9.Location = New System.Drawing.Point(84, 350)
        Me.MyTextBox9.Name = hh.ResourceStrings.GetString(33308)
        Me.MyTextBox9.ReadOnly = True
        Me.MyTextBox9.PromptText = ""
        Me.MyTextBox9.CustomMenuEnabled = True
        Me.MyTextBox9.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox9.TabIndex = 16
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(84, 82)
        Me.MyTextBox2.Name = hh.ResourceStrings.GetString(12856)
        Me.MyTextBox2.ReadOnly = True
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox2.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(25, 354)
        Me.Label10.Name = hh.ResourceStrings.GetString(33332)
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = hh.ResourceStrings.GetString(33350)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(25, 123)
        Me.Label4.Name = hh.ResourceStrings.GetString(3346)
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = hh.ResourceStrings.GetString(33470)
        '
        'MyTextBox8
        '
        Me.MyTextBox8.Location = New System.Drawing.Point(84, 313)
        Me.MyTextBox8.Name = hh.ResourceStrings.GetString(33358)
        Me.MyTextBox8.ReadOnly = True
        Me.MyTextBox8.PromptText = ""
        Me.MyTextBox8.CustomMenuEnabled = True
        Me.MyTextBox8.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox8.TabIndex = 15
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(84, 119)
        Me.MyTextBox3.Name = hh.ResourceStrings.GetString(19724)
        Me.MyTextBox3.ReadOnly = True
        Me.MyTextBox3.PromptText = ""
        Me.MyTextBox3.CustomMenuEnabled = True
        Me.MyTextBox3.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox3.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(25, 317)
        Me.Label9.Name = hh.ResourceStrings.GetString(21286)
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = hh.ResourceStrings.GetString(33382)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(25, 161)
        Me.Label5.Name = hh.ResourceStrings.GetString(3404)
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = hh.ResourceStrings.GetString(33462)
        '
        'MyTextBox7
        '
        Me.MyTextBox7.Location = New System.Drawing.Point(84, 274)
        Me.MyTextBox7.Name = hh.ResourceStrings.GetString(33390)
        Me.MyTextBox7.ReadOnly = True
        Me.MyTextBox7.PromptText = ""
        Me.MyTextBox7.CustomMenuEnabled = True
        Me.MyTextBox7.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox7.TabIndex = 14
        '
        'MyTextBox4
        '
        Me.MyTextBox4.Location = New System.Drawing.Point(84, 157)
        Me.MyTextBox4.Name = hh.ResourceStrings.GetString(19768)
        Me.MyTextBox4.ReadOnly = True
        Me.MyTextBox4.PromptText = ""
        Me.MyTextBox4.CustomMenuEnabled = True
        Me.MyTextBox4.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox4.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(25, 278)
        Me.Label8.Name = hh.ResourceStrings.GetString(19930)
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = hh.ResourceStrings.GetString(34150)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(25, 199)
        Me.Label6.Name = hh.ResourceStrings.GetString(12830)
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = hh.ResourceStrings.GetString(33454)
        '
        'MyTextBox6
        '
        Me.MyTextBox6.Location = New System.Drawing.Point(84, 233)
        Me.MyTextBox6.Name = hh.ResourceStrings.GetString(33422)
        Me.MyTextBox6.ReadOnly = True
        Me.MyTextBox6.PromptText = ""
        Me.MyTextBox6.CustomMenuEnabled = True
        Me.MyTextBox6.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox6.TabIndex = 13
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Location = New System.Drawing.Point(84, 195)
        Me.MyTextBox5.Name = hh.ResourceStrings.GetString(19854)
        Me.MyTextBox5.ReadOnly = True
        Me.MyTextBox5.PromptText = ""
        Me.MyTextBox5.CustomMenuEnabled = True
        Me.MyTextBox5.Size = New System.Drawing.Size(131, 21)
        Me.MyTextBox5.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(25, 237)
        Me.Label7.Name = hh.ResourceStrings.GetString(19878)
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = hh.ResourceStrings.GetString(33446)
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 30)
        Me.Splitter1.Name = hh.ResourceStrings.GetString(33582)
        Me.Splitter1.Size = New System.Drawing.Size(664, 3)
        Me.Splitter1.TabIndex = 12
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.White
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 468)
        Me.Splitter2.Name = hh.ResourceStrings.GetString(33560)
        Me.Splitter2.Size = New System.Drawing.Size(664, 3)
        Me.Splitter2.TabIndex = 11
        Me.Splitter2.TabStop = False
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.FocusedImage = Nothing
        Me.PngButton1.Caption = ""
        Me.PngButton1.HoverImage = Nothing
        Me.PngButton1.Opacity = 255
        Me.PngButton1.LabelColor = System.Drawing.Color.White
        Me.PngButton1.NormalImage = Nothing
        Me.PngButton1.Location = New System.Drawing.Point(619, 0)
        Me.PngButton1.Name = hh.ResourceStrings.GetString(12076)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 21
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 471)
        Me.Panel2.Name = hh.ResourceStrings.GetString(12226)
        Me.Panel2.Size = New System.Drawing.Size(664, 41)
        Me.Panel2.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Image = Global.My.Resources.Resources.ButtonIcon
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(511, 6)
        Me.Button1.Name = hh.ResourceStrings.GetString(32946)
        Me.Button1.Size = New System.Drawing.Size(131, 29)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = hh.ResourceStrings.GetString(12250)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(664, 512)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Panel2)
        Me.Name = hh.ResourceStrings.GetString(36202)
        Me.Resizable = False
        Me.Text = hh.ResourceStrings.GetString(36202)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.Splitter2, 0)
        Me.Controls.SetChildIndex(Me.Splitter1, 0)
        Me.Controls.SetChildIndex(Me.Panel3, 0)
        Me.Panel3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
