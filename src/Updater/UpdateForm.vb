Imports System.IO
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports App.Bootstrap
Imports App.Database
Imports App.Ui

Namespace Updater
    Class UpdateForm

        ''' <summary>
        ''' ReleaseCapture frees the mouse capture the form took on the button press, so the
        ''' SendMessage call in MoveForm can hand the drag to Windows; a DllImport method needs no
        ''' body.
        ''' </summary>
        <DllImport("user32.dll")> Public Shared Function ReleaseCapture() As Boolean

        End Function

        ''' <summary>
        ''' SendMessage is declared with Integer wParam and lParam, which is enough for the small
        ''' constant values MoveForm passes.
        ''' </summary>
        <DllImport("user32.dll")> Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

        End Function

        ''' <summary>
        ''' Describes one file inside a package by offset, name, target path and hash bytes;
        ''' Manifest groups these entries under a package name.
        ''' </summary>
        Friend Structure ManifestEntry
            Public Offset As Long
            Public FileName As String
            Public Path As String
            Public Hash As Byte()
        End Structure

        Friend Structure Manifest
            Public PackageName As String
            Public Entries As ManifestEntry()
        End Structure

        ''' <summary>
        ''' One downloaded piece of the update package; buff keeps one Chunk per piece number.
        ''' </summary>
        Friend Structure Chunk
            Public Data As Byte()
        End Structure

        ''' <summary>
        ''' The gateway is created for the Update session kind, and 更新_Load copies its MySQL
        ''' settings from App.AppStartup.dua before any worker uses it.
        ''' </summary>
        Private zt_接口 As App.Data2.DatabaseGateway = New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Update)
        ''' <summary>
        ''' Set by BackgroundWorker2 and BackgroundWorker3: True when no "更新文件" row exists on the
        ''' server.
        ''' </summary>
        Private bool_无更新 As Boolean = False
        ''' <summary>
        ''' Number of the next piece to fetch, starting at 1 and passed as text to LoadPackageRecord
        ''' as the yyfilename key.
        ''' </summary>
        Private long_文件个数 As Long = 1
        Private bool_网络 As Boolean = False
        ''' <summary>
        ''' Indexes 0 to 100 exist, but only 1 to 100 are filled and merged, because piece numbers
        ''' start at 1.
        ''' </summary>
        Private buff(100) As Chunk
        ''' <summary>
        ''' Running total of bytes held in buff; it sizes the merged array.
        ''' </summary>
        Private long_index As Long = 0
        Private 获取文件列表 As Manifest
        ''' <summary>
        ''' Written by BackgroundWorker1 on its worker thread and read by 显示设置 after the worker
        ''' completes.
        ''' </summary>
        Private structure_updata As Bootstrapper

        ''' <summary>
        ''' 窗体自由移动
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            '窗体自由拖动
            Dim IsFormMove As Boolean
            ' The drag starts only for the left button and only when the form is not maximized.
            IsFormMove = (e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized)
            If IsFormMove Then
                MoveForm()
            End If
        End Sub

        Private Sub MoveForm()
            ReleaseCapture()
            ' &HA1 with wParam 2 makes the press act like a click on the title bar, so Windows
            ' moves the borderless area as a caption drag.
            SendMessage(Me.Handle, &HA1, 2, 0)
        End Sub

        Private Sub PngButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButton1.Click
            Me.Close()
        End Sub

        ''' <summary>
        ''' Starts the same server check as the Load handler; this time a positive result leads on
        ''' to the download through Timer3.
        ''' </summary>
        Private Sub CommandLink1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandLink1.Click
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            If Not BackgroundWorker2.IsBusy Then
                BackgroundWorker2.RunWorkerAsync()
            End If
            Label1.Text = "正在连接服务器"
            CommandLink1.Enabled = False
        End Sub

        ''' <summary>
        ''' Stopping all three timers keeps a pending tick from starting a worker or dialog while
        ''' the form closes.
        ''' </summary>
        Private Sub 更新_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            Timer3.Enabled = False
            Timer1.Enabled = False
            Timer2.Enabled = False
        End Sub

        Private Sub 更新_Load(sender As Object, e As System.EventArgs) Handles Me.Load
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            ' Gives 获取文件列表 a one-element Entries array.
            ReDim 获取文件列表.Entries(0)
            ' The settings must be copied before BackgroundWorker3 starts, because its check goes
            ' through this gateway.
            zt_接口.MySql.CopyFrom(App.AppStartup.dua)
            BackgroundWorker3.WorkerReportsProgress = True
            BackgroundWorker3.WorkerSupportsCancellation = True
            If Not BackgroundWorker3.IsBusy Then
                BackgroundWorker3.RunWorkerAsync()
            End If
            Label1.Text = "正在连接服务器"
            CommandLink1.Enabled = False
        End Sub

        ''' <summary>
        ''' Timer1 is turned off first so each tick starts at most one fetch; 显示设置 turns it back on
        ''' for the next piece.
        ''' </summary>
        Private Sub 下载更新文件(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
            Timer1.Enabled = False
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End Sub

        Private Sub 获取更新包(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            structure_updata = New Bootstrapper
            ' The record key is the current piece number, for example "1", then "2", and so on up
            ' to "100".
            structure_updata = LoadPackageRecord("更新文件", CStr(long_文件个数))
        End Sub

        Private Sub 显示设置(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            Dim bool_有内容 As Boolean
            Dim bool_完成 As Boolean
            Dim 数据() As Byte
            Dim long_位置 As Long
            Dim i As Integer
            Dim msg_show As WelcomeDialog

            ' An empty or Nothing Name means no row was found or the gateway was down, because VB
            ' string "=" treats Nothing as equal to "".
            bool_有内容 = structure_updata.Name <> ""
            If bool_有内容 Then
                ' The record's Suffix column holds this piece's bytes.
                buff(CInt(long_文件个数)).Data = structure_updata.Suffix
                long_index = long_index + buff(CInt(long_文件个数)).Data.Length
                Label1.Text = "检查更新" & long_文件个数.ToString() & "个更新包"
                ProgressBar1.Value = CInt(long_文件个数)
                long_文件个数 = long_文件个数 + 1
                ' The chain stops after piece 100; this handler increments the counter, so it
                ' reaches 101 only after piece 100 is stored.
                bool_完成 = long_文件个数 > 100
                If bool_完成 Then
                    Label1.Text = "正在合并更新包"
                    ' Example: 100 pieces of 1000 bytes give long_index 100000, so the array spans
                    ' indexes 0 to 99999, and piece i is copied at offset (i-1)*1000.
                    ReDim 数据(CInt(long_index - 1))
                    long_位置 = 0
                    For i = 1 To 100
                        Array.Copy(buff(i).Data, 0, 数据, long_位置, buff(i).Data.Length)
                        long_位置 = long_位置 + buff(i).Data.Length
                    Next
                    Try
                        ' The merged file is written as "更新文件包.exe" in the startup folder, the
                        ' same path the Timer2 handler later runs.
                        Dim str_文件 As String = Application.StartupPath & "\" & "更新文件".ToString() & "包.exe"
                        Dim fs As FileStream
                        Try
                            ' Any error from deleting the old file, such as the file not existing,
                            ' is ignored so the write can go on.
                            Kill(str_文件)
                        Catch ex As Exception
                        End Try
                        创建目录(str_文件)
                        ' The second argument of File.Create is the stream buffer size, not the
                        ' file length.
                        fs = File.Create(str_文件, 数据.Length - 1)
                        Try
                            fs.Write(数据, 0, 数据.Length)
                        Finally
                            fs.Close()
                        End Try
                        Label1.Text = "更新包下载完成"
                        ' The launch waits for one Timer2 tick, about a second, after the file is
                        ' written.
                        Timer2.Enabled = True
                        Timer2.Interval = 1000
                    Catch ex As Exception
                        Dim msg_失败 As New WelcomeDialog("更新包文件失败", "提醒")
                        Me.Focus()
                        msg_失败.ShowDialog()
                    End Try
                Else
                    ' Fetches the next piece on the next Timer1 tick, so pieces arrive one at a
                    ' time in order.
                    Timer1.Enabled = True
                End If
            Else
                ' A missing piece at any point ends the chain; pieces already stored stay in buff,
                ' and nothing restarts the download.
                msg_show = New WelcomeDialog("网络连接失败", "提醒")
                Me.Focus()
                msg_show.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Returns a Bootstrapper whose fields stay at their defaults when the gateway is down or
        ''' the query matches no row, so callers test Name for success.
        ''' </summary>
        Public Function LoadPackageRecord(ByVal str_商品名 As String, ByVal str_内容 As String) As Bootstrapper
            Dim 内容 As New Bootstrapper
            Dim bool_open As Boolean
            Dim en_通知 As MySqlConnection
            Dim str_sql As String
            Dim my_ As MySqlCommand
            Dim my_dr As MySqlDataReader

            bool_open = zt_接口.IsAvailable()
            If bool_open = False Then
                Return 内容
            End If

            en_通知 = zt_接口.GetMySqlConnection()
            ' Both keys are bound as parameters, not joined into the SQL text.
            str_sql = "select * from tb_updatetext where yyname=@yyname and yyfilename=@yyfilename"
            my_ = New MySqlCommand(str_sql, en_通知)
            my_.Parameters.AddWithValue("@yyname", str_商品名)
            my_.Parameters.AddWithValue("@yyfilename", str_内容)
            Try
                my_dr = my_.ExecuteReader
                Try
                    ' Only the first matching row is read; columns 0 to 5 are mapped by position,
                    ' so the table's column order must match.
                    If my_dr.Read() Then
                        内容.Total = CLng(my_dr.GetValue(0))
                        内容.Name = CStr(my_dr.GetValue(1))
                        内容.Offset = CLng(my_dr.GetValue(2))
                        内容.Prefix = CStr(my_dr.GetValue(3))
                        内容.Suffix = CType(my_dr.GetValue(4), Byte())
                        内容.Description = CStr(my_dr.GetValue(5))
                    End If
                Finally
                    my_dr.Close()
                End Try
            Finally
                my_.Dispose()
            End Try

            Return 内容
        End Function

        ''' <summary>
        ''' Returns True only when the file exists and has more than zero bytes.
        ''' </summary>
        Private Function 检查文件(ByVal str_路径 As String) As Boolean
            Dim bool_有效 As Boolean
            Dim fi As FileInfo
            Try
                If File.Exists(str_路径) Then
                    fi = New FileInfo(str_路径)
                    If fi.Length <= 0 Then
                        bool_有效 = False
                    Else
                        bool_有效 = True
                    End If
                    fi = Nothing
                Else
                    bool_有效 = False
                End If
            Catch ex As ApplicationException
                bool_有效 = False
            End Try
            GC.Collect()
            Return bool_有效
        End Function

        Private Sub 创建目录(ByVal str_路径 As String)
            Dim str_分段() As String
            Dim str_目录 As String
            Dim i As Integer
            Try
                If Not File.Exists(str_路径) Then
                    ' Example: "C:\a\b\x.exe" creates "C:\", "C:\a\" and "C:\a\b\" in turn; the
                    ' last segment is taken as the file name and skipped.
                    str_分段 = str_路径.Split(New Char() {"\"c})
                    str_目录 = String.Empty
                    For i = 0 To str_分段.Length - 2
                        str_目录 = str_目录 & str_分段(i).Trim() & "\"
                        If Not Directory.Exists(str_目录) Then
                            Directory.CreateDirectory(str_目录)
                        End If
                    Next
                End If
            Catch ex As Exception
            End Try
        End Sub

        '*****************************
        '*更新文件
        '*****************************
        Private Sub 更新(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
            Timer2.Enabled = False
            ' CanConnect is called on the gateway before the package starts.
            zt_接口.CanConnect()
            Try
                ' Shell does not wait for the package (Wait is False), so the End below closes
                ' this program while the package runs.
                Shell(Application.StartupPath & "\" & "更新文件".ToString() & "包.exe", vbNormalFocus, False)
            Catch ex As Exception
                Dim msg_失败 As New WelcomeDialog("启动更新包失败", "提醒")
                Me.Focus()
                msg_失败.ShowDialog()
                ' On a launch failure the form stays open instead of reaching End.
                Exit Sub
            End Try

            End
        End Sub

        '*****************************
        '*定时器:更新文件
        '*****************************
        Private Sub UpdateFiel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
            ' Timer3 fires only once per click; it shows the package description, then hands
            ' control to Timer1, which fetches piece 1 after 100 ms.
            Timer3.Enabled = False
            Dim Frminfo1 As New Bootstrapper
            ' The description is stored as a record of its own, keyed "更新实现功能" instead of a piece
            ' number.
            Frminfo1 = LoadPackageRecord("更新文件", "更新实现功能")
            MyTextBox1.Text = Frminfo1.Description
            Timer1.Enabled = True
            Timer1.Interval = 100
        End Sub

        Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
            ' The flag is reset first, so an unavailable provider reads as "cannot connect".
            bool_网络 = False
            If zt_接口.IsProviderOpen() Then
                bool_网络 = True
                Try
                    If RowChecker.RowExists("更新文件", zt_接口.GetMySqlConnection()) Then
                        bool_无更新 = False
                    Else
                        bool_无更新 = True
                    End If
                Catch ex As Exception
                    ' An error while checking rows is shown to the user as a connection failure.
                    bool_网络 = False
                End Try
            End If
        End Sub

        Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
            If bool_网络 Then
                If bool_无更新 Then
                    Label1.Text = "已是最新版本"
                Else
                    ' Timer3, not this handler, begins the download.
                    Timer3.Enabled = True
                    Timer3.Interval = 100
                End If
            Else
                Label1.Text = "无法连接服务器"
            End If
        End Sub

        ''' <summary>
        ''' Runs at form load; it makes the same provider and row check as BackgroundWorker2.
        ''' </summary>
        Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
            If zt_接口.IsProviderOpen() Then
                bool_网络 = True
                Try
                    If RowChecker.RowExists("更新文件", zt_接口.GetMySqlConnection()) Then
                        bool_无更新 = False
                    Else
                        bool_无更新 = True
                    End If
                Catch ex As Exception
                    bool_网络 = False
                End Try
            End If
        End Sub

        Private Sub BackgroundWorker3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
            If bool_网络 Then
                If bool_无更新 Then
                    Label1.Text = "已是最新版本"
                Else
                    Label1.Text = "发现新版本"
                    Dim Frminfo1 As New Bootstrapper
                    Frminfo1 = LoadPackageRecord("更新文件", "更新实现功能")
                    MyTextBox1.Text = Frminfo1.Description
                    ' The user must click CommandLink1 to start the download; Load only reports
                    ' that a new version exists.
                    CommandLink1.Enabled = True
                    zt_接口.CanConnect()
                End If
            Else
                Label1.Text = "无法连接服务器"
            End If
        End Sub

    End Class
End Namespace
