' Lets the user pick a printer and edit five report fields, stored in an INI file beside the
' executable. On load, the form reloads settings, fills the printer list and copies the stored
' values into the controls. MyButton1_Click writes each value to the INI file, reloads settings
' and shows a dialog, while MyButton2_Click closes without saving.
Namespace PrinterSetup
Friend Class PrinterSetupForm

    Private Sub Iac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' Reload first so the controls below show what is currently on disk.
        Global.App.AppStartup.LoadSettings()
        ' The list is filled before the saved name is applied, so a printer that is no longer
        ' installed still appears as text.
        LoadPrinters()
        MyTextBox1.Text = Global.App.AppStartup.Settings.ReportField1
        MyTextBox2.Text = Global.App.AppStartup.Settings.ReportField2
        MyTextBox3.Text = Global.App.AppStartup.Settings.ReportField3
        MyTextBox4.Text = Global.App.AppStartup.Settings.ReportField4
        MyTextBox5.Text = Global.App.AppStartup.Settings.ReportField5
        MyComboBox1.Text = Global.App.AppStartup.Settings.PrinterName
    End Sub

    Private Sub MyButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub MyButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' All six writes use the same file and section; only the key changes.
        Global.LegacyIni.IniFileApi.WriteIni(Application.StartupPath & Global.Resources2.ResourceStrings.GetString(3710), Global.Resources2.ResourceStrings.GetString(7566), Global.Resources2.ResourceStrings.GetString(7580), MyTextBox1.Text)
        Global.LegacyIni.IniFileApi.WriteIni(Application.StartupPath & Global.Resources2.ResourceStrings.GetString(3710), Global.Resources2.ResourceStrings.GetString(7566), Global.Resources2.ResourceStrings.GetString(7592), MyTextBox2.Text)
        Global.LegacyIni.IniFileApi.WriteIni(Application.StartupPath & Global.Resources2.ResourceStrings.GetString(3710), Global.Resources2.ResourceStrings.GetString(7566), Global.Resources2.ResourceStrings.GetString(7614), MyTextBox3.Text)
        Global.LegacyIni.IniFileApi.WriteIni(Application.StartupPath & Global.Resources2.ResourceStrings.GetString(3710), Global.Resources2.ResourceStrings.GetString(7566), Global.Resources2.ResourceStrings.GetString(7644), MyTextBox4.Text)
        Global.LegacyIni.IniFileApi.WriteIni(Application.StartupPath & Global.Resources2.ResourceStrings.GetString(3710), Global.Resources2.ResourceStrings.GetString(7566), Global.Resources2.ResourceStrings.GetString(7658), MyTextBox5.Text)
        Global.LegacyIni.IniFileApi.WriteIni(Application.StartupPath & Global.Resources2.ResourceStrings.GetString(3710), Global.Resources2.ResourceStrings.GetString(7566), Global.Resources2.ResourceStrings.GetString(7674), MyComboBox1.Text)
        ' Reloading makes the in-memory settings match what was just written, so other code sees
        ' the new values.
        Global.App.AppStartup.LoadSettings()
        Using dialog As New Global.App.Ui.WelcomeDialog(Global.Resources2.ResourceStrings.GetString(61386), Global.Resources2.ResourceStrings.GetString(3964))
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub LoadPrinters()
        Dim current As String = ""
        ' The text is kept and restored because clearing the items can reset it, which would lose
        ' a typed name.
        current = MyComboBox1.Text
        MyComboBox1.Items.Clear()
        For Each printerName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            MyComboBox1.Items.Add(printerName)
        Next
        MyComboBox1.Text = current
    End Sub

    ''' <summary>
    ''' Closes the form on any mouse event it is attached to; the event details are ignored.
    ''' </summary>
    Private Sub CloseOnMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Close()
    End Sub
End Class
End Namespace
