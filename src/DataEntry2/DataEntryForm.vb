' Shows a SessionDefaults record in fourteen text boxes and lets the user commit it. On load, the
' record passed to the constructor fills the boxes. Saving asks for confirmation, then runs a
' lookup on six of the record's fields. Only when that lookup reports no Amount1 count does it run
' the command keyed on Revision. On success it sets the main form's current index to the
' constructor's id and closes.
Imports App
Imports App.Dialogs
Imports App.Settings
Imports App.Ui
Imports bm
Imports DataAccess6
Imports RecordBrowser
Imports Tokens

Namespace DataEntry2
Friend Class DataEntryForm

    Private api As MainForm
    ''' <summary>
    ''' The constructor replaces this instance with the caller's record, so load always shows the
    ''' passed values.
    ''' </summary>
    Private pds As New SessionDefaults
    Private titleid As Integer

    Sub New(m As Form, utf As SessionDefaults, i As Integer)
        InitializeComponent()
        ' CType throws if the owner is not a MainForm, so construction fails before any state is
        ' stored.
        api = CType(m, MainForm)
        Me.pds = utf
        titleid = i
    End Sub

    Private Sub formLoad(sender As Object, e As EventArgs) Handles Me.Load
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        renewdate(pds)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim confirm As New StartupDialog("", "")
        If confirm.ShowDialog() = DialogResult.OK Then
            Dim result As New WorkerResult()
            ' Reads from pds as passed in, not from the text boxes.
            result = AccessDataGateway.LoadRecordFromFields(pds.Locale, pds.Currency, pds.TimeZone, pds.Language, pds.Encoding, pds.Culture)
            ' Any positive count, e.g. 3, shows a warning with that number and skips the command,
            ' leaving the form open; zero or negative continues.
            If result.Amount1 > 0 Then
                Dim warning As New WelcomeDialog("" & result.Amount1.ToString() & "", "")
                warning.ShowDialog()
            ElseIf DataAccess15.TryExecuteNonQueryCommand(pds.Revision.ToString()) Then
                api.SetCurrentIndex(titleid)
                Dim done As New WelcomeDialog("", "")
                done.ShowDialog()
                Me.Close()
            Else
                Dim failed As New WelcomeDialog("", "")
                failed.ShowDialog()
            End If
        End If
    End Sub

    Private Sub MyTextBox1_TextChanged(sender As Object, e As EventArgs) Handles MyTextBox1.TextChanged
        ' Whitespace-only input counts as empty and clears the second box.
        If MyTextBox1.Text.Trim() <> "" Then
            ' Where the lookup's COM class is missing, MyTextBox2 keeps its text.
            Try
                MyTextBox2.Text = CStr(AppStartup.ProcessRecords(MyTextBox1.Text.Trim(), 2))
            Catch ex As Exception
            End Try
        Else
            MyTextBox2.Text = ""
        End If
    End Sub

    '新数据
    Private Function newabroad() As SessionDefaults
        Dim md As SessionDefaults
        With Me
            md = New SessionDefaults()
            md.Locale = .MyTextBox1.Text.Trim()
            md.Theme = .MyTextBox2.Text.Trim()
            md.Region = .MyTextBox3.Text.Trim()
            md.Currency = .MyTextBox4.Text.Trim()
            md.TimeZone = .MyTextBox5.Text.Trim()
            md.Language = .MyTextBox6.Text.Trim()
            md.Encoding = .MyTextBox7.Text.Trim()
            md.Culture = .MyTextBox8.Text.Trim()
            ' Val parses the leading numeric part, so "12abc" gives 12 and non-numeric text gives
            ' 0.
            md.Opacity = Val(.MyTextBox9.Text.Trim())
            md.Scale = Val(.MyTextBox10.Text.Trim())
            md.Volume = Val(.MyTextBox11.Text.Trim())
            md.Brightness = Val(.MyTextBox12.Text.Trim())
            md.Remark = .MyTextBox13.Text.Trim()
            md.Token = .MyTextBox14.Text.Trim()
        End With
        Return md
    End Function

    '重新赋值
    Private Sub renewdate(p As SessionDefaults)
        Me.MyTextBox1.Text = p.Locale
        Me.MyTextBox2.Text = p.Theme
        Me.MyTextBox3.Text = p.Region
        Me.MyTextBox4.Text = p.Currency
        Me.MyTextBox5.Text = p.TimeZone
        Me.MyTextBox6.Text = p.Language
        Me.MyTextBox7.Text = p.Encoding
        Me.MyTextBox8.Text = p.Culture
        Me.MyTextBox9.Text = p.Opacity.ToString()
        Me.MyTextBox10.Text = p.Scale.ToString()
        Me.MyTextBox11.Text = p.Volume.ToString()
        Me.MyTextBox12.Text = p.Brightness.ToString()
        Me.MyTextBox13.Text = p.Remark
        Me.MyTextBox14.Text = p.Token
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    '关闭窗体
    Private Sub Button2closing(sender As Object, e As MouseEventArgs)
        Me.Close()
    End Sub

End Class
End Namespace
