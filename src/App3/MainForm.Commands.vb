' Opens each screen of the application as a page of tabControl1, and brings it back to the front
' when it is asked for again instead of building a second copy. Each handler or public method
' pairs a Boolean flag with an Object field. The flag is tested first. When it is False, a new
' form is built, passed to TabPages.Add, and the returned value is stored in the field. When it is
' True, that stored value is cast to k.PrintBinding and selected. Several flags are shared by a
' menu item and a toolbar button, an image button or a public method, so whichever runs first
' builds the page and the others only select it.
Namespace App3
Partial Friend Class BSForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields hold the value returned by TabPages.Add for each page. They stay Nothing until
    ''' the matching flag first turns True, and they are replaced each time the page is built again.
    ''' </summary>
    Public PaymentRequest As Object
    Public SalesHistory As Object
    Public ExpenseItems As Object
    Public ShopInfo As Object
    Public BackupItems As Object
    Public ImportRequest As Object
    Public SearchRequest As Object
    Public CustomerRequest As Object
    Public ContractRequest As Object
    Public ReceiptRequest As Object
    Public HelpItems As Object

    ''' <summary>
    ''' Pattern for every handler here: on the first call, build the form and keep the returned
    ''' value; on later calls, select that value instead of building another form. Where the page
    ''' does not clear its flag when it closes, its FormClosed clears it, so it opens again.
    ''' </summary>
    Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles confirmWholesaleMenuItem.Click

        If Not HasSalesItems Then
            Dim form As New App.Forms7.PurchaseOrderForm
            PaymentRequest = tabControl1.TabPages.Add(form)
            ' A worked sequence: on the first click the flag is False, so the page is built and
            ' the flag is set to True. On the second click the page is selected. After the form
            ' closes, this lambda sets the flag back to False, so a third click builds a new page
            ' and overwrites PaymentRequest.
            AddHandler form.FormClosed, Sub() HasSalesItems = False
            ' The flag is set only after TabPages.Add returns. If that call throws, the flag
            ' stays False and the next click builds a fresh form.
            HasSalesItems = True
        Else
            ' PaymentRequest is a public Object. It must still hold what TabPages.Add
            ' returned, because CType to k.PrintBinding throws InvalidCastException for any other
            ' type.
            CType(PaymentRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' This handler adds no FormClosed handler. Once HasSalesHistory is True, nothing here sets it
    ''' back, so every later click takes the Select branch with the value stored first.
    ''' </summary>
    Private Sub OnLoadClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles wholesaleOrderQueryMenuItem.Click

        If Not HasSalesHistory Then
            Dim form As New DataBrowser4.DataBrowserForm
            SalesHistory = tabControl1.TabPages.Add(form)
            HasSalesHistory = True
        Else
            CType(SalesHistory, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' HasExpenseItems and ExpenseItems are also used by ResetSession. A click here after
    ''' ResetSession has run only selects the page that ResetSession built.
    ''' </summary>
    Private Sub OnRefreshClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles inventoryQueryMenuItem.Click

        If Not HasExpenseItems Then
            Dim form As New App.Forms2.MainForm
            ExpenseItems = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() HasExpenseItems = False
            HasExpenseItems = True
        Else
            CType(ExpenseItems, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' HasShopInfo and ShopInfo are shared with ApplyDiscounts, and both build the same
    ''' DataEntryApp.DataEntryForm. Whichever of the two runs first owns the page.
    ''' </summary>
    Private Sub OnCloseClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles productLossMenuItem.Click

        If Not HasShopInfo Then
            Dim form As New DataEntryApp.DataEntryForm
            ShopInfo = tabControl1.TabPages.Add(form)
            HasShopInfo = True
        Else
            CType(ShopInfo, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' HasMaintenance is tested here and in ReloadCustomers, and both store into ImportRequest. The
    ''' flag is named after neither of them, so use it as the key to this report page.
    ''' </summary>
    Private Sub OnPrintClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles productGainMenuItem.Click

        If Not HasMaintenance Then
            Dim form As New Reporting.ReportForm
            ImportRequest = tabControl1.TabPages.Add(form)
            HasMaintenance = True
        Else
            CType(ImportRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' The page value goes into BackupItems, while ExportSent is its flag. Keep the two together
    ''' when this handler changes.
    ''' </summary>
    Private Sub OnExportClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles lossQueryMenuItem.Click

        If Not ExportSent Then
            Dim form As New DataBrowser.MainForm
            BackupItems = tabControl1.TabPages.Add(form)
            ExportSent = True
        Else
            CType(BackupItems, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' SearchRequest is selected only while HasUpdate is True. The FormClosed lambda clears
    ''' HasUpdate, so a closed page is never selected again.
    ''' </summary>
    Private Sub OnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gainQueryMenuItem.Click

        If Not HasUpdate Then
            Dim form As New DataBrowser2.DataBrowserForm
            SearchRequest = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() HasUpdate = False
            HasUpdate = True
        Else
            CType(SearchRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' CustomerSent and CustomerRequest are shared with OnEditClicked on toolbarButton3. The menu
    ''' item and the button open one report page between them.
    ''' </summary>
    Private Sub OnSortChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles salesStatisticsMenuItem.Click

        If Not CustomerSent Then
            Dim form As New cn.ReportForm
            CustomerRequest = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() CustomerSent = False
            CustomerSent = True
        Else
            CType(CustomerRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' HasUserHistory and ReceiptRequest are shared with OnCancelClicked on toolbarButton2. Closing
    ''' the form from either path clears the flag for both.
    ''' </summary>
    Private Sub OnSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles purchaseStatisticsMenuItem.Click

        If Not HasUserHistory Then
            Dim form As New cl.MainForm
            ReceiptRequest = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() HasUserHistory = False
            HasUserHistory = True
        Else
            CType(ReceiptRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' HelpItems holds the page for the ProgressReports form. HasHelp is cleared when that form
    ''' closes.
    ''' </summary>
    Private Sub OnValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles returnStatisticsMenuItem.Click

        If Not HasHelp Then
            Dim form As New ProgressReports.ProgressReportForm
            HelpItems = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() HasHelp = False
            HasHelp = True
        Else
            CType(HelpItems, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' ContractSent guards ContractRequest for the Reporting2 report. The lambda resets it on
    ''' close, like the other reporting pages.
    ''' </summary>
    Private Sub OnDeleteClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles wholesaleStatisticsMenuItem.Click

        If Not ContractSent Then
            Dim form As New Reporting2.ReportForm
            ContractRequest = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() ContractSent = False
            ContractSent = True
        Else
            CType(ContractRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' This is public, so it can be called from outside this class. It shares GridDirty with
    ''' OnRowChanged. It also keeps the form itself in GridModelInstance, besides the page value in
    ''' GridModelRef.
    ''' </summary>
    Public Sub InitializeRequests()

        If Not GridDirty Then
            GridModelInstance = New ge.MainForm
            GridModelRef = tabControl1.TabPages.Add(GridModelInstance)
            GridDirty = True
        Else
            CType(GridModelRef, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' Same body as OnPrintClicked. A call here after that click only selects the page that the
    ''' click built, and the reverse also holds.
    ''' </summary>
    Public Sub ReloadCustomers()

        If Not HasMaintenance Then
            Dim form As New Reporting.ReportForm
            ImportRequest = tabControl1.TabPages.Add(form)
            HasMaintenance = True
        Else
            CType(ImportRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' CartItems keeps the RecordBrowser form and CartTotals keeps the value from TabPages.Add.
    ''' Only CartTotals is cast and selected.
    ''' </summary>
    Public Sub PrepareOrder()

        If Not IsCartOpen Then
            CartItems = New RecordBrowser.MainForm
            CartTotals = tabControl1.TabPages.Add(CartItems)
            IsCartOpen = True
        Else
            CType(CartTotals, k.PrintBinding).Select()
        End If
    End Sub

    Public Sub ConfirmPayment()

        If Not AuditSent Then
            ' The form is kept in AuditRequest while the returned value goes to AuditResponse.
            ' Only AuditResponse is selected later.
            AuditRequest = New Reporting3.MainForm
            AuditResponse = tabControl1.TabPages.Add(AuditRequest)
            AuditSent = True
        Else
            CType(AuditResponse, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' Same body as OnCloseClicked on productLossMenuItem. It reads and writes the same HasShopInfo
    ''' and ShopInfo.
    ''' </summary>
    Public Sub ApplyDiscounts()

        If Not HasShopInfo Then
            Dim form As New DataEntryApp.DataEntryForm
            ShopInfo = tabControl1.TabPages.Add(form)
            HasShopInfo = True
        Else
            CType(ShopInfo, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' HasPrintTemplates and MarginModelRef are shared with OnFormatChanged on imageButton2. Both
    ''' build App.Import.BarCodePrintForm.
    ''' </summary>
    Public Sub RefreshStock()

        If Not HasPrintTemplates Then
            Dim form As New App.Import.BarCodePrintForm
            MarginModelRef = tabControl1.TabPages.Add(form)
            HasPrintTemplates = True
        Else
            CType(MarginModelRef, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' HasReportHistory guards InvoiceRequest for the DataEntry form. No FormClosed handler is
    ''' attached, so the flag stays True after the first build.
    ''' </summary>
    Public Sub LoadInventory()

        If Not HasReportHistory Then
            Dim form As New DataEntry.MainForm
            InvoiceRequest = tabControl1.TabPages.Add(form)
            HasReportHistory = True
        Else
            CType(InvoiceRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' Same body as OnRefreshClicked. The FormClosed lambda attached by either path clears
    ''' HasExpenseItems for both.
    ''' </summary>
    Public Sub ResetSession()

        If Not HasExpenseItems Then
            Dim form As New App.Forms2.MainForm
            ExpenseItems = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() HasExpenseItems = False
            HasExpenseItems = True
        Else
            CType(ExpenseItems, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' Toolbar path to the page opened by purchaseStatisticsMenuItem. It keeps the same flag and
    ''' field.
    ''' </summary>
    Private Sub OnCancelClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolbarButton2.Click

        If Not HasUserHistory Then
            Dim form As New cl.MainForm
            ReceiptRequest = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() HasUserHistory = False
            HasUserHistory = True
        Else
            CType(ReceiptRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' Toolbar path to the report opened by salesStatisticsMenuItem. Whichever runs first builds
    ''' the page.
    ''' </summary>
    Private Sub OnEditClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolbarButton3.Click

        If Not CustomerSent Then
            Dim form As New cn.ReportForm
            CustomerRequest = tabControl1.TabPages.Add(form)
            AddHandler form.FormClosed, Sub() CustomerSent = False
            CustomerSent = True
        Else
            CType(CustomerRequest, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' Image-button path to the page built by InitializeRequests. It assigns GridModelInstance only
    ''' when GridDirty is False.
    ''' </summary>
    Private Sub OnRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles imageButton1.Click

        If Not GridDirty Then
            GridModelInstance = New ge.MainForm
            GridModelRef = tabControl1.TabPages.Add(GridModelInstance)
            GridDirty = True
        Else
            CType(GridModelRef, k.PrintBinding).Select()
        End If
    End Sub

    ''' <summary>
    ''' Image-button path to the page built by RefreshStock. It selects MarginModelRef once
    ''' HasPrintTemplates is True.
    ''' </summary>
    Private Sub OnFormatChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles imageButton2.Click

        If Not HasPrintTemplates Then
            Dim form As New App.Import.BarCodePrintForm
            MarginModelRef = tabControl1.TabPages.Add(form)
            HasPrintTemplates = True
        Else
            CType(MarginModelRef, k.PrintBinding).Select()
        End If
    End Sub

End Class
End Namespace
