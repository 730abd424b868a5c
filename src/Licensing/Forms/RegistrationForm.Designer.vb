Namespace Licensing.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistrationForm
    Inherits App.Skin.SkinnedForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrationForm))
        Me.BsProgressBar1 = New Global.Controls.ScrollPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CrystalButton1 = New App.Controls2.GlowButton()
        Me.MyTextBox1 = New App.Controls3.CustomTextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New App.Controls3.CustomTextBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PngButton1 = New ImageButtons.ImageButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ImagedComboBox1 = New App.Controls3.CustomTextBox()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.validator1 = New Itboy.Components.Validator(Me.components)
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BsProgressBar1
        '
        Me.BsProgressBar1.BackColor = System.Drawing.Color.Transparent
        Me.BsProgressBar1.Location = New System.Drawing.Point(101, 313)
        Me.BsProgressBar1.Name = "BsProgressBar1"
        Me.BsProgressBar1.Size = New System.Drawing.Size(377, 14)
        Me.BsProgressBar1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(246, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = Resources2.ResourceStrings.ahak(12596)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = App.Imaging.ImageResources.BitmapResource2516()
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Location = New System.Drawing.Point(257, 131)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(64, 64)
        Me.Panel1.TabIndex = 5
        '
        'CrystalButton1
        '
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.AccentColor = System.Drawing.Color.FromArgb(126, 216, 218)
        Me.CrystalButton1.CaptionText = "Button"
        Me.CrystalButton1.GradientAlpha = 192
        Me.CrystalButton1.MaxAlpha = 255
        Me.CrystalButton1.BorderAlpha = 255
        Me.CrystalButton1.BorderColor = System.Drawing.Color.FromArgb(60, 60, 60)
        Me.CrystalButton1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(364, 274)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = "CrystalButton1"
        Me.CrystalButton1.Size = New System.Drawing.Size(165, 40)
        Me.CrystalButton1.TabIndex = 3
        Me.CrystalButton1.Visible = False
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.Location = New System.Drawing.Point(364, 178)
        Me.MyTextBox1.MaxLength = 15
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.PasswordChar = "●"c
        Me.validator1.SetRegularExpression(Me.MyTextBox1, Resources2.ResourceStrings.ahak(12686))
        Me.validator1.SetRegularExpressionMessage(Me.MyTextBox1, Resources2.ResourceStrings.ahak(12750))
        Me.validator1.SetRequiredMessage(Me.MyTextBox1, Resources2.ResourceStrings.ahak(12796))
        Me.MyTextBox1.PromptText = ""
        Me.MyTextBox1.CustomMenuEnabled = True
        Me.MyTextBox1.Size = New System.Drawing.Size(165, 29)
        Me.MyTextBox1.TabIndex = 1
        Me.validator1.SetType(Me.MyTextBox1, CType(3, Itboy.Components.ValidationType))
        Me.MyTextBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(60, 60, 60)
        Me.Label4.Location = New System.Drawing.Point(316, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 22)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "账号"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(60, 60, 60)
        Me.Label5.Location = New System.Drawing.Point(316, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 22)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "密  码"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(60, 60, 60)
        Me.Label6.Location = New System.Drawing.Point(300, 225)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 22)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "记住"
        Me.Label6.Visible = False
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox2.Location = New System.Drawing.Point(364, 222)
        Me.MyTextBox2.MaxLength = 4
        Me.MyTextBox2.Name = "MyTextBox2"
        Me.MyTextBox2.PromptText = ""
        Me.MyTextBox2.CustomMenuEnabled = True
        Me.MyTextBox2.Size = New System.Drawing.Size(103, 29)
        Me.MyTextBox2.TabIndex = 2
        Me.MyTextBox2.Visible = False
        '
        'pictureBox2
        '
        Me.pictureBox2.BackColor = System.Drawing.Color.White
        Me.pictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBox2.Location = New System.Drawing.Point(474, 224)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(55, 25)
        Me.pictureBox2.TabIndex = 67
        Me.pictureBox2.TabStop = False
        Me.pictureBox2.Visible = False
        '
        'PngButton1
        '
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = App.Imaging.ImageResources.BitmapResource1582()
        Me.PngButton1.FocusedImage = App.Imaging.ImageResources.BitmapResource1650()
        Me.PngButton1.Caption = ""
        Me.PngButton1.HoverImage = App.Imaging.ImageResources.BitmapResource1616()
        Me.PngButton1.Opacity = 255
        Me.PngButton1.LabelColor = System.Drawing.Color.White
        Me.PngButton1.NormalImage = App.Imaging.ImageResources.BitmapResource1582()
        Me.PngButton1.Location = New System.Drawing.Point(557, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(43, 24)
        Me.PngButton1.TabIndex = 7
        Me.PngButton1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Enabled = False
        Me.LinkLabel1.Location = New System.Drawing.Point(511, 379)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel1.TabIndex = 68
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "忘记登录密码"
        '
        'ImagedComboBox1
        '
        Me.ImagedComboBox1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ImagedComboBox1.Location = New System.Drawing.Point(364, 131)
        Me.ImagedComboBox1.MaxLength = 11
        Me.ImagedComboBox1.Name = "ImagedComboBox1"
        Me.validator1.SetRegularExpression(Me.ImagedComboBox1, Resources2.ResourceStrings.ahak(12978))
        Me.validator1.SetRegularExpressionMessage(Me.ImagedComboBox1, Resources2.ResourceStrings.ahak(13026))
        Me.validator1.SetRequiredMessage(Me.ImagedComboBox1, Resources2.ResourceStrings.ahak(13056))
        Me.ImagedComboBox1.PromptText = ""
        Me.ImagedComboBox1.CustomMenuEnabled = True
        Me.ImagedComboBox1.Size = New System.Drawing.Size(165, 29)
        Me.ImagedComboBox1.TabIndex = 0
        Me.validator1.SetType(Me.ImagedComboBox1, CType(3, Itboy.Components.ValidationType))
        Me.ImagedComboBox1.Visible = False
        '
        'RegistrationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = App.Imaging.ImageResources.BitmapResource1810()
        Me.ClientSize = New System.Drawing.Size(600, 409)
        Me.Controls.Add(Me.ImagedComboBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.PngButton1)
        Me.Controls.Add(Me.pictureBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MyTextBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MyTextBox1)
        Me.Controls.Add(Me.CrystalButton1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BsProgressBar1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegistrationForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "登入"
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BsProgressBar1 As Global.Controls.ScrollPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CrystalButton1 As App.Controls2.GlowButton
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Private WithEvents pictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PngButton1 As ImageButtons.ImageButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ImagedComboBox1 As App.Controls3.CustomTextBox
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Private WithEvents validator1 As Itboy.Components.Validator
End Class
End Namespace
