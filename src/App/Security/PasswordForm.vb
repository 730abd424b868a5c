' Lets the user type a search key and opens GridForm on it, either by pressing Enter in MyTextBox1
' or by clicking Button1, while Escape closes the form. Both paths trim the text, choose mode 1, 2
' or 3 from its first character, and open nothing until the matching Tokens.DataAccess15 check
' returns True for the key. On success they reset AppStartup.SelectedRow, show GridForm modally,
' dispose it and close this form. The two handlers carry the same branching and must be changed
' together.
Namespace App.Security
Partial Class PasswordForm

    Private Sub PasswordForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' With KeyPreview on, the form receives key events before the focused control, so the
        ' KeyDown handler below catches Escape even while MyTextBox1 has focus.
        Me.KeyPreview = True
    End Sub


    Private Sub PasswordForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form; every other key is left to the focused control.
        Dim 退出 As Boolean = e.KeyCode = Keys.Escape
        Select Case 退出
            Case True : Me.Close() : Exit Sub
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub MyTextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyTextBox1.KeyPress
        '回车触发查询事件
        Dim 回车查询 As Boolean = e.KeyChar = Chr(13)
        ' Chr(13) is the carriage return that Enter produces in KeyPress; any other character
        ' passes through to the text box untouched.
        If Not 回车查询 Then Exit Sub

        ' The check uses the trimmed text, so a box holding only spaces does nothing; it also
        ' guarantees that Mid(..., 1, 1) below yields a character for CChar.
        Dim 查询不为空 As Boolean = Me.MyTextBox1.Text.Trim <> ""
        Select Case 查询不为空
            Case True       '查询不为空时才进行查询的操作
                ' The first character of the trimmed text picks the mode passed to GridForm:
                ' digit 1, cased letter 2, anything else 3.
                Select Case Char.IsDigit(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1)))
                    ' For example "12A" lands here with mode 1, and GridForm opens only if
                    ' TryReadStatusFlag accepts the whole trimmed text.
                    Case True
                        Select Case Global.Tokens.DataAccess15.TryReadStatusFlag(Me.MyTextBox1.Text.Trim)
                            Case True
                                ' Marking the key handled keeps the Enter from reaching the text
                                ' box; it is set only when a search actually opens.
                                e.Handled = True
                                ' Replacing SelectedRow with a fresh GridRow discards any row left
                                ' from an earlier search before GridForm is shown.
                                Global.App.AppStartup.SelectedRow = New Global.bg.GridRow
                                ' ShowDialog blocks until GridForm closes, after which it is
                                ' disposed and this form is closed too.
                                Dim 数字查询 As New Global.GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 1)
                                数字查询.ShowDialog()
                                数字查询.Dispose()
                                Me.Close()
                        End Select
                    Case Else
                        ' Only cased letters count here: "A12" takes mode 2, while a key starting
                        ' with "#" or a CJK ideograph, which is neither upper nor lower case,
                        ' falls to mode 3.
                        Select Case Char.IsLower(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1))) Or Char.IsUpper(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1)))
                            Case True
                                Select Case Global.Tokens.DataAccess15.TryReadEntries(Me.MyTextBox1.Text.Trim)
                                    Case True
                                        e.Handled = True
                                        Global.App.AppStartup.SelectedRow = New Global.bg.GridRow
                                        Dim 字母查询 As New Global.GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 2)
                                        字母查询.ShowDialog()
                                        字母查询.Dispose()
                                        Me.Close()
                                End Select
                            Case Else
                                ' Mode 3 takes every remaining first character and is checked with
                                ' TryLoadStatusRows.
                                Select Case Global.Tokens.DataAccess15.TryLoadStatusRows(Me.MyTextBox1.Text.Trim)
                                    Case True
                                        e.Handled = True
                                        Global.App.AppStartup.SelectedRow = New Global.bg.GridRow
                                        Dim 其他查询 As New Global.GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 3)
                                        其他查询.ShowDialog()
                                        其他查询.Dispose()
                                        Me.Close()
                                End Select
                        End Select
                End Select
                ' When the chosen check returns False the form stays open; re-focusing and
                ' selecting the full untrimmed text, spaces included, lets the user type a new key
                ' straight over the old one.
                Me.MyTextBox1.Focus()
                Me.MyTextBox1.SelectionStart = 0
                Me.MyTextBox1.SelectionLength = Len(Me.MyTextBox1.Text)
            Case Else
                Exit Sub    '查询为空时什么都不做
        End Select
    End Sub


    ''' <summary>
    ''' Runs the same search as pressing Enter, minus the e.Handled step, since a click has no
    ''' keystroke to suppress.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim 查询不为空 As Boolean = Me.MyTextBox1.Text.Trim <> ""
        Select Case 查询不为空
            Case True
                Select Case Char.IsDigit(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1)))
                    Case True
                        Select Case Global.Tokens.DataAccess15.TryReadStatusFlag(Me.MyTextBox1.Text.Trim)
                            Case True
                                Global.App.AppStartup.SelectedRow = New Global.bg.GridRow
                                Dim 数字查询 As New Global.GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 1)
                                数字查询.ShowDialog()
                                数字查询.Dispose()
                                Me.Close()
                        End Select
                    Case Else
                        Select Case Char.IsLower(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1))) Or Char.IsUpper(CChar(Mid(Me.MyTextBox1.Text.Trim, 1, 1)))
                            Case True
                                Select Case Global.Tokens.DataAccess15.TryReadEntries(Me.MyTextBox1.Text.Trim)
                                    Case True
                                        Global.App.AppStartup.SelectedRow = New Global.bg.GridRow
                                        Dim 字母查询 As New Global.GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 2)
                                        字母查询.ShowDialog()
                                        字母查询.Dispose()
                                        Me.Close()
                                End Select
                            Case Else
                                Select Case Global.Tokens.DataAccess15.TryLoadStatusRows(Me.MyTextBox1.Text.Trim)
                                    Case True
                                        Global.App.AppStartup.SelectedRow = New Global.bg.GridRow
                                        Dim 其他查询 As New Global.GridScreens.GridForm(Me.MyTextBox1.Text.Trim, 3)
                                        其他查询.ShowDialog()
                                        其他查询.Dispose()
                                        Me.Close()
                                End Select
                        End Select
                End Select
                Me.MyTextBox1.Focus()
                Me.MyTextBox1.SelectionStart = 0
                Me.MyTextBox1.SelectionLength = Len(Me.MyTextBox1.Text)
            Case Else
                Exit Sub
        End Select
    End Sub
End Class
End Namespace
