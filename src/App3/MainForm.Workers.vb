' Two BackgroundWorkers and a timer keep a licence check running against the MySQL server, and
' menu handlers open dialogs or add forms as tab pages. statusWorker tests the gateway connection,
' reads the server time into App.AppStartup.dtu and loads the account record. Its completion
' handler either starts autoTimer or restarts statusWorker until the connection opens. Each tick
' starts worker, which refreshes the time and the registration and account rows. worker's
' completion handler ends the application on a machine code mismatch and shows the renewal form
' once the expiry date has passed. _isProcessing and _hasPendingChanges carry state between the
' two completion handlers.
Imports MySql.Data.MySqlClient

Namespace App3
    Partial Friend Class BSForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Page handlers below use these fields in sets: the form, the value returned by
        ''' TabPages.Add, and a flag saying the page was created. The stored value is later
        ''' cast to k.PrintBinding, so it must be the one TabPages.Add returned. Where the page
        ''' does not clear its flag when it closes, its FormClosed clears it, so it opens again.
        ''' </summary>
        Public PendingOrders As Object
        Public OrderHistory As Object
        Public CartItems As Object
        Public CartTotals As Object
        Public GridModelRef As Object
        Public HeaderModelInstance As Object
        Public CustomerList As Object
        Public FooterModelInstance As Object
        Public FooterModelRef As Object
        Public AuditRequest As Object
        Public AuditResponse As Object
        Public ColorModelInstance As Object
        Public ColorModelRef As Object
        Public BorderModelInstance As Object
        Public BorderModelRef As Object
        ''' <summary>
        ''' MarginModelRef, AlignModelRef and InvoiceRequest have no companion form field, because
        ''' their handlers keep the new form only in a local variable and store just the
        ''' TabPages.Add result.
        ''' </summary>
        Public MarginModelRef As Object
        Public AlignModelRef As Object
        Public InvoiceRequest As Object

        ''' <summary>
        ''' Runs off the UI thread. Every exception is swallowed, so a failure inside IsProviderOpen
        ''' leaves _isValid at whatever value it already had. A failure after that call leaves it
        ''' True, with _cachedTimeSource not updated.
        ''' </summary>
        Private Sub LoadDataWork(ByVal e As Object, ByVal o As System.ComponentModel.DoWorkEventArgs) Handles statusWorker.DoWork
            Try
                Me._isValid = CType(Me._checkoutCart, App.Data2.DatabaseGateway).IsProviderOpen()
                If Me._isValid Then
                    ' Reached only when the connection opened. Both calls use the gateway's MySQL
                    ' connection.
                    TryGetServerTime(App.AppStartup.dtu, CType(Me._checkoutCart, App.Data2.DatabaseGateway).GetMySqlConnection())
                    Me._cachedTimeSource = AccountStorage.AccountDataAccess.LoadAccountByKey(App.AppStartup.dtr, CType(Me._checkoutCart, App.Data2.DatabaseGateway).GetMySqlConnection())
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Runs on the UI thread after LoadDataWork. On failure it restarts statusWorker at once,
        ''' so the connection is retried with no delay until it opens. The IsBusy guards avoid the
        ''' exception RunWorkerAsync throws on a worker that is still running.
        ''' </summary>
        Private Sub OnLoadDataCompleted(ByVal e As Object, ByVal o As System.ComponentModel.RunWorkerCompletedEventArgs) Handles statusWorker.RunWorkerCompleted
            If Me._isValid Then
                statusLabel2.Text = Resources2.ResourceStrings.ahak(3832)
                autoTimer.Enabled = True
                ' From here on, each tick of autoTimer starts the SaveDataWork cycle.
                autoTimer.Interval = 10110
                Dim expiryDate As Date = Nothing
                ' The expiry value is converted to a DateTime, formatted with a resource format
                ' string, and parsed back with CDate. Only the parts that the format writes out
                ' survive into expiryDate.
                expiryDate = CDate(Format(Convert.ToDateTime(Me._cachedTimeSource.DaoQiRiQi), Resources2.ResourceStrings.ahak(3860)))
                ' The date counts as expired only when the server time is strictly later. For an
                ' equal date, Compare returns 0, so expired is False.
                Dim expired As Boolean = DateTime.Compare(App.AppStartup.dtu, expiryDate) > 0
                If expired Then
                    ' _isProcessing blocks OnSaveCompleted from opening a second renewal form,
                    ' because timer ticks and worker completions still run while this modal dialog
                    ' pumps messages. _hasPendingChanges records that expiry was already seen at
                    ' startup.
                    Me._isProcessing = True
                    Me._hasPendingChanges = True
                    Dim licenseForm As New App.Licensing.BrowserForm
                    licenseForm.ShowDialog()
                    Me._isProcessing = False
                    ' After the renewal form closes, worker is started at once instead of waiting
                    ' for a tick, so the expiry is checked again with fresh rows.
                    worker.WorkerReportsProgress = True
                    worker.WorkerSupportsCancellation = True
                    If Not worker.IsBusy Then
                        worker.RunWorkerAsync()
                    End If
                End If
            Else
                statusLabel2.Text = Resources2.ResourceStrings.ahak(3902)
                statusWorker.WorkerReportsProgress = True
                statusWorker.WorkerSupportsCancellation = True
                If Not statusWorker.IsBusy Then
                    statusWorker.RunWorkerAsync()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Timer ticks that arrive while worker is still running are dropped by the IsBusy check
        ''' rather than queued.
        ''' </summary>
        Private Sub OnFormInitialize(ByVal e As Object, ByVal o As System.EventArgs) Handles autoTimer.Tick
            Try
                worker.WorkerReportsProgress = True
                worker.WorkerSupportsCancellation = True
                If Not worker.IsBusy Then
                    worker.RunWorkerAsync()
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' This method has no Try. An exception ends the run and is carried to OnSaveCompleted in
        ''' its event args, and _isConnected keeps its earlier value.
        ''' </summary>
        Private Sub SaveDataWork(ByVal e As Object, ByVal o As System.ComponentModel.DoWorkEventArgs) Handles worker.DoWork
            ' The order of steps matters. The server time is fetched first and then written by
            ' UpdateRecordDate. The registration and account rows are read afterwards, so the
            ' completion handler compares against values loaded in this run.
            Me._isConnected = TryGetServerTime(App.AppStartup.dtu, CType(Me._checkoutCart, App.Data2.DatabaseGateway).GetMySqlConnection())
            If Me._isConnected Then
                DataAccess.ReportQueries.UpdateRecordDate(App.AppStartup.dtr, App.AppStartup.dtu, CType(Me._checkoutCart, App.Data2.DatabaseGateway).GetMySqlConnection())
                Me._dataReader = DataAccess.ReportQueries.MapRowToRegistration(App.AppStartup.dtr, CType(Me._checkoutCart, App.Data2.DatabaseGateway).GetMySqlConnection())
                Me._cachedTimeSource = AccountStorage.AccountDataAccess.LoadAccountByKey(App.AppStartup.dtr, CType(Me._checkoutCart, App.Data2.DatabaseGateway).GetMySqlConnection())
            End If
        End Sub

        ''' <summary>
        ''' A lost connection hands control back to the statusWorker retry loop. autoTimer is not
        ''' stopped, so ticks keep trying worker meanwhile.
        ''' </summary>
        Private Sub OnSaveCompleted(ByVal e As Object, ByVal o As System.ComponentModel.RunWorkerCompletedEventArgs) Handles worker.RunWorkerCompleted
            If Not Me._isConnected Then
                statusLabel2.Text = Resources2.ResourceStrings.ahak(3902)
                statusWorker.WorkerReportsProgress = True
                statusWorker.WorkerSupportsCancellation = True
                If Not statusWorker.IsBusy Then
                    statusWorker.RunWorkerAsync()
                End If
            Else
                ' The machine code stored in the registration row must equal App.AppStartup.dto.
                ' On a mismatch the timer is disabled, so no further checks start, and End
                ' terminates the application after the dialog closes.
                Dim codeMismatch As Boolean = Me._dataReader.DianNaoShiBieMa <> App.AppStartup.dto
                If codeMismatch Then
                    autoTimer.Enabled = False
                    Dim welcome As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(3936), Resources2.ResourceStrings.ahak(3964))
                    welcome.ShowDialog()
                    End
                End If
                ' The expiry check is skipped while a renewal form opened by either completion
                ' handler is still showing.
                If Not Me._isProcessing Then
                    Dim expiryDate As Date = Nothing
                    expiryDate = CDate(Format(Convert.ToDateTime(Me._cachedTimeSource.DaoQiRiQi), Resources2.ResourceStrings.ahak(3860)))
                    Dim expired As Boolean = DateTime.Compare(App.AppStartup.dtu, expiryDate) > 0
                    If expired Then
                        Me._isProcessing = True
                        ' If expiry was already handled at startup, finding it again here ends the
                        ' application instead of offering the renewal form a second time.
                        If Me._hasPendingChanges Then
                            Dim notice As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(3972), Resources2.ResourceStrings.ahak(3964))
                            notice.ShowDialog()
                            End
                        End If
                        Dim licenseForm As New App.Licensing.BrowserForm
                        licenseForm.ShowDialog()
                        ' Clearing the flag lets the next completed run check the expiry again.
                        Me._isProcessing = False
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' ShowOptionsPanel and the menu handlers after it, up to ShowToolbarPanelSecondary, each
        ''' build a new dialog on every click and show it modally. No dialog instance is kept
        ''' between clicks.
        ''' </summary>
        Private Sub ShowOptionsPanel(ByVal e As Object, ByVal o As System.EventArgs) Handles aboutMenuItem.Click
            Dim hr As New AppDialogs.InfoDialog
            hr.ShowDialog()
        End Sub

        Private Sub ShowTableDialog(ByVal e As Object, ByVal o As System.EventArgs) Handles renewalMenuItem.Click
            Dim hr As New App.Licensing.BrowserForm
            hr.ShowDialog()
        End Sub

        Private Sub ShowPreviewPanel(ByVal e As Object, ByVal o As System.EventArgs) Handles changePasswordMenuItem.Click
            Dim hr As New App.Validation.ValidatedForm
            hr.ShowDialog()
        End Sub

        Private Sub ShowProgressDialog(ByVal e As Object, ByVal o As System.EventArgs) Handles databaseMaintenanceMenuItem.Click
            Dim hr As DatabaseRepairTool.RepairForm

            ' The registry path is written before the dialog is built, on every call.
            App.AppStartup.WriteRegistryPath(Resources2.ResourceStrings.ahak(4000))

            hr = New DatabaseRepairTool.RepairForm
            hr.ShowDialog()
        End Sub

        Private Sub ShowHelpPanel(ByVal e As Object, ByVal o As System.EventArgs) Handles upgradeMenuItem.Click
            Dim hr As New Updater.UpdateForm
            hr.ShowDialog()
        End Sub

        Private Sub ShowExportPanel(ByVal e As Object, ByVal o As System.EventArgs) Handles toolbarButton1.Click
            Dim hr As New ci.ExportPanel
            hr.ShowDialog()
        End Sub

        Private Sub ShowToolbarPanelPrimary(ByVal e As Object, ByVal o As System.EventArgs) Handles customerSettingsMenuItem.Click
            ' Two menu items share this dialog type and differ only in the constructor argument, 0
            ' here and 1 in ShowToolbarPanelSecondary.
            Dim hr As New fq.ToolbarPanel(0)
            hr.ShowDialog()
        End Sub

        Private Sub ShowToolbarPanelSecondary(ByVal e As Object, ByVal o As System.EventArgs) Handles supplierSettingsMenuItem.Click
            Dim hr As New fq.ToolbarPanel(1)
            hr.ShowDialog()
        End Sub

        ''' <summary>
        ''' First call creates the page form and adds it through TabPages.Add. Later calls pass
        ''' the stored binding's Select instead of building a new form.
        ''' </summary>
        Private Sub OnPageSettingsClicked(ByVal e As Object, ByVal o As System.EventArgs) Handles productInfoSettingsMenuItem.Click
            If Not Me.IsCartOpen Then
                Me.CartItems = New RecordBrowser.MainForm
                Me.CartTotals = tabControl1.TabPages.Add(Me.CartItems)
                Me.IsCartOpen = True
            Else
                CType(Me.CartTotals, k.PrintBinding).Select()
            End If
        End Sub

        ''' <summary>
        ''' This handler tests the form itself rather than a flag. A page whose form has been
        ''' disposed is rebuilt, and HasPendingOrders is set but not read here. PendingOrders is
        ''' typed Object, so IsDisposed is resolved at run time.
        ''' </summary>
        Private Sub OnTemplateChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles printTemplateMenuItem.Click
            If Me.PendingOrders Is Nothing Then
                Me.PendingOrders = New MainUi.MainForm
                Me.OrderHistory = tabControl1.TabPages.Add(Me.PendingOrders)
                Me.HasPendingOrders = True
            ElseIf Me.PendingOrders.IsDisposed Then
                Me.PendingOrders = New MainUi.MainForm
                Me.OrderHistory = tabControl1.TabPages.Add(Me.PendingOrders)
                Me.HasPendingOrders = True
            Else
                CType(Me.OrderHistory, k.PrintBinding).Select()
            End If
        End Sub

        Private Sub ShowZoomPanel(ByVal e As Object, ByVal o As System.EventArgs) Handles storeInfoSettingsMenuItem.Click
            Dim vgm As New PrinterSetup.PrinterSetupForm
            vgm.ShowDialog()
        End Sub

        ''' <summary>
        ''' GridDirty is the only guard here. Once it is set, clicks select GridModelRef whether or
        ''' not the page's form is still open.
        ''' </summary>
        Private Sub OnGridModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles newPurchaseOrderMenuItem.Click
            If Not Me.GridDirty Then
                Me.GridModelInstance = New ge.MainForm
                Me.GridModelRef = tabControl1.TabPages.Add(Me.GridModelInstance)
                Me.GridDirty = True
            Else
                CType(Me.GridModelRef, k.PrintBinding).Select()
            End If
        End Sub

        ''' <summary>
        ''' This handler and the three that follow register a FormClosed handler on the new form, so
        ''' closing the page makes the next click build a fresh form.
        ''' </summary>
        Private Sub OnHeaderModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles confirmPurchaseMenuItem.Click
            If Not Me.HasCustomerList Then
                Me.HeaderModelInstance = New App.Export.PurchaseOrderForm
                Me.CustomerList = tabControl1.TabPages.Add(Me.HeaderModelInstance)
                AddHandler CType(Me.HeaderModelInstance, Form).FormClosed, Sub() Me.HasCustomerList = False
                Me.HasCustomerList = True
            Else
                CType(Me.CustomerList, k.PrintBinding).Select()
            End If
        End Sub

        ''' <summary>
        ''' Nothing in this handler clears AuditSent, so after the first click every later click
        ''' goes to the Select branch.
        ''' </summary>
        Private Sub OnFontModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles newReturnOrderMenuItem.Click
            If Not Me.AuditSent Then
                Me.AuditRequest = New Reporting3.MainForm
                Me.AuditResponse = tabControl1.TabPages.Add(Me.AuditRequest)
                Me.AuditSent = True
            Else
                CType(Me.AuditResponse, k.PrintBinding).Select()
            End If
        End Sub

        Private Sub OnColorModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles confirmReturnMenuItem.Click
            If Not Me.ColorDirty Then
                Me.ColorModelInstance = New App2.DataImportForm
                Me.ColorModelRef = tabControl1.TabPages.Add(Me.ColorModelInstance)
                AddHandler CType(Me.ColorModelInstance, Form).FormClosed, Sub() Me.ColorDirty = False
                Me.ColorDirty = True
            Else
                CType(Me.ColorModelRef, k.PrintBinding).Select()
            End If
        End Sub

        Private Sub OnFooterModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles purchaseOrderQueryMenuItem.Click
            If Not Me.FooterDirty Then
                Me.FooterModelInstance = New DataBrowser3.DataBrowserForm
                Me.FooterModelRef = tabControl1.TabPages.Add(Me.FooterModelInstance)
                AddHandler CType(Me.FooterModelInstance, Form).FormClosed, Sub() Me.FooterDirty = False
                Me.FooterDirty = True
            Else
                CType(Me.FooterModelRef, k.PrintBinding).Select()
            End If
        End Sub

        Private Sub OnBorderModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles returnOrderQueryMenuItem.Click
            If Not Me.BorderDirty Then
                Me.BorderModelInstance = New App.Forms6.ImportForm
                Me.BorderModelRef = tabControl1.TabPages.Add(Me.BorderModelInstance)
                AddHandler CType(Me.BorderModelInstance, Form).FormClosed, Sub() Me.BorderDirty = False
                Me.BorderDirty = True
            Else
                CType(Me.BorderModelRef, k.PrintBinding).Select()
            End If
        End Sub

        ''' <summary>
        ''' The form lives only in a local variable. Afterwards the class reaches the page solely
        ''' through MarginModelRef, cast to k.PrintBinding.
        ''' </summary>
        Private Sub OnMarginModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles retailMenuItem.Click
            Dim barCodeForm As App.Import.BarCodePrintForm
            If Not Me.HasPrintTemplates Then
                barCodeForm = New App.Import.BarCodePrintForm
                Me.MarginModelRef = tabControl1.TabPages.Add(barCodeForm)
                Me.HasPrintTemplates = True
            Else
                CType(Me.MarginModelRef, k.PrintBinding).Select()
            End If
        End Sub

        ''' <summary>
        ''' This handler follows the same pattern as OnMarginModelChanged, but with the
        ''' BarCodePrintForm type from the BarCodePrint namespace rather than App.Import.
        ''' </summary>
        Private Sub OnAlignModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles retailRecordsMenuItem.Click
            Dim barCodeForm As BarCodePrint.BarCodePrintForm
            If Not Me.AlignDirty Then
                barCodeForm = New BarCodePrint.BarCodePrintForm
                Me.AlignModelRef = tabControl1.TabPages.Add(barCodeForm)
                Me.AlignDirty = True
            Else
                CType(Me.AlignModelRef, k.PrintBinding).Select()
            End If
        End Sub

        ''' <summary>
        ''' InvoiceRequest holds the TabPages.Add result, not the DataEntry form. HasReportHistory
        ''' decides between building the form and selecting the page.
        ''' </summary>
        Private Sub OnSpacingModelChanged(ByVal e As Object, ByVal o As System.EventArgs) Handles newWholesaleOrderMenuItem.Click
            Dim entryForm As DataEntry.MainForm
            If Not Me.HasReportHistory Then
                entryForm = New DataEntry.MainForm
                Me.InvoiceRequest = tabControl1.TabPages.Add(entryForm)
                Me.HasReportHistory = True
            Else
                CType(Me.InvoiceRequest, k.PrintBinding).Select()
            End If
        End Sub

    End Class
End Namespace
