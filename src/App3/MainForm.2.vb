Imports MySql.Data.MySqlClient

Namespace App3
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Page handlers below use these fields in sets: the form, the value returned by
        ''' InvokeBjzWithForm, and a flag saying the page was created. The stored value is later
        ''' cast to k.PrintBinding, so it must be the one InvokeBjzWithForm returned.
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
        Public MarginModelRef As Object
        Public AlignModelRef As Object
        Public InvoiceRequest As Object

        ''' <summary>
        ''' Runs off the UI thread and only fills _isValid and _cachedTimeSource, which
        ''' OnLoadDataCompleted reads. Any exception is discarded, so the completed handler then
        ''' works from whatever those fields already held. For _isValid on first run that is False.
        ''' </summary>
        Private Sub LoadDataWork(ByVal e As Object, ByVal o As System.ComponentModel.DoWorkEventArgs)
            Try
                Me._isValid = CheckSnb(Me._checkoutCart)
                If Me._isValid Then
                    ' Reached only when CheckSnb succeeded. Both calls use the connection returned
                    ' by GetSnf.
                    TryGetServerTime(App.AppStartup.dtu, CType(GetSnf(Me._checkoutCart), MySqlConnection))
                    Me._cachedTimeSource = InvokeFjz(App.AppStartup.dtr, GetSnf(Me._checkoutCart))
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnLoadDataCompleted(ByVal e As Object, ByVal o As System.ComponentModel.RunWorkerCompletedEventArgs)
            If Me._isValid Then
                SetItemText(GetStatusLabel2(Me), Resources2.ResourceStrings.ahak(3832))
                SetTimerEnabled(GetAutoTimer(Me), True)
                ' 10110 ms gives a tick about every 10.1 seconds.
                SetTimerInterval(GetAutoTimer(Me), 10110)
                Dim expiryDate As Date = Nothing
                ' Parsing, formatting with the resource pattern and converting back keeps only
                ' what that pattern includes, so the comparison below works at the pattern's
                ' precision.
                expiryDate = ToDateValue(FormatValue(ParseDateTime(GetExpiryDate(Me._cachedTimeSource)), Resources2.ResourceStrings.ahak(3860)))
                ' True only when dtu is strictly later than the expiry value. An equal value
                ' counts as not expired.
                Dim expired As Boolean = CompareDates(App.AppStartup.dtu, expiryDate) > 0
                If expired Then
                    ' _isProcessing stays True while the licence form is open, so OnSaveCompleted
                    ' skips its own expiry check meanwhile. _hasPendingChanges records that expiry
                    ' was already seen once, and nothing here clears it.
                    Me._isProcessing = True
                    Me._hasPendingChanges = True
                    Dim licenseForm As New App.Licensing.BrowserForm
                    ShowFormDialog(licenseForm)
                    Me._isProcessing = False
                    ' The backup worker starts only after the licence form closes, and only when
                    ' it is not already running. OnFormInitialize starts the same worker with the
                    ' same guard.
                    SetWorkerReportsProgress(GetBackupWorker(Me), True)
                    SetWorkerSupportsCancellation(GetBackupWorker(Me), True)
                    If Not IsWorkerBusy(GetBackupWorker(Me)) Then
                        StartWorker(GetBackupWorker(Me))
                    End If
                End If
            Else
                ' The check failed, so the status label shows the failure text and the status
                ' worker starts instead. No expiry check is made on this path.
                SetItemText(GetStatusLabel2(Me), Resources2.ResourceStrings.ahak(3902))
                SetWorkerReportsProgress(GetStatusWorker(Me), True)
                SetWorkerSupportsCancellation(GetStatusWorker(Me), True)
                If Not IsWorkerBusy(GetStatusWorker(Me)) Then
                    StartWorker(GetStatusWorker(Me))
                End If
            End If
        End Sub

        Private Sub OnFormInitialize(ByVal e As Object, ByVal o As System.EventArgs)
            Try
                SetWorkerReportsProgress(GetBackupWorker(Me), True)
                SetWorkerSupportsCancellation(GetBackupWorker(Me), True)
                If Not IsWorkerBusy(GetBackupWorker(Me)) Then
                    StartWorker(GetBackupWorker(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The three calls run, in this order, only when TryGetServerTime succeeded. Otherwise
        ''' _dataReader and _cachedTimeSource keep earlier values, and OnSaveCompleted does not read
        ''' them in that case.
        ''' </summary>
        Private Sub SaveDataWork(ByVal e As Object, ByVal o As System.ComponentModel.DoWorkEventArgs)
            Me._isConnected = TryGetServerTime(App.AppStartup.dtu, CType(GetSnf(Me._checkoutCart), MySqlConnection))
            If Me._isConnected Then
                CheckEzx(App.AppStartup.dtr, App.AppStartup.dtu, GetSnf(Me._checkoutCart))
                Me._dataReader = InvokeEzu(App.AppStartup.dtr, GetSnf(Me._checkoutCart))
                Me._cachedTimeSource = InvokeFjz(App.AppStartup.dtr, GetSnf(Me._checkoutCart))
            End If
        End Sub

        Private Sub OnSaveCompleted(ByVal e As Object, ByVal o As System.ComponentModel.RunWorkerCompletedEventArgs)
            If Not Me._isConnected Then
                SetItemText(GetStatusLabel2(Me), Resources2.ResourceStrings.ahak(3902))
                SetWorkerReportsProgress(GetStatusWorker(Me), True)
                SetWorkerSupportsCancellation(GetStatusWorker(Me), True)
                If Not IsWorkerBusy(GetStatusWorker(Me)) Then
                    StartWorker(GetStatusWorker(Me))
                End If
            Else
                ' Any difference from dto stops the timer, shows the dialog and ends the
                ' application. The timer is stopped first so it cannot tick again while the dialog
                ' is open.
                Dim codeMismatch As Boolean = CompareStrings(GetMachineCode(Me._dataReader), App.AppStartup.dto, False) <> 0
                If codeMismatch Then
                    SetTimerEnabled(GetAutoTimer(Me), False)
                    Dim welcome As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(3936), Resources2.ResourceStrings.ahak(3964))
                    ShowFormDialog(welcome)
                    EndApplication()
                End If
                ' Skipped while a licence form opened by either completed handler is still
                ' showing, so these handlers do not stack two licence forms.
                If Not Me._isProcessing Then
                    Dim expiryDate As Date = Nothing
                    expiryDate = ToDateValue(FormatValue(ParseDateTime(GetExpiryDate(Me._cachedTimeSource)), Resources2.ResourceStrings.ahak(3860)))
                    Dim expired As Boolean = CompareDates(App.AppStartup.dtu, expiryDate) > 0
                    If expired Then
                        Me._isProcessing = True
                        ' Expiry found again after OnLoadDataCompleted already saw it once ends
                        ' the application instead of offering the licence form a second time.
                        If Me._hasPendingChanges Then
                            Dim notice As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(3972), Resources2.ResourceStrings.ahak(3964))
                            ShowFormDialog(notice)
                            EndApplication()
                        End If
                        Dim licenseForm As New App.Licensing.BrowserForm
                        ShowFormDialog(licenseForm)
                        Me._isProcessing = False
                    End If
                End If
            End If
        End Sub

        Private Sub ShowOptionsPanel(ByVal e As Object, ByVal o As System.EventArgs)
            Dim hr As New AppDialogs.InfoDialog
            ShowFormDialog(hr)
        End Sub

        Private Sub ShowTableDialog(ByVal e As Object, ByVal o As System.EventArgs)
            Dim hr As New App.Licensing.BrowserForm
            ShowFormDialog(hr)
        End Sub

        Private Sub ShowPreviewPanel(ByVal e As Object, ByVal o As System.EventArgs)
            Dim hr As New App.Validation.ValidatedForm
            ShowFormDialog(hr)
        End Sub

        Private Sub ShowProgressDialog(ByVal e As Object, ByVal o As System.EventArgs)
            Dim hr As ft.ProgressDialog

            ' ReleaseDvn runs before the dialog is built, on every call.
            ReleaseDvn(Resources2.ResourceStrings.ahak(4000))

            hr = New ft.ProgressDialog
            ShowFormDialog(hr)
        End Sub

        Private Sub ShowHelpPanel(ByVal e As Object, ByVal o As System.EventArgs)
            Dim hr As New Updater.UpdateForm
            ShowFormDialog(hr)
        End Sub

        Private Sub ShowExportPanel(ByVal e As Object, ByVal o As System.EventArgs)
            Dim hr As New ci.ExportPanel
            ShowFormDialog(hr)
        End Sub

        Private Sub ShowToolbarPanelPrimary(ByVal e As Object, ByVal o As System.EventArgs)
            Dim hr As New fq.ToolbarPanel(0)
            ShowFormDialog(hr)
        End Sub

        Private Sub ShowToolbarPanelSecondary(ByVal e As Object, ByVal o As System.EventArgs)
            Dim hr As New fq.ToolbarPanel(1)
            ShowFormDialog(hr)
        End Sub

        ''' <summary>
        ''' First call creates the page form and adds it through InvokeBjzWithForm. Later calls pass
        ''' the stored binding to InvokeBkb instead of building a new form.
        ''' </summary>
        Private Sub OnPageSettingsClicked(ByVal e As Object, ByVal o As System.EventArgs)
            If Not Me.IsCartOpen Then
                Me.CartItems = New RecordBrowser.MainForm
                Me.CartTotals = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.CartItems)
                Me.IsCartOpen = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.CartTotals, k.PrintBinding))
            End If
        End Sub

        ''' <summary>
        ''' Unlike the other pages, this one is rebuilt when its form is Nothing or disposed.
        ''' Clicking again after the form was disposed creates a fresh form and binding rather than
        ''' reusing the old binding.
        ''' </summary>
        Private Sub OnTemplateChanged(ByVal e As Object, ByVal o As System.EventArgs)
            If Me.PendingOrders Is Nothing Then
                Me.PendingOrders = New WC_PrintTemplate.打印模板
                Me.OrderHistory = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.PendingOrders)
                Me.HasPendingOrders = True
            ElseIf IsControlDisposed(Me.PendingOrders) Then
                Me.PendingOrders = New WC_PrintTemplate.打印模板
                Me.OrderHistory = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.PendingOrders)
                Me.HasPendingOrders = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.OrderHistory, k.PrintBinding))
            End If
        End Sub

        Private Sub ShowZoomPanel(ByVal e As Object, ByVal o As System.EventArgs)
            Dim vgm As New PrinterSetup.PrinterSetupForm
            ShowFormDialog(vgm)
        End Sub

        Private Sub OnGridModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            If Not Me.GridDirty Then
                Me.GridModelInstance = New Forms9.MainForm
                Me.GridModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.GridModelInstance)
                Me.GridDirty = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.GridModelRef, k.PrintBinding))
            End If
        End Sub

        Private Sub OnHeaderModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            If Not Me.HasCustomerList Then
                Me.HeaderModelInstance = New App.Export.PurchaseOrderForm
                Me.CustomerList = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.HeaderModelInstance)
                Me.HasCustomerList = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.CustomerList, k.PrintBinding))
            End If
        End Sub

        Private Sub OnFontModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            If Not Me.AuditSent Then
                Me.AuditRequest = New Reporting3.MainForm
                Me.AuditResponse = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.AuditRequest)
                Me.AuditSent = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.AuditResponse, k.PrintBinding))
            End If
        End Sub

        Private Sub OnColorModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            If Not Me.ColorDirty Then
                Me.ColorModelInstance = New App2.DataImportForm
                Me.ColorModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.ColorModelInstance)
                Me.ColorDirty = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.ColorModelRef, k.PrintBinding))
            End If
        End Sub

        Private Sub OnFooterModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            If Not Me.FooterDirty Then
                Me.FooterModelInstance = New DataBrowser3.DataBrowserForm
                Me.FooterModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.FooterModelInstance)
                Me.FooterDirty = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.FooterModelRef, k.PrintBinding))
            End If
        End Sub

        Private Sub OnBorderModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            If Not Me.BorderDirty Then
                Me.BorderModelInstance = New App.Forms6.ImportForm
                Me.BorderModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), Me.BorderModelInstance)
                Me.BorderDirty = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.BorderModelRef, k.PrintBinding))
            End If
        End Sub

        Private Sub OnMarginModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            ' Only the binding is kept in a field. The form itself lives in this local variable.
            Dim barCodeForm As DocumentEditor.BarCodePrintForm
            If Not Me.HasPrintTemplates Then
                barCodeForm = New DocumentEditor.BarCodePrintForm
                Me.MarginModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), barCodeForm)
                Me.HasPrintTemplates = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.MarginModelRef, k.PrintBinding))
            End If
        End Sub

        Private Sub OnAlignModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            Dim barCodeForm As BarCodePrint.BarCodePrintForm
            If Not Me.AlignDirty Then
                barCodeForm = New BarCodePrint.BarCodePrintForm
                Me.AlignModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), barCodeForm)
                Me.AlignDirty = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.AlignModelRef, k.PrintBinding))
            End If
        End Sub

        Private Sub OnSpacingModelChanged(ByVal e As Object, ByVal o As System.EventArgs)
            Dim entryForm As DataEntry.MainForm
            If Not Me.HasReportHistory Then
                entryForm = New DataEntry.MainForm
                Me.InvoiceRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), entryForm)
                Me.HasReportHistory = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.InvoiceRequest, k.PrintBinding))
            End If
        End Sub

    End Class
End Namespace
