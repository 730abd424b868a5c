' Looks up the text typed into a small fixed dialog and, if the lookup succeeds, opens a modal
' GridForm for it and then closes itself. Pressing Enter in MyTextBox1 and clicking Button1 run
' the same routing. The first character of the trimmed text picks one of three DataAccess15
' checks, each paired with GridForm mode 1, 2 or 3. AppStartup.SelectedRow is replaced before each
' GridForm opens. If the check fails, the dialog stays open with the text reselected for retyping.
Namespace App.Forms8
Friend Class MainForm
    Private Sub Form建档时间_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ShowInTaskbar = False
        ' KeyPreview lets the form's KeyDown handler see Escape even while the text box has focus.
        Me.KeyPreview = True
    End Sub
    Private Sub Form建档时间_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the dialog without running any lookup.
        Dim bs As Boolean = (e.KeyCode = Keys.Escape)
        If bs Then
            Me.Close()
        End If
    End Sub

    Private Sub MyTextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        ' Only Enter starts a lookup; every other key is typed into the box as usual.
        Dim aus As Boolean = (e.KeyChar = ChrW(Keys.Enter))
        If Not aus Then
            Exit Sub
        End If
        ' Blank or whitespace-only text does nothing, which also means Mid below always returns
        ' one character for CChar.
        If MyTextBox1.Text.Trim() <> "" Then
            ' A digit first routes to mode 1, so "305" goes to TryReadStatusFlag.
            Dim sz_qian As Boolean = Char.IsDigit(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1)))
            If sz_qian Then
                If Global.Tokens.DataAccess15.TryReadStatusFlag(MyTextBox1.Text.Trim()) Then
                    ' The key is marked handled only on success, so after a failed lookup the
                    ' Enter key still reaches the text box.
                    e.Handled = True
                    ' A new chosen row is assigned before each GridForm opens; the price × quantity dialog fills it.
                    Global.App.AppStartup.SelectedRow = New Global.bg.GridRow()
                    Dim tz1 As New Global.GridScreens.GridForm(MyTextBox1.Text.Trim(), 1, False)
                    tz1.ShowDialog()
                    tz1.Dispose()
                    Me.Close()
                End If
            Else
                ' Only cased letters count here. "Ab3" goes to mode 2, while a first character
                ' that is neither a digit nor a cased letter, such as "#" or a CJK ideograph,
                ' falls through to mode 3.
                Dim zi_qian As Boolean = Char.IsLower(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1)))
                If zi_qian Then
                    If Global.Tokens.DataAccess15.TryReadEntries(MyTextBox1.Text.Trim()) Then
                        e.Handled = True
                        Global.App.AppStartup.SelectedRow = New Global.bg.GridRow()
                        Dim tz2 As New Global.GridScreens.GridForm(MyTextBox1.Text.Trim(), 2, False)
                        tz2.ShowDialog()
                        tz2.Dispose()
                        Me.Close()
                    End If
                Else
                    ' Catch-all branch for any other first character.
                    If Global.Tokens.DataAccess15.TryLoadStatusRows(MyTextBox1.Text.Trim()) Then
                        e.Handled = True
                        Global.App.AppStartup.SelectedRow = New Global.bg.GridRow()
                        Dim tz3 As New Global.GridScreens.GridForm(MyTextBox1.Text.Trim(), 3, False)
                        tz3.ShowDialog()
                        tz3.Dispose()
                        Me.Close()
                    End If
                End If
            End If
            ' After a failed check this selects all the text, so the next entry replaces it.
            MyTextBox1.Focus()
            MyTextBox1.SelectionStart = 0
            MyTextBox1.SelectionLength = Len(MyTextBox1.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same routing as MyTextBox1_KeyPress without the key test, so a change to either handler must
    ''' be copied to the other.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MyTextBox1.Text.Trim() <> "" Then
            Dim sz_qian As Boolean = Char.IsDigit(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1)))
            If sz_qian Then
                If Global.Tokens.DataAccess15.TryReadStatusFlag(MyTextBox1.Text.Trim()) Then
                    Global.App.AppStartup.SelectedRow = New Global.bg.GridRow()
                    Dim tz1 As New Global.GridScreens.GridForm(MyTextBox1.Text.Trim(), 1, False)
                    tz1.ShowDialog()
                    tz1.Dispose()
                    Me.Close()
                End If
            Else
                Dim zi_qian As Boolean = Char.IsLower(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1))) Or Char.IsUpper(CChar(Mid(MyTextBox1.Text.Trim(), 1, 1)))
                If zi_qian Then
                    If Global.Tokens.DataAccess15.TryReadEntries(MyTextBox1.Text.Trim()) Then
                        Global.App.AppStartup.SelectedRow = New Global.bg.GridRow()
                        Dim tz2 As New Global.GridScreens.GridForm(MyTextBox1.Text.Trim(), 2, False)
                        tz2.ShowDialog()
                        tz2.Dispose()
                        Me.Close()
                    End If
                Else
                    If Global.Tokens.DataAccess15.TryLoadStatusRows(MyTextBox1.Text.Trim()) Then
                        Global.App.AppStartup.SelectedRow = New Global.bg.GridRow()
                        Dim tz3 As New Global.GridScreens.GridForm(MyTextBox1.Text.Trim(), 3, False)
                        tz3.ShowDialog()
                        tz3.Dispose()
                        Me.Close()
                    End If
                End If
            End If
            ' Reselects the text for another try after a failed check.
            MyTextBox1.Focus()
            MyTextBox1.SelectionStart = 0
            MyTextBox1.SelectionLength = Len(MyTextBox1.Text)
        End If
    End Sub

End Class
End Namespace
