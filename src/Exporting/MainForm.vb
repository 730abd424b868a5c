' Swaps the application's live database file for one the user picks, keeping a dated backup copy
' and reconnecting afterwards. The click handler first builds a free backup path, then takes one
' of two branches depending on CheckBox2. Both branches check the connection, open a file dialog,
' remove the live file, copy the chosen file onto its path, restore from the backup if that copy
' fails, and reconnect. They share dataPath, backupPath and the password, and the button stays
' disabled for the whole swap.
Imports App
Imports App.Ui
Imports LegacyIni
Imports Resources2
Namespace Exporting
Class MainForm
    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' The same password is passed to every TryConnect call in this handler.
        Dim password As String = ResourceStrings.GetString(37126)
        Dim iniValue As String = IniFileApi.GetIni(Application.StartupPath & ResourceStrings.GetString(3710), ResourceStrings.GetString(37142), ResourceStrings.GetString(37158), "")
        ' dataPath is the live database file that every branch deletes, replaces and reconnects
        ' to.
        Dim dataPath As String = Application.StartupPath & ResourceStrings.GetString(7526)
        Dim backupPath As String = ""
        Dim count As Long = 0
        ' The backup name joins the startup path, a resource prefix, the date as eight zero-padded
        ' digits (month 3 becomes "03") and a resource suffix.
        backupPath = Application.StartupPath & ResourceStrings.GetString(37940) & Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00") & ResourceStrings.GetString(37222)
        ' The loop stops at the first candidate for which IsLargeFile returns False. Each retry
        ' puts count right after the date digits, giving 1, then 2, and so on. Now is read again
        ' on every pass.
        While AppStartup.IsLargeFile(backupPath)
            count = count + 1
            backupPath = Application.StartupPath & ResourceStrings.GetString(37940) & Format(Now.Year, "0000") & Format(Now.Month, "00") & Format(Now.Day, "00") & count.ToString() & ResourceStrings.GetString(37222)
        End While

        ' When checked, the live database is copied to the dated backup path before the user picks
        ' a file; otherwise it is deleted, with a copy kept only until the chosen file is in place.
        If CheckBox2.Checked Then
            ' Nothing is copied or deleted unless this connection attempt succeeds; otherwise only
            ' the dialog below is shown.
            If AppStartup.Database.TryConnect(dataPath, password) Then
                AppStartup.Database.CanConnect()
                ' Disabling the button stops further clicks from starting a second swap while
                ' dialogs are open.
                CrystalButton1.Enabled = False
                CrystalButton1.Text = ResourceStrings.GetString(37234)
                Try
                    ' If copying the live database aside fails, the handler returns before the file
                    ' picker opens.
                    AppStartup.ReplaceWithCopy(dataPath, backupPath)
                Catch ex As Exception
                    ' On failure the button caption and state are restored and the connection
                    ' reopened, as at the normal end of the handler.
                    Dim failDialog As New WelcomeDialog(ResourceStrings.GetString(37246), ResourceStrings.GetString(3964))
                    failDialog.ShowDialog()
                    CrystalButton1.Enabled = True
                    CrystalButton1.Text = "获取"
                    AppStartup.Database.TryConnect(dataPath, password)
                    Exit Sub
                End Try
                CrystalButton1.Text = ResourceStrings.GetString(37974)

                ' FilterIndex is 1-based, so 2 preselects the second filter pair in the resource
                ' filter string. The settings match those in the other branch.
                Dim openDialog As New OpenFileDialog()
                openDialog.Filter = ResourceStrings.GetString(37986)
                openDialog.FilterIndex = 2
                openDialog.RestoreDirectory = True
                openDialog.InitialDirectory = Application.StartupPath & ResourceStrings.GetString(37704)
                If openDialog.ShowDialog() = DialogResult.OK Then
                    Try
                        ' The live file is removed before the chosen file is copied onto its path.
                        Kill(dataPath)
                    Catch ex As Exception
                        ' Makes up to 100 more delete attempts, calling CanConnect and pumping
                        ' messages before each; after the last failure it still goes on to the
                        ' copy below.
                        Dim tries As Long = 0
                        While tries < 100
                            AppStartup.Database.CanConnect()
                            Application.DoEvents()
                            Try
                                Kill(dataPath)
                                Exit While
                            Catch retryEx As Exception
                                tries = tries + 1
                            End Try
                        End While
                    End Try
                    Try
                        ' If this copy throws, the backup is copied back and any error from that
                        ' restore is swallowed, so the user always sees the error dialog.
                        AppStartup.ReplaceWithCopy(openDialog.FileName, dataPath)
                        Me.Focus()
                        Dim okDialog As New WelcomeDialog(ResourceStrings.GetString(38028), ResourceStrings.GetString(3964))
                        okDialog.ShowDialog()
                    Catch ex As Exception
                        Try
                            AppStartup.ReplaceWithCopy(backupPath, dataPath)
                        Catch restoreEx As Exception
                        End Try
                        Me.Focus()
                        Dim errorDialog As New WelcomeDialog(ResourceStrings.GetString(38042), ResourceStrings.GetString(3964))
                        errorDialog.ShowDialog()
                    End Try
                End If
                CrystalButton1.Enabled = True
                CrystalButton1.Text = "获取"
                ' Reconnects whether the user cancelled, the copy failed or the restore succeeded.
                AppStartup.Database.TryConnect(dataPath, password)
            Else
                ' Reached when the first TryConnect returns False. Nothing on disk changes in this
                ' case.
                Dim pc As New WelcomeDialog(ResourceStrings.GetString(37272), ResourceStrings.GetString(3964))
                pc.ShowDialog()
            End If
        Else
            If AppStartup.Database.TryConnect(dataPath, password) Then
                AppStartup.Database.CanConnect()
                CrystalButton1.Enabled = False
                CrystalButton1.Text = ResourceStrings.GetString(37974)

                Dim openDialog As New OpenFileDialog()
                openDialog.Filter = ResourceStrings.GetString(37986)
                openDialog.FilterIndex = 2
                openDialog.RestoreDirectory = True
                openDialog.InitialDirectory = Application.StartupPath & ResourceStrings.GetString(37704)
                If openDialog.ShowDialog() = DialogResult.OK Then
                    Try
                        ' Copy and Kill share one Try. If File.Copy throws, for example because
                        ' backupPath already exists, Kill is skipped and the live file stays.
                        System.IO.File.Copy(dataPath, backupPath)
                        Kill(dataPath)
                    Catch ex As Exception
                    End Try
                    Try
                        AppStartup.ReplaceWithCopy(openDialog.FileName, dataPath)
                        Me.Focus()
                        Dim okDialog As New WelcomeDialog(ResourceStrings.GetString(38028), ResourceStrings.GetString(3964))
                        okDialog.ShowDialog()
                    Catch ex As Exception
                        Try
                            ' The restore runs only when the live file is gone and the backup
                            ' exists, so a live file that survived a failed copy-aside is not
                            ' overwritten.
                            If Not System.IO.File.Exists(dataPath) AndAlso System.IO.File.Exists(backupPath) Then
                                AppStartup.ReplaceWithCopy(backupPath, dataPath)
                            End If
                        Catch restoreEx As Exception
                        End Try
                        Me.Focus()
                        Dim errorDialog As New WelcomeDialog(ResourceStrings.GetString(38042), ResourceStrings.GetString(3964))
                        errorDialog.ShowDialog()
                    End Try
                    ' Whenever both files exist at this point, after success or after a restore,
                    ' the backup is deleted, so this branch keeps no dated backup.
                    If System.IO.File.Exists(dataPath) AndAlso System.IO.File.Exists(backupPath) Then
                        Try
                            Kill(backupPath)
                        Catch ex As Exception
                        End Try
                    End If
                End If
                CrystalButton1.Enabled = True
                CrystalButton1.Text = "获取"
                AppStartup.Database.TryConnect(dataPath, password)
            Else
                Dim pc As New WelcomeDialog(ResourceStrings.GetString(37272), ResourceStrings.GetString(3964))
                pc.ShowDialog()
            End If
        End If
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
End Class
End Namespace
