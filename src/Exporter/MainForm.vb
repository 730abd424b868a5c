' Keeps a checkbox in sync with a 0/1 flag in Setting.ini and exports the Data.mdb database to a
' file the user picks. On load the flag is read into CheckBox2, and each toggle writes it back
' under the same section and key. The export button asks for a target path and tries a database
' connection. If that succeeds, it deletes any existing target, copies the database there, reports
' the outcome in a dialog, then restores the button and reconnects.
Imports App
Imports App.Ui
Imports LegacyIni

Namespace Exporter
Friend Class MainForm
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim s As String = ""
        s = IniFileApi.GetIni(Application.StartupPath & "\Setting.ini", "预约单商品排序设置", "最低价优先", "")
        ' Val yields 0 for an empty or non-numeric value, so a missing key leaves the box
        ' unchecked, while any nonzero number such as 1 or 2 checks it.
        If Val(s) = 0 Then
            CheckBox2.Checked = False
        Else
            CheckBox2.Checked = True
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Writes only 0 or 1, which the load handler reads back as unchecked or checked.
        If CheckBox2.Checked = False Then
            IniFileApi.WriteIni(Application.StartupPath & "\Setting.ini", "预约单商品排序设置", "最低价优先", "0")
        Else
            IniFileApi.WriteIni(Application.StartupPath & "\Setting.ini", "预约单商品排序设置", "最低价优先", "1")
        End If
    End Sub

    Private Sub CrystalButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton1.MouseClick
        Dim password As String
        Dim dbPath As String
        Dim isOk As Boolean
        Dim connected As Boolean
        Dim doneDialog As WelcomeDialog
        Dim errorDialog As WelcomeDialog
        password = "<password>"
        Dim lastSetting As String = IniFileApi.GetIni(Application.StartupPath & "\Setting.ini", "导出设置", "导出路径", "")
        dbPath = Application.StartupPath & "\Data.mdb"
        Dim selectedPath As String = ""
        With Me.SaveFileDialog1
            .RestoreDirectory = True
            .AddExtension = True
            .DefaultExt = "*.xls"
            .Filter = "表格文件（*.xls）|*.xls|所有文件(*.*)|*.*"
            .Title = "选择对账报表文件导出路径" '设置文件对话框的标题
            ' Month and day are zero-padded, so a month of 3 becomes 03 after the four-digit year.
            .FileName = "预约单商品排序设置" & "报表" & Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00") & "日"
            .InitialDirectory = Application.StartupPath & "\" '设置打开文件对话框时，初始状态下的工作目录
            isOk = .ShowDialog = Windows.Forms.DialogResult.OK
            If isOk Then
                selectedPath = .FileName
                ' Nothing is deleted or copied unless this connection attempt succeeds; otherwise
                ' only the failure dialog is shown.
                connected = AppStartup.Database.TryConnect(dbPath, password)
                If connected Then
                    AppStartup.Database.CanConnect()
                    CrystalButton1.Enabled = False
                    CrystalButton1.Text = "正在导出..."
                    Try
                        ' Errors are swallowed so that a target file that does not exist yet does
                        ' not stop the export.
                        Kill(.FileName)
                    Catch ex As Exception
                    End Try
                    Try
                        ' The success dialog appears only if the copy call returns without
                        ' throwing.
                        AppStartup.ReplaceWithCopy(dbPath, .FileName)
                        doneDialog = New WelcomeDialog("导出成功", "提示")
                        doneDialog.ShowDialog()
                    Catch ex As Exception
                        Dim failDialog As New WelcomeDialog("导出失败", "提示")
                        failDialog.ShowDialog()
                    End Try
                    ' The button is restored after either outcome because the copy's exceptions
                    ' are all caught above.
                    CrystalButton1.Enabled = True
                    CrystalButton1.Text = "导出"
                    AppStartup.Database.TryConnect(dbPath, password)
                Else
                    errorDialog = New WelcomeDialog("数据库连接失败", "提示")
                    errorDialog.ShowDialog()
                End If
            End If
        End With
    End Sub
End Class
End Namespace
