' Handles the form's button click that compacts an Access database file, with an optional dated
' backup copy made first when CheckBox2 is ticked. The click handler picks an unused backup file
' name, checks the connection through AppStartup.Database, and updates the button's text and
' enabled state as work proceeds. It then calls BackupAndRepair, which compacts into a temporary
' file through the WC_DatabaseRepair instance and copies the result over the original. Both paths
' call TryConnect again at the end.
Imports App
Imports App.Ui
Imports LegacyIni
Namespace DatabaseRepairTool
Friend Class RepairForm
    ''' <summary>
    ''' Supplies CompactJetDatabase, the only compaction step BackupAndRepair uses; one instance is
    ''' shared by every click.
    ''' </summary>
    Dim globalClass As New WC_DatabaseRepair.WC_DatabaseRepair()

    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        Dim password As String, mdbPath As String, strResult As String, iniPath As String
        Dim result As Long
        Dim alert As WelcomeDialog, percentMode As Boolean, Status As WelcomeDialog
        password = ""
        iniPath = IniFileApi.GetIni(Application.StartupPath & "", "\\", "\", "")
        mdbPath = Application.StartupPath & ""
        strResult = ""
        result = 0
        ' The candidate name joins the year, month and day digits before "tmp.MDB". For example,
        ' if that name is taken, the counter gives "...1tmp.MDB", then "...2tmp.MDB", until
        ' IsLargeFile returns false.
        strResult = Application.StartupPath & "\" & Format(Now.Year, "") & Format(Now.Month, "") & Format(Now.Day, "") & "tmp.MDB"
        While AppStartup.IsLargeFile(strResult)
            result += 1
            strResult = Application.StartupPath & "\" & Format(Now.Year, "") & Format(Now.Month, "") & Format(Now.Day, "") & result.ToString & "tmp.MDB"
        End While
        percentMode = Me.CheckBox2.Checked
        ' Only this branch copies the database to strResult before compacting. The other branch
        ' compacts in place without a copy.
        If percentMode Then
            If AppStartup.Database.TryConnect(mdbPath, password) Then
                AppStartup.Database.CanConnect()
                Me.CrystalButton1.Enabled = False
                Me.CrystalButton1.Text = "正在备份MDB数据库......"
                ' Any error from deleting an absent target file is swallowed, so a first run still
                ' reaches the copy.
                Try
                    Kill(strResult)
                Catch ex As Exception
                End Try
                Try
                    ' 备份数据库
                    AppStartup.ReplaceWithCopy(mdbPath, strResult)
                Catch ex As Exception
                    ' If the copy fails, the button is restored and the handler exits before
                    ' compaction, so the source file is never touched without a backup.
                    Dim backupError As New WelcomeDialog("", "提示")
                    backupError.ShowDialog()
                    Me.CrystalButton1.Enabled = True
                    Me.CrystalButton1.Text = "开始查询"
                    AppStartup.Database.TryConnect(mdbPath, password)
                    Exit Sub
                End Try
                Me.CrystalButton1.Text = "压缩数据库开始..."
                ' CanConnect is called again after the copy, right before BackupAndRepair reaches
                ' the file.
                AppStartup.Database.CanConnect()
                '压缩数据库
                BackupAndRepair(mdbPath, False, password)
                Me.CrystalButton1.Enabled = True
                Me.CrystalButton1.Text = "开始查询"
                AppStartup.Database.TryConnect(mdbPath, password)
            Else
                alert = New WelcomeDialog("", "提示")
                alert.ShowDialog()
            End If
        Else
            If AppStartup.Database.TryConnect(mdbPath, password) Then
                AppStartup.Database.CanConnect()
                Me.CrystalButton1.Enabled = False
                Me.CrystalButton1.Text = "压缩数据库开始..."
                '压缩数据库
                BackupAndRepair(mdbPath, False, password)
                Me.CrystalButton1.Enabled = True
                Me.CrystalButton1.Text = "开始查询"
                AppStartup.Database.TryConnect(mdbPath, password)
            Else
                Status = New WelcomeDialog("", "提示")
                Status.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compacts dbPath into tempPath, then replaces dbPath with the compacted copy. When backup is
    ''' true, dbPath is first copied to backupPath.
    ''' </summary>
    Public Sub BackupAndRepair(ByVal dbPath As String, ByVal backup As Boolean, ByVal password As String)
        Dim doneDialog As WelcomeDialog
        Dim backupPath As String, tempPath As String
        Dim failDialog As WelcomeDialog
        Try
            AppStartup.Database.CanConnect()
            ' Dir returns an empty string for a missing file. In that case every file step is
            ' skipped and control falls through to the final dialog.
            If Len(Dir(dbPath, FileAttribute.Normal)) <> 0 Then
                If backup Then
                    backupPath = Application.StartupPath & ""
                    If Len(Dir(backupPath, FileAttribute.Normal)) <> 0 Then
                        Kill(backupPath)
                    End If
                    FileCopy(dbPath, backupPath)
                End If
                tempPath = Application.StartupPath & ""
                If Len(Dir(tempPath, FileAttribute.Normal)) <> 0 Then
                    Kill(tempPath)
                End If
                ' The original is deleted only after compaction reports success. On failure the
                ' original stays as it was, and the method exits before the final dialog.
                If globalClass.CompactJetDatabase(dbPath, tempPath, password) Then
                    Kill(dbPath)
                    FileCopy(tempPath, dbPath)
                    Kill(tempPath)
                Else
                    failDialog = New WelcomeDialog("", "提示")
                    failDialog.ShowDialog()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Dim errorDialog As New WelcomeDialog("" & ex.ToString(), "提示")
            errorDialog.ShowDialog()
            Exit Sub
        End Try
        ' This dialog is reached only when no failure path has exited earlier.
        doneDialog = New WelcomeDialog("", "提示")
        doneDialog.ShowDialog()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
