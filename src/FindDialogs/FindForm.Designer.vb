Namespace FindDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindForm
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.rdoSearchDown = New System.Windows.Forms.RadioButton()
        Me.rdoSearchUp = New System.Windows.Forms.RadioButton()
        Me.chkMatchCase = New System.Windows.Forms.CheckBox()
        Me.chkMatchWholeWord = New System.Windows.Forms.CheckBox()
        Me.txtSearchText = New System.Windows.Forms.TextBox()
        Me.lblSearchText = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(161, 102)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 21)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnFind
        '
        Me.btnFind.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFind.Location = New System.Drawing.Point(21, 102)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(75, 21)
        Me.btnFind.TabIndex = 14
        Me.btnFind.Text = "查找"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'rdoSearchDown
        '
        Me.rdoSearchDown.AutoSize = True
        Me.rdoSearchDown.CausesValidation = False
        Me.rdoSearchDown.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoSearchDown.Location = New System.Drawing.Point(146, 79)
        Me.rdoSearchDown.Name = "rdoSearchDown"
        Me.rdoSearchDown.Size = New System.Drawing.Size(77, 16)
        Me.rdoSearchDown.TabIndex = 13
        Me.rdoSearchDown.TabStop = True
        Me.rdoSearchDown.Text = "向下"
        Me.rdoSearchDown.UseVisualStyleBackColor = True
        '
        'rdoSearchUp
        '
        Me.rdoSearchUp.AutoSize = True
        Me.rdoSearchUp.CausesValidation = False
        Me.rdoSearchUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoSearchUp.Location = New System.Drawing.Point(146, 58)
        Me.rdoSearchUp.Name = "rdoSearchUp"
        Me.rdoSearchUp.Size = New System.Drawing.Size(77, 16)
        Me.rdoSearchUp.TabIndex = 12
        Me.rdoSearchUp.TabStop = True
        Me.rdoSearchUp.Text = "向上"
        Me.rdoSearchUp.UseVisualStyleBackColor = True
        '
        'chkMatchCase
        '
        Me.chkMatchCase.AutoSize = True
        Me.chkMatchCase.CausesValidation = False
        Me.chkMatchCase.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkMatchCase.Location = New System.Drawing.Point(21, 80)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.Size = New System.Drawing.Size(78, 16)
        Me.chkMatchCase.TabIndex = 11
        Me.chkMatchCase.Text = "区分大小写"
        Me.chkMatchCase.UseVisualStyleBackColor = True
        '
        'chkMatchWholeWord
        '
        Me.chkMatchWholeWord.AutoSize = True
        Me.chkMatchWholeWord.CausesValidation = False
        Me.chkMatchWholeWord.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkMatchWholeWord.Location = New System.Drawing.Point(21, 59)
        Me.chkMatchWholeWord.Name = "chkMatchWholeWord"
        Me.chkMatchWholeWord.Size = New System.Drawing.Size(78, 16)
        Me.chkMatchWholeWord.TabIndex = 10
        Me.chkMatchWholeWord.Text = "全字匹配"
        Me.chkMatchWholeWord.UseVisualStyleBackColor = True
        '
        'txtSearchText
        '
        Me.txtSearchText.Location = New System.Drawing.Point(24, 35)
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(212, 21)
        Me.txtSearchText.TabIndex = 9
        '
        'lblSearchText
        '
        Me.lblSearchText.AutoSize = True
        Me.lblSearchText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSearchText.Location = New System.Drawing.Point(21, 20)
        Me.lblSearchText.Name = "lblSearchText"
        Me.lblSearchText.Size = New System.Drawing.Size(53, 12)
        Me.lblSearchText.TabIndex = 8
        Me.lblSearchText.Text = "查找内容:"
        '
        'FindForm
        '
        Me.AcceptButton = Me.btnFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(255, 136)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.rdoSearchDown)
        Me.Controls.Add(Me.rdoSearchUp)
        Me.Controls.Add(Me.chkMatchCase)
        Me.Controls.Add(Me.chkMatchWholeWord)
        Me.Controls.Add(Me.txtSearchText)
        Me.Controls.Add(Me.lblSearchText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form40"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "查找"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents rdoSearchDown As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSearchUp As System.Windows.Forms.RadioButton
    Friend WithEvents chkMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatchWholeWord As System.Windows.Forms.CheckBox
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchText As System.Windows.Forms.Label
End Class
End Namespace
