' Hosts the application's main window. On load it adds a content page to a tab control once,
' starts a status-bar clock and a background worker, and copies connection settings into a
' database gateway. The clock value lives in App.AppStartup.dtu, which the load handler displays
' and the timer handler advances, so both share that state. On close, an INI setting decides
' whether a modal loading dialog appears before the process is ended. A helper reads a single date
' value from a MySQL connection and reports success through its return value.
Imports BS.NavigationBar
Imports MySql.Data.MySqlClient

Namespace App3
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class BSForm
        Inherits Form

        ''' <summary>
        ''' Set on the first load only. CurrentRecords keeps whatever the tab collection's Add
        ''' returns, so later loads can reselect that page instead of creating another.
        ''' </summary>
        Public LicenseService
        Public CurrentRecords
        ''' <summary>
        ''' Guards HandleFormLoad so the content page is created and added just once, even if Load
        ''' is raised again.
        ''' </summary>
        Public IsLoaded As Boolean
        Public HasPendingOrders As Boolean
        Public IsCartOpen As Boolean
        Public GridModelInstance As Object = New ge.MainForm()
        Public GridDirty As Boolean
        Public HasCustomerList As Boolean
        Public FooterDirty As Boolean
        Public AuditSent As Boolean
        Public ColorDirty As Boolean
        Public BorderDirty As Boolean
        Public PrinterService As Object = New App.Import.BarCodePrintForm()
        Public HasPrintTemplates As Boolean
        Public AlignDirty As Boolean
        Public HasReportHistory As Boolean
        Public HasSalesItems As Boolean
        Public HasSalesHistory As Boolean
        Public InventoryState As Object = New App.Forms2.MainForm()
        Public HasExpenseItems As Boolean
        Public ExpenseHistory
        Public HasShopInfo As Boolean
        Public ShopSettings
        Public ExportSent As Boolean
        Public BackupHistory
        Public HasMaintenance As Boolean
        Public UpdateState
        Public HasUpdate As Boolean
        Public SessionState As Object = New cn.ReportForm()
        Public CustomerSent As Boolean
        Public ContractSent As Boolean
        Public HasUserHistory As Boolean
        Public HasHelp As Boolean

        Private _isProcessing As Boolean = False
        Private _hasPendingChanges As Boolean = False
        Private _cachedTimeSource As Object = New aw.AccountCredentials()
        Private _dataReader As Object = New ap.MachineRecord()
        Private _isValid As Boolean = False
        Private _isConnected As Boolean = False
        ''' <summary>
        ''' Built with a MySql session kind. HandleFormLoad fills its MySql settings from
        ''' App.AppStartup.dub.
        ''' </summary>
        Private _checkoutCart As Object = New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.MySql)

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            Dim settingValue As String = ""
            Dim showLoading As Boolean
            Dim loading As LoadingDisplay.LoadingForm

            settingValue = LegacyIni.IniFileApi.GetIni(Application.StartupPath & Resources2.ResourceStrings.ahak(3710), Resources2.ResourceStrings.ahak(3736), Resources2.ResourceStrings.ahak(3752), "")
            ' Val("") and Val("abc") give 0, so a missing or non-numeric setting skips the dialog,
            ' while "1" shows it.
            showLoading = Val(settingValue) <> 0

            If showLoading = True Then
                loading = New LoadingDisplay.LoadingForm
                ' ShowDialog blocks until the loading form closes, so the End statement that
                ' terminates the process runs only afterwards.
                loading.ShowDialog()
            End If

            End
        End Sub

        Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Dim firstLoad As Boolean
            Dim workerIdle As Boolean

            firstLoad = Not IsLoaded
            If firstLoad Then
                LicenseService = New MainUi2.MainForm
                CurrentRecords = tabControl1.TabPages.Add(LicenseService)
                IsLoaded = True
            Else
                ' On later loads the stored tab result is cast and selected rather than adding a
                ' duplicate page.
                CType(CurrentRecords, k.PrintBinding).Select()
            End If
            refreshTimer.Enabled = True
            '设置状态栏的时间显示
            statusLabel1.Text = Resources2.ResourceStrings.ahak(3770) & App.AppStartup.dtu.ToString()
            ' Runs on every load, overwriting the gateway's MySql settings with the startup
            ' values.
            CType(_checkoutCart, App.Data2.DatabaseGateway).MySql.CopyFrom(App.AppStartup.dub)
            refreshTimer.Enabled = True
            statusWorker.WorkerReportsProgress = True
            statusWorker.WorkerSupportsCancellation = True

            ' RunWorkerAsync throws if the worker is already running, so it is only started when
            ' idle.
            workerIdle = Not statusWorker.IsBusy
            If workerIdle Then
                statusWorker.RunWorkerAsync()
            End If
        End Sub

        Private Sub PaintTabArrow(ByVal sender As Object, ByVal e As TabControls.CustomTabControl.TabDrawEventArgs) Handles tabControl1.TabDraw
            ' Offsets are relative to TabHeight. With a height of 20 the points become (18, 2) and
            ' (22, 0), a 4-pixel span rising by 2.
            e.Points(1) = New Point(e.TabHeight - 2, 2)
            e.Points(2) = New Point(e.TabHeight + 2, 0)
        End Sub

        Private Sub UpdateClock(ByVal sender As Object, ByVal e As EventArgs) Handles refreshTimer.Tick
            '显示状态栏的时间
            App.AppStartup.dtu = App.AppStartup.dtu.AddSeconds(1)
            statusLabel1.Text = Resources2.ResourceStrings.ahak(3770) & App.AppStartup.dtu.ToString()
        End Sub


        ''' <summary>
        ''' 返回该服务器时间
        ''' </summary>
        ''' <param name="serverTime">通过该参数获取该服务器时间</param>
        ''' <param name="connection">数据库连接</param>
        ''' <returns></returns>
        ''' <remarks>获取到时间，且执行成功就返回true,否则false</remarks>
        Private Function TryGetServerTime(ByRef serverTime As Date, ByVal connection As MySqlConnection) As Boolean
            ' Any exception, such as a closed connection or a first column that is not a date,
            ' returns False. serverTime is assigned only on the success path, so otherwise the
            ' caller's value is left as it was.
            Try
                Dim sc As String = Resources2.ResourceStrings.ahak(3784)  '查询语句

                Dim comm As MySqlCommand
                Dim rd As MySqlDataReader
                Dim gt As Boolean

                comm = New MySqlCommand(sc, connection)

                rd = comm.ExecuteReader()
                ' Only the first row and its first column are used. An empty result returns False.
                gt = rd.Read()
                If gt Then
                    serverTime = rd.GetDateTime(0)

                    rd.Close()

                    Return True
                Else
                    rd.Close()
                    Return False
                End If

            Catch ex As Exception
                Return False
            End Try

        End Function


    End Class
End Namespace
