Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging

Namespace Licensing.Forms
Partial Class RegistrationForm
    ''' <summary>
    ''' Step counter advanced by each Timer2 tick: values 0 to 3 each reveal one row of login
    ''' controls, and any later value turns Timer2 off. Nothing shown resets it, so the reveal plays
    ''' once per form instance.
    ''' </summary>
    Private _showStep As Integer
    ''' <summary>
    ''' Written on the worker thread by BackgroundWorker1_DoWork and read on the UI thread in
    ''' RunWorkerCompleted. It decides between showing the login controls and offering the
    ''' StartupDialog retry.
    ''' </summary>
    Private _localDatabaseOpen As Boolean
    Private _pending As Object
    ''' <summary>
    ''' Outcome of BackgroundWorker2's attempt to open a connection with the typed credentials.
    ''' BackgroundWorker2_RunWorkerCompleted branches on it.
    ''' </summary>
    Private _loginConnected As Boolean
    Private _licenseKey As String
    Private _extraData As Object
    Private _context As Object
    ''' <summary>
    ''' Holds what HearID32 returned. If that call throws, the field keeps its earlier value, which
    ''' starts as IntPtr.Zero. PtrToStringAnsi then yields Nothing, and Timer1_Tick turns that into
    ''' "".
    ''' </summary>
    Private _hardwareIdPointer As IntPtr
    ''' <summary>
    ''' Gateway with session kind 2. Its settings are copied from App.AppStartup.dua in Load, before
    ''' BackgroundWorker1 uses it for the startup connection check.
    ''' </summary>
    Private _database As New App.Data2.DatabaseGateway(CType(2, ek.SessionKinds.SessionKind))
    Private _remoteDatabaseOpen As Boolean
    ''' <summary>
    ''' Current captcha text. TryLogin compares it case-insensitively with MyTextBox2. Every failed
    ''' attempt replaces it with a fresh code and redraws the image, so the user must retype.
    ''' </summary>
    Public Shared _generatedCode As String = ""

    ''' <summary>
    ''' Binds to an unmanaged export taking no arguments. If the library or export can't be loaded,
    ''' the call throws, and Timer1_Tick catches that.
    ''' </summary>
    Private Declare Function HearID32 Lib "QueryInformation32.dll" () As IntPtr

    ''' <summary>
    ''' Settings are copied into _database first, because the startup chain relies on them. The form
    ''' is pinned (Movable False) while the progress bar scrolls. Timer1's first tick then drives
    ''' the rest: license check, machine id, then BackgroundWorker1.
    ''' </summary>
    Private Sub RegistrationForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _database.MySql.CopyFrom(App.AppStartup.dua)
        Movable = False
        BsProgressBar1.StartScrolling()
        _generatedCode = GenerateCode(4)
        DrawCode(_generatedCode)
        Label1.Text = Resources2.ResourceStrings.ahak(13108)
        App.AppStartup.RunStartupAction()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Called only once the local database is found reachable. Panel1 shifts 90 px left and the
    ''' progress bar and status label give way to the close button. Timer2 then reveals one row
    ''' every 150 ms, while Timer3 slides each visible row 10 px left every 10 ms.
    ''' </summary>
    Private Sub ShowLoginControls()
        LinkLabel1.Enabled = True
        Panel1.Left = Panel1.Left - 90
        PngButton1.Visible = True
        BsProgressBar1.StopScrolling()
        BsProgressBar1.Visible = False
        Label1.Visible = False
        Timer2.Enabled = True
        Timer2.Interval = 150
        Timer3.Enabled = True
        Timer3.Interval = 10
    End Sub

    ''' <summary>
    ''' One row per tick: step 0 is the account combobox, 1 is MyTextBox1, 2 is the captcha image
    ''' and its input, and 3 is the button. The fifth tick disables the timer; the counter still
    ''' increments then, but no further tick arrives.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Select Case _showStep
            Case 0
                Label4.Visible = True
                ImagedComboBox1.Visible = True
            Case 1
                Label5.Visible = True
                MyTextBox1.Visible = True
            Case 2
                pictureBox2.Visible = True
                Label6.Visible = True
                MyTextBox2.Visible = True
            Case 3
                CrystalButton1.Visible = True
            Case Else
                Timer2.Enabled = False
        End Select
        _showStep = _showStep + 1
    End Sub

    ''' <summary>
    ''' Each row starts sliding only once Timer2 has made it visible, so later rows start later.
    ''' Example: a control at Left 350 reaches 300 after 5 ticks. The timer stops only when the
    ''' button, the last row revealed, is at or left of 300, by which time the earlier rows have
    ''' usually arrived.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If ImagedComboBox1.Left > 300 And ImagedComboBox1.Visible Then
            Label4.Left = Label4.Left - 10
            ImagedComboBox1.Left = ImagedComboBox1.Left - 10
        End If
        If MyTextBox1.Left > 300 And MyTextBox1.Visible Then
            Label5.Left = Label5.Left - 10
            MyTextBox1.Left = MyTextBox1.Left - 10
        End If
        If MyTextBox2.Left > 300 And MyTextBox2.Visible Then
            pictureBox2.Left = pictureBox2.Left - 10
            Label6.Left = Label6.Left - 10
            MyTextBox2.Left = MyTextBox2.Left - 10
        End If
        If CrystalButton1.Left > 300 And CrystalButton1.Visible Then
            CrystalButton1.Left = CrystalButton1.Left - 10
        End If
        If CrystalButton1.Left <= 300 And CrystalButton1.Visible Then
            Timer3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a code of four charset entries from a comma-separated resource list, with no entry
    ''' equal to the one directly before it.
    ''' </summary>
    Private Function GenerateCode(ByVal length As Integer) As String
        Dim charSet As String = Resources2.ResourceStrings.ahak(13124)
        Dim chars() As String = charSet.Split(New Char() {","c})
        Dim code As String = ""
        Dim lastIndex As Integer = -1
        Dim rnd As New Random()
        Dim count As Integer = 0
        ' The repeat test below takes back an entry equal to the one before it, so a charset of
        ' fewer than two entries could never fill the code: it gives no code.
        Do While count < 4 And chars.Length > 1
            ' After the first pick, Random is reseeded from the clock on every iteration. Ticks
            ' Mod 2147483647 always fits an Integer, so CInt cannot overflow.
            If Not (lastIndex = -1) Then
                Dim now As DateTime = DateTime.Now
                Dim seed As Integer = CInt(now.Ticks Mod 2147483647L)
                rnd = New Random(seed)
            End If
            ' Next(61) returns 0 to 60, so index runs 1 to 61 and entry 0 is never drawn. Indexes
            ' past the end clamp to the last entry. Example: with 10 entries, a draw of 45 becomes
            ' 9.
            Dim index As Integer = rnd.Next(61) + 1
            If index > chars.Length - 1 Then
                index = chars.Length - 1
            End If
            ' Trace with code "AB", count 2, and B drawn again: count drops to 1 and code becomes
            ' "A". Then B is appended and count returns to 2, so the iteration makes no progress
            ' and the loop draws again. Left trims by characters, so this relies on one-character
            ' entries.
            If lastIndex = index Then
                count = count - 1
                code = Strings.Left(code, count)
            End If
            lastIndex = index
            code = code & chars(index)
            count = count + 1
        Loop
        Return code
    End Function

    ''' <summary>
    ''' Width is 14 px per character and height 21. Glyphs sit 12 px apart starting at x 3: digits
    ''' in dark red, all else in black, on a background colour parsed from an HTML colour string.
    ''' Example: 4 characters give a 56x21 bitmap with glyphs at x 3, 15, 27 and 39. An empty code
    ''' leaves the current image in place.
    ''' </summary>
    Private Sub DrawCode(ByVal code As String)
        If code = "" Then Exit Sub
        Dim width As Integer = code.Length * 14
        Dim image As New Bitmap(width, 21)
        Dim g As Graphics = Graphics.FromImage(image)
        Dim font As New Font(Resources2.ResourceStrings.ahak(13250), 10.0!)
        Dim blackBrush As Brush = New SolidBrush(Color.Black)
        Dim redBrush As Brush = New SolidBrush(Color.FromArgb(166, 8, 8))
        g.Clear(ColorTranslator.FromHtml(Resources2.ResourceStrings.ahak(13266)))
        Dim chars() As Char = code.ToCharArray()
        For i As Integer = 0 To chars.Length - 1
            If chars(i) >= "0"c AndAlso chars(i) <= "9"c Then
                g.DrawString(chars(i).ToString(), font, redBrush, 3 + i * 12, 3.0!)
            Else
                g.DrawString(chars(i).ToString(), font, blackBrush, 3 + i * 12, 3.0!)
            End If
        Next
        Dim stream As New MemoryStream()
        image.Save(stream, ImageFormat.Jpeg)
        ' The control receives the bitmap object itself, not the JPEG bytes written to the stream.
        pictureBox2.Image = image
    End Sub

    ''' <summary>
    ''' Clicking the image gives the user a new, possibly more legible, code.
    ''' </summary>
    Private Sub pictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBox2.Click
        _generatedCode = GenerateCode(4)
        DrawCode(_generatedCode)
    End Sub

    ''' <summary>
    ''' Shows the message in a PopupHost anchored 35 px above the account combobox. The anchor is
    ''' the form's screen location plus the combobox's location inside the form.
    ''' </summary>
    Private Sub ShowPopup(ByVal message As String)
        Dim content As New App.Controls.LabelPanelControl()
        content.SetCaptionText(message)
        Dim popup As New cu.PopupHost(content)
        popup.Show(New Point(Me.Location.X + ImagedComboBox1.Location.X, Me.Location.Y + ImagedComboBox1.Location.Y - 35))
    End Sub

    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        TryLogin()
    End Sub

    ''' <summary>
    ''' Checks run in order: account, then MyTextBox1, then captcha, and the first failure shows its
    ''' message and stops. If GenerateCode returned an empty code, an empty captcha box matches it.
    ''' The button stays disabled until a failure path in BackgroundWorker2_RunWorkerCompleted
    ''' re-enables it. The IsBusy test keeps an Enter press from starting a second concurrent run.
    ''' </summary>
    Private Sub TryLogin()
        If ImagedComboBox1.Text.Trim() = "" Then
            ShowPopup(Resources2.ResourceStrings.ahak(13056))
            Exit Sub
        End If
        If MyTextBox1.Text.Trim() = "" Then
            ShowPopup(Resources2.ResourceStrings.ahak(12796))
            Exit Sub
        End If
        If _generatedCode.ToLower() = MyTextBox2.Text.Trim().ToLower() Then
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            If Not BackgroundWorker2.IsBusy Then
                CrystalButton1.Enabled = False
                BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            ShowPopup(Resources2.ResourceStrings.ahak(13284))
            _generatedCode = GenerateCode(4)
            DrawCode(_generatedCode)
        End If
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs off the UI thread and touches no controls. It records whether the local gateway opens
    ''' and refreshes App.AppStartup.dtu from server time; if that query fails, dtu keeps its old
    ''' value. Last, it checks whether App.AppStartup.dtz opens.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        _localDatabaseOpen = _database.IsProviderOpen()
        GetServerTime(App.AppStartup.dtu, _database.GetMySqlConnection())
        _remoteDatabaseOpen = App.AppStartup.dtz.IsProviderOpen()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the check finishes. If the remote side is unreachable, `End`
    ''' stops the whole process after the dialog. If local is reachable, the login controls appear.
    ''' Otherwise OK in the StartupDialog reruns BackgroundWorker1, looping until a check succeeds
    ''' or the user cancels, which also ends the process.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        _database.CanConnect()
        If Not _remoteDatabaseOpen Then
            Dim welcome As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(13300), Resources2.ResourceStrings.ahak(3964))
            welcome.StartPosition = FormStartPosition.CenterScreen
            welcome.ShowDialog()
            End
        End If
        If _localDatabaseOpen Then
            ShowLoginControls()
            Me.Focus()
            Movable = True
            Me.TopMost = True
        Else
            Me.Focus()
            Dim dialog As New App.Dialogs.StartupDialog(Resources2.ResourceStrings.ahak(13324), Resources2.ResourceStrings.ahak(12258))
            If dialog.ShowDialog() = DialogResult.OK Then
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
            Else
                End
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disables itself first so the tick runs once. A mismatch between eds of a path under the
    ''' startup folder and _licenseKey hides the form and ends the process after the dialog.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If ai.Encryptor.eds(Application.StartupPath & Resources2.ResourceStrings.ahak(13348)) <> _licenseKey Then
            Me.Hide()
            Dim licenseDialog As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(13382), Resources2.ResourceStrings.ahak(3964))
            licenseDialog.StartPosition = FormStartPosition.CenterScreen
            licenseDialog.ShowDialog()
            End
        End If
        Try
            _hardwareIdPointer = HearID32()
        Catch ex As Exception
        End Try
        ' The native string is split on '|'. The first piece exactly 17 characters long that
        ' differs from a resource-held value becomes App.AppStartup.dto. Example: "abc|" followed
        ' by a 17-character id picks the second piece.
        Dim hardwareInfo As String = Marshal.PtrToStringAnsi(_hardwareIdPointer)
        If hardwareInfo Is Nothing Then hardwareInfo = ""
        Dim ids(0) As String
        ids = hardwareInfo.Split(New Char() {"|"c})
        For i As Integer = 0 To ids.Length - 1
            If ids(i) <> "" And Len(ids(i)) = 17 And ids(i) <> Resources2.ResourceStrings.ahak(13408) Then
                App.AppStartup.dto = ids(i)
                Exit For
            End If
        Next
        ' A hardware id is passed through dva with itself as both arguments. Without one, the
        ' registry value is used. If that is blank too, a random number from 100000000 to
        ' 999999998 (Next's upper bound is exclusive) is transformed, stored and read back, and a
        ' blank readback exits the process.
        If App.AppStartup.dto <> "" Then
            App.AppStartup.dto = App.AppStartup.dva(App.AppStartup.dto, App.AppStartup.dto)
        Else
            App.AppStartup.dto = App.AppStartup.ReadRegistryString()
            If App.AppStartup.dto.Trim() = "" Then
                Dim rnd As New Random()
                Dim number As Integer = rnd.Next(100000000, 999999999)
                App.AppStartup.dto = number.ToString()
                App.AppStartup.WriteRegistryString(App.AppStartup.dva(App.AppStartup.dto, App.AppStartup.dto))
                App.AppStartup.dto = App.AppStartup.ReadRegistryString()
                If App.AppStartup.dto.Trim() = "" Then
                    Me.Hide()
                    Dim errorDialog As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(13446), Resources2.ResourceStrings.ahak(3964))
                    errorDialog.StartPosition = FormStartPosition.CenterScreen
                    errorDialog.ShowDialog()
                    End
                End If
            End If
        End If
        ' The connection check starts only once dto is settled, because the login path compares
        ' stored machine ids against it.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the captcha box; e.Handled stops the key's default processing.
    ''' </summary>
    Private Sub MyTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            MyTextBox2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the captcha box submits just like the button does.
    ''' </summary>
    Private Sub MyTextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox2.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            TryLogin()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim dialog As New ay.LinkDialog()
        dialog.TopMost = True
        dialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs the resource SQL on the given connection and stores the first column of the first row
    ''' in the ByRef argument. It returns True only when a row was read. Any exception returns False
    ''' and leaves serverTime unchanged.
    ''' </summary>
    Private Function GetServerTime(ByRef serverTime As DateTime, ByVal connection As MySqlConnection) As Boolean
        Dim result As Boolean
        Try
            Dim sql As String = Resources2.ResourceStrings.ahak(3784)
            Dim command As New MySqlCommand(sql, connection)
            Dim reader As MySqlDataReader = command.ExecuteReader()
            If reader.Read() Then
                serverTime = reader.GetDateTime(0)
                reader.Close()
                result = True
            Else
                result = False
            End If
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds App.AppStartup.dub from the typed account and MyTextBox1, both passed through
    ''' ReplaceSubstring, and tries a fresh gateway with those settings. Success sets
    ''' _loginConnected and refreshes dtu, which the 30-second machine check compares against.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        App.AppStartup.dub.BuildSettings(App.AppStartup.ReplaceSubstring(ImagedComboBox1.Text.Trim()), App.AppStartup.ReplaceSubstring(MyTextBox1.Text.Trim()))
        Dim database As New App.Data2.DatabaseGateway(CType(2, ek.SessionKinds.SessionKind))
        database.MySql.CopyFrom(App.AppStartup.dub)
        If database.IsProviderOpen() Then
            _loginConnected = True
            GetServerTime(App.AppStartup.dtu, database.GetMySqlConnection())
        Else
            _loginConnected = False
        End If
        database.CanConnect()
    End Sub

    ''' <summary>
    ''' Derives dtr and dts through dva, dtt through edt with a resource substring removed, and dtq
    ''' as the cleaned raw account. Login continues only if the loaded account has a non-empty
    ''' ZhangHao and MiMa equals dts. Otherwise the same message shown on connection failure
    ''' appears.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If _loginConnected Then
            Dim database As New App.Data2.DatabaseGateway(CType(2, ek.SessionKinds.SessionKind))
            database.MySql.CopyFrom(App.AppStartup.dub)
            If database.IsProviderOpen() Then
                App.AppStartup.dtr = App.AppStartup.dva(App.AppStartup.ReplaceSubstring(ImagedComboBox1.Text.Trim()), App.AppStartup.ReplaceSubstring(ImagedComboBox1.Text.Trim()))
                App.AppStartup.dts = App.AppStartup.dva(App.AppStartup.ReplaceSubstring(MyTextBox1.Text.Trim()), App.AppStartup.ReplaceSubstring(MyTextBox1.Text.Trim()))
                App.AppStartup.dtt = ai.Encryptor.edt(App.AppStartup.ReplaceSubstring(ImagedComboBox1.Text.Trim())).Replace(Resources2.ResourceStrings.ahak(13466), "")
                App.AppStartup.dtq = App.AppStartup.ReplaceSubstring(ImagedComboBox1.Text.Trim())
                Dim account As New aw.AccountCredentials()
                account = AccountStorage.AccountDataAccess.LoadAccountByKey(App.AppStartup.dtr, database.GetMySqlConnection())
                If account.ZhangHao <> "" And account.MiMa = App.AppStartup.dts Then
                    Dim machine As New ap.MachineRecord()
                    machine = DataAccess.ReportQueries.MapRowToRegistration(App.AppStartup.dtr, database.GetMySqlConnection())
                    ' A record held by another machine blocks login while its DianNaoRiQi plus 30
                    ' s is at or after dtu. Example: stored 10:00:00 with dtu 10:00:20 gives
                    ' 10:00:30 ≥ 10:00:20, so login is blocked; dtu 10:00:31 is allowed. An empty
                    ' stored id, or this machine's own dto, skips the check.
                    If Not (machine.DianNaoShiBieMa = App.AppStartup.dto Or machine.DianNaoShiBieMa = "") Then
                        Dim lastDate As DateTime = Nothing
                        lastDate = CDate(Format(Convert.ToDateTime(machine.DianNaoRiQi), Resources2.ResourceStrings.ahak(3860)))
                        If DateTime.Compare(lastDate.AddSeconds(30), App.AppStartup.dtu) >= 0 Then
                            ShowPopup(Resources2.ResourceStrings.ahak(13472))
                            _generatedCode = GenerateCode(4)
                            DrawCode(_generatedCode)
                            CrystalButton1.Enabled = True
                            database.CanConnect()
                            Exit Sub
                        End If
                    End If
                    ' Both branches hand over dtr, this machine's dto and server time dtu. That is
                    ' the data the 30-second comparison above reads on later logins.
                    If DataAccess.ReportQueries.RecordExists(App.AppStartup.dtr, database.GetMySqlConnection()) Then
                        DataAccess.ReportQueries.InsertRecord(App.AppStartup.dtr, App.AppStartup.dto, App.AppStartup.dtu, database.GetMySqlConnection())
                    Else
                        Dim record As New ap.MachineRecord()
                        record.ZhangHao = App.AppStartup.dtr
                        record.DianNaoShiBieMa = App.AppStartup.dto
                        record.DianNaoRiQi = Format(App.AppStartup.dtu, Resources2.ResourceStrings.ahak(3860))
                        DataAccess.ReportQueries.BuildParameters(record, database.GetMySqlConnection())
                    End If
                    database.CanConnect()
                    ' On success the main form opens and this form closes.
                    My.Forms.BSForm.Show()
                    Me.Close()
                Else
                    ShowPopup(Resources2.ResourceStrings.ahak(13490))
                    _generatedCode = GenerateCode(4)
                    DrawCode(_generatedCode)
                    CrystalButton1.Enabled = True
                End If
            End If
            database.CanConnect()
        Else
            ' A failed connection gets a fresh captcha and a re-enabled button, the same as a bad
            ' password.
            ShowPopup(Resources2.ResourceStrings.ahak(13490))
            _generatedCode = GenerateCode(4)
            DrawCode(_generatedCode)
            CrystalButton1.Enabled = True
        End If
    End Sub
End Class
End Namespace
