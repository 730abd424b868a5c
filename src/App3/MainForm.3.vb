Namespace App3
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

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
    ''' value; on later calls, hand that value back to InvokeBkb instead of building another form.
    ''' </summary>
    Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not HasSalesItems Then
            Dim form As New App.Forms7.PurchaseOrderForm
            PaymentRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            ' The flag is set only after InvokeBjzWithForm returns. If that call throws, the flag
            ' stays False and the next click builds a fresh form.
            HasSalesItems = True
        Else
            ' PaymentRequest is a public Object. It must still hold what InvokeBjzWithForm
            ' returned, because CType to k.PrintBinding throws InvalidCastException for any other
            ' type.
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(PaymentRequest, k.PrintBinding))
        End If
    End Sub

    Private Sub OnLoadClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not HasSalesHistory Then
            Dim form As New DataBrowser4.DataBrowserForm
            SalesHistory = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasSalesHistory = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(SalesHistory, k.PrintBinding))
        End If
    End Sub

    Private Sub OnRefreshClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not HasExpenseItems Then
            Dim form As New App.Forms2.MainForm
            ExpenseItems = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasExpenseItems = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ExpenseItems, k.PrintBinding))
        End If
    End Sub

    Private Sub OnCloseClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not HasShopInfo Then
            Dim form As New DataEntryApp.DataEntryForm
            ShopInfo = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasShopInfo = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ShopInfo, k.PrintBinding))
        End If
    End Sub

    ''' <summary>
    ''' HasMaintenance and ImportRequest are shared with ReloadCustomers. Either entry point reaches
    ''' the same ReportForm, so both must keep using this exact pair.
    ''' </summary>
    Private Sub OnPrintClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not HasMaintenance Then
            Dim form As New Reporting.ReportForm
            ImportRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasMaintenance = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ImportRequest, k.PrintBinding))
        End If
    End Sub

    Private Sub OnExportClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not ExportSent Then
            Dim form As New DataBrowser.MainForm
            BackupItems = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            ExportSent = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(BackupItems, k.PrintBinding))
        End If
    End Sub

    Private Sub OnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not HasUpdate Then
            Dim form As New DataBrowser2.DataBrowserForm
            SearchRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasUpdate = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(SearchRequest, k.PrintBinding))
        End If
    End Sub

    Private Sub OnSortChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not CustomerSent Then
            Dim form As New cn.ReportForm
            CustomerRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            CustomerSent = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(CustomerRequest, k.PrintBinding))
        End If
    End Sub

    Private Sub OnSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not HasUserHistory Then
            Dim form As New cl.MainForm
            ReceiptRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasUserHistory = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ReceiptRequest, k.PrintBinding))
        End If
    End Sub

    Private Sub OnValidated(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not HasHelp Then
            Dim form As New ProgressReports.ProgressReportForm
            HelpItems = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasHelp = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(HelpItems, k.PrintBinding))
        End If
    End Sub

    Private Sub OnDeleteClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not ContractSent Then
            Dim form As New Reporting2.ReportForm
            ContractRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            ContractSent = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ContractRequest, k.PrintBinding))
        End If
    End Sub

    Public Sub InitializeRequests()

        If Not GridDirty Then
            ' The form object is kept in a field here, unlike the handlers that use a local. The
            ' same pair is used by OnRowChanged.
            GridModelInstance = New Forms9.MainForm
            GridModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), GridModelInstance)
            GridDirty = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(GridModelRef, k.PrintBinding))
        End If
    End Sub

    ''' <summary>
    ''' Duplicates OnPrintClicked over the same fields. Switching either copy to a different flag
    ''' would let the two entry points open two ReportForm tabs.
    ''' </summary>
    Public Sub ReloadCustomers()

        If Not HasMaintenance Then
            Dim form As New Reporting.ReportForm
            ImportRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasMaintenance = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ImportRequest, k.PrintBinding))
        End If
    End Sub

    Public Sub PrepareOrder()

        If Not IsCartOpen Then
            CartItems = New RecordBrowser.MainForm
            CartTotals = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), CartItems)
            IsCartOpen = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(CartTotals, k.PrintBinding))
        End If
    End Sub

    Public Sub ConfirmPayment()

        If Not AuditSent Then
            ' The form is kept in AuditRequest while the returned value goes to AuditResponse.
            ' Only AuditResponse is passed to InvokeBkb.
            AuditRequest = New Reporting3.MainForm
            AuditResponse = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), AuditRequest)
            AuditSent = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(AuditResponse, k.PrintBinding))
        End If
    End Sub

    Public Sub ApplyDiscounts()

        ' Shares HasShopInfo and ShopInfo with OnCloseClicked, so both open or reuse one
        ' DataEntryForm.
        If Not HasShopInfo Then
            Dim form As New DataEntryApp.DataEntryForm
            ShopInfo = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasShopInfo = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ShopInfo, k.PrintBinding))
        End If
    End Sub

    Public Sub RefreshStock()

        If Not HasPrintTemplates Then
            Dim form As New App.Import.BarCodePrintForm
            MarginModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasPrintTemplates = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(MarginModelRef, k.PrintBinding))
        End If
    End Sub

    Public Sub LoadInventory()

        If Not HasReportHistory Then
            Dim form As New DataEntry.MainForm
            InvoiceRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasReportHistory = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(InvoiceRequest, k.PrintBinding))
        End If
    End Sub

    Public Sub ResetSession()

        ' Shares HasExpenseItems and ExpenseItems with OnRefreshClicked, so both open or reuse one
        ' form.
        If Not HasExpenseItems Then
            Dim form As New App.Forms2.MainForm
            ExpenseItems = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasExpenseItems = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ExpenseItems, k.PrintBinding))
        End If
    End Sub

    Private Sub OnCancelClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Shares HasUserHistory and ReceiptRequest with OnSelectionChanged. The flag name and the
        ' field name differ, but the two must stay paired.
        If Not HasUserHistory Then
            Dim form As New cl.MainForm
            ReceiptRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasUserHistory = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(ReceiptRequest, k.PrintBinding))
        End If
    End Sub

    Private Sub OnEditClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Shares CustomerSent and CustomerRequest with OnSortChanged, so both reach one
        ' cn.ReportForm.
        If Not CustomerSent Then
            Dim form As New cn.ReportForm
            CustomerRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            CustomerSent = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(CustomerRequest, k.PrintBinding))
        End If
    End Sub

    Private Sub OnRowChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Shares GridDirty and GridModelRef with InitializeRequests. Despite its name, GridDirty
        ' only records that this form was opened.
        If Not GridDirty Then
            GridModelInstance = New Forms9.MainForm
            GridModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), GridModelInstance)
            GridDirty = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(GridModelRef, k.PrintBinding))
        End If
    End Sub

    Private Sub OnFormatChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Shares HasPrintTemplates and MarginModelRef with RefreshStock, so both open or reuse one
        ' BarCodePrintForm.
        If Not HasPrintTemplates Then
            Dim form As New App.Import.BarCodePrintForm
            MarginModelRef = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), form)
            HasPrintTemplates = True
        Else
            InvokeBkb(GetHwId(GetTabControl1(Me)), CType(MarginModelRef, k.PrintBinding))
        End If
    End Sub

End Class
End Namespace
