Namespace MainUi2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CommandLink8 = New Global.eg.CommandLinkButton()
        Me.CommandLink7 = New Global.eg.CommandLinkButton()
        Me.CommandLink6 = New Global.eg.CommandLinkButton()
        Me.CommandLink5 = New Global.eg.CommandLinkButton()
        Me.CommandLink4 = New Global.eg.CommandLinkButton()
        Me.CommandLink3 = New Global.eg.CommandLinkButton()
        Me.CommandLink2 = New Global.eg.CommandLinkButton()
        Me.CommandLink1 = New Global.eg.CommandLinkButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource2410
        Me.Panel3.Controls.Add(Me.CommandLink8)
        Me.Panel3.Controls.Add(Me.CommandLink7)
        Me.Panel3.Controls.Add(Me.CommandLink6)
        Me.Panel3.Controls.Add(Me.CommandLink5)
        Me.Panel3.Controls.Add(Me.CommandLink4)
        Me.Panel3.Controls.Add(Me.CommandLink3)
        Me.Panel3.Controls.Add(Me.CommandLink2)
        Me.Panel3.Controls.Add(Me.CommandLink1)
        Me.Panel3.Location = New System.Drawing.Point(16, 44)
        Me.Panel3.Name = ""
        Me.Panel3.Size = New System.Drawing.Size(942, 394)
        Me.Panel3.TabIndex = 7
        '
        'CommandLink8
        '
        Me.CommandLink8.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.CommandLink8.LinkFlag = True
        Me.CommandLink8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink8.Note = ""
        Me.CommandLink8.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink8.Title = ""
        Me.CommandLink8.LinkImage = Global.App.Imaging.ImageResources.BitmapResource212
        Me.CommandLink8.Location = New System.Drawing.Point(461, 138)
        Me.CommandLink8.Name = ""
        Me.CommandLink8.Size = New System.Drawing.Size(158, 131)
        Me.CommandLink8.TabIndex = 27
        '
        'CommandLink7
        '
        Me.CommandLink7.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.CommandLink7.LinkFlag = True
        Me.CommandLink7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink7.Note = ""
        Me.CommandLink7.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink7.Title = ""
        Me.CommandLink7.LinkImage = Global.App.Imaging.ImageResources.BitmapResource2584
        Me.CommandLink7.Location = New System.Drawing.Point(695, 243)
        Me.CommandLink7.Name = ""
        Me.CommandLink7.Size = New System.Drawing.Size(165, 50)
        Me.CommandLink7.TabIndex = 26
        '
        'CommandLink6
        '
        Me.CommandLink6.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.CommandLink6.LinkFlag = True
        Me.CommandLink6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink6.Note = ""
        Me.CommandLink6.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink6.Title = ""
        Me.CommandLink6.LinkImage = Global.App.Imaging.ImageResources.BitmapResource2620
        Me.CommandLink6.Location = New System.Drawing.Point(695, 108)
        Me.CommandLink6.Name = ""
        Me.CommandLink6.Size = New System.Drawing.Size(165, 50)
        Me.CommandLink6.TabIndex = 25
        '
        'CommandLink5
        '
        Me.CommandLink5.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.CommandLink5.LinkFlag = True
        Me.CommandLink5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink5.Note = ""
        Me.CommandLink5.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink5.Title = ""
        Me.CommandLink5.LinkImage = Global.App.Imaging.ImageResources.BitmapResource2600
        Me.CommandLink5.Location = New System.Drawing.Point(252, 321)
        Me.CommandLink5.Name = ""
        Me.CommandLink5.Size = New System.Drawing.Size(165, 50)
        Me.CommandLink5.TabIndex = 24
        '
        'CommandLink4
        '
        Me.CommandLink4.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.CommandLink4.LinkFlag = True
        Me.CommandLink4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink4.Note = ""
        Me.CommandLink4.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink4.Title = ""
        Me.CommandLink4.LinkImage = Global.App.Imaging.ImageResources.BitmapResource2600
        Me.CommandLink4.Location = New System.Drawing.Point(211, 243)
        Me.CommandLink4.Name = ""
        Me.CommandLink4.Size = New System.Drawing.Size(165, 50)
        Me.CommandLink4.TabIndex = 23
        '
        'CommandLink3
        '
        Me.CommandLink3.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.CommandLink3.LinkFlag = True
        Me.CommandLink3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink3.Note = ""
        Me.CommandLink3.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink3.Title = ""
        Me.CommandLink3.LinkImage = Global.App.Imaging.ImageResources.BitmapResource2354
        Me.CommandLink3.Location = New System.Drawing.Point(139, 176)
        Me.CommandLink3.Name = ""
        Me.CommandLink3.Size = New System.Drawing.Size(165, 50)
        Me.CommandLink3.TabIndex = 22
        '
        'CommandLink2
        '
        Me.CommandLink2.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.CommandLink2.LinkFlag = True
        Me.CommandLink2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink2.Note = ""
        Me.CommandLink2.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink2.Title = ""
        Me.CommandLink2.LinkImage = Global.App.Imaging.ImageResources.BitmapResource2584
        Me.CommandLink2.Location = New System.Drawing.Point(211, 108)
        Me.CommandLink2.Name = ""
        Me.CommandLink2.Size = New System.Drawing.Size(165, 50)
        Me.CommandLink2.TabIndex = 21
        '
        'CommandLink1
        '
        Me.CommandLink1.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.CommandLink1.LinkFlag = True
        Me.CommandLink1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink1.Note = ""
        Me.CommandLink1.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink1.Title = ""
        Me.CommandLink1.LinkImage = Global.App.Imaging.ImageResources.BitmapResource2394
        Me.CommandLink1.Location = New System.Drawing.Point(252, 24)
        Me.CommandLink1.Name = ""
        Me.CommandLink1.Size = New System.Drawing.Size(165, 50)
        Me.CommandLink1.TabIndex = 20
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.Panel4.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource2232
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = ""
        Me.Panel4.Size = New System.Drawing.Size(970, 42)
        Me.Panel4.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightCoral
        Me.Label3.Location = New System.Drawing.Point(833, 16)
        Me.Label3.Name = ""
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(125, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = ""
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.Panel5.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource1482
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 516)
        Me.Panel5.Name = ""
        Me.Panel5.Size = New System.Drawing.Size(970, 67)
        Me.Panel5.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(68, 18)
        Me.Label1.Name = ""
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = ""
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.BackgroundImage = Global.App.Imaging.ImageResources.BitmapResource2516
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.Location = New System.Drawing.Point(12, 8)
        Me.Panel6.Name = ""
        Me.Panel6.Size = New System.Drawing.Size(50, 50)
        Me.Panel6.TabIndex = 139
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(68, 41)
        Me.Label4.Name = ""
        Me.Label4.Size = New System.Drawing.Size(131, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 42)
        Me.Panel1.Name = ""
        Me.Panel1.Size = New System.Drawing.Size(970, 474)
        Me.Panel1.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label5.Location = New System.Drawing.Point(0, 473)
        Me.Label5.Name = ""
        Me.Label5.Size = New System.Drawing.Size(970, 1)
        Me.Label5.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = ""
        Me.Label2.Size = New System.Drawing.Size(970, 1)
        Me.Label2.TabIndex = 8
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(970, 583)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.DoubleBuffered = True
        Me.Name = ""
        Me.Text = ""
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CommandLink7 As Global.eg.CommandLinkButton
    Friend WithEvents CommandLink6 As Global.eg.CommandLinkButton
    Friend WithEvents CommandLink5 As Global.eg.CommandLinkButton
    Friend WithEvents CommandLink4 As Global.eg.CommandLinkButton
    Friend WithEvents CommandLink3 As Global.eg.CommandLinkButton
    Friend WithEvents CommandLink2 As Global.eg.CommandLinkButton
    Friend WithEvents CommandLink1 As Global.eg.CommandLinkButton
    Friend WithEvents CommandLink8 As Global.eg.CommandLinkButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
