Namespace App.Licensing
    Partial Class BrowserForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Holds the account record from the most recent successful load. The background load and
        ''' all three renewal handlers overwrite it, and the completion handler reads it.
        ''' </summary>
        Private _appState As Object

        Private Sub OnSubmitClick(ByVal sender As Object, ByVal e As System.EventArgs)
            WriteHtml(GetWebBrowserDocument(GetWebBrowser1(Me)), GetCurrentSession())
            SetWorkerReportsProgress(GetBrowserState(Me), True)
            SetWorkerSupportsCancellation(GetBrowserState(Me), True)
            Dim idle As Boolean = Not IsWorkerBusy(GetBrowserState(Me))
            If Not idle Then
                Return
            End If
            StartWorkerAsync(GetBrowserState(Me))
        End Sub

        ''' <summary>
        ''' Runs on the worker thread, so it touches no controls. It only loads the account for
        ''' BackgroundWorkerCompleted to display. If the gateway is not ready, _appState keeps
        ''' whatever it held before.
        ''' </summary>
        Private Sub BackgroundWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            ApplyDispatchPayload(gateway.MySql, App.AppStartup.QueryAccountSql)
            Dim ready As Boolean = IsStateReady(gateway)
            If ready Then
                _appState = ResolveValue(App.AppStartup.CurrentAccount, GetStateValue(gateway))
            End If
            IsStateActive(gateway)
        End Sub

        Private Sub BackgroundWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            ' An empty account name means no account was found. In that case a dialog is shown and
            ' the expiry labels are left untouched.
            Dim hasAccount As Boolean = CompareStrings(GetAccountName(_appState), "", False) <> 0
            If Not hasAccount Then
                Dim dialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(22952), hh.ResourceStrings.GetString(3964))
                ShowFormDialog(dialog)
            Else
                SetLabelText(GetLabel2(Me), FormatValue(ParseDateTime(GetExpiryDate(_appState)), hh.ResourceStrings.GetString(22926)))
                ' The expiry is formatted and parsed back before comparing. The comparison
                ' therefore sees only what that format keeps.
                Dim expiryDate As Date = ParseDate(FormatValue(ParseDateTime(GetExpiryDate(_appState)), hh.ResourceStrings.GetString(3860)))
                ' The account counts as expired once the server date is later than the expiry. The
                ' server date is used here, not the local clock.
                Dim expired As Boolean = CompareDates(App.AppStartup.ServerDate, expiryDate) > 0
                If expired Then
                    SetControlVisible(GetLabel7(Me), True)
                Else
                    SetControlVisible(GetLabel7(Me), False)
                End If
            End If
            ' The loading circle is hidden on both branches, so it never stays spinning after a
            ' load.
            SetControlVisible(GetLoadingCircle1(Me), False)
            SetLoadingCircleEnabled(GetLoadingCircle1(Me), False)
        End Sub

        Private Sub HelpLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            SetWorkerReportsProgress(GetBrowserState(Me), True)
            SetWorkerSupportsCancellation(GetBrowserState(Me), True)
            ' Returns before showing the loading circle when a load is already running, because
            ' starting a busy worker would throw.
            Dim idle As Boolean = Not IsWorkerBusy(GetBrowserState(Me))
            If Not idle Then
                Return
            End If
            SetControlVisible(GetLoadingCircle1(Me), True)
            SetLoadingCircleEnabled(GetLoadingCircle1(Me), True)
            StartWorkerAsync(GetBrowserState(Me))
        End Sub

        ''' <summary>
        ''' Renews for one month. The other two renewal handlers differ only in the day count and in
        ''' two of the values written into the payment page.
        ''' </summary>
        Private Sub ValidateLicense(ByVal sender As Object, ByVal e As System.EventArgs)
            SetControlVisible(GetMyPanel1(Me), True)
            SetLoadingCircleEnabled(GetLoadingCircle2(Me), True)
            ' This handler queries on the UI thread. Forcing a repaint lets the busy panel appear
            ' before the call blocks.
            RefreshControl(Me)
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            ApplyDispatchPayload(gateway.MySql, App.AppStartup.QueryAccountSql)
            Dim ready As Boolean = IsStateReady(gateway)
            If ready Then
                _appState = ResolveValue(App.AppStartup.CurrentAccount, GetStateValue(gateway))
                Dim expiryDate As Date = ParseDate(FormatValue(ParseDateTime(GetExpiryDate(_appState)), hh.ResourceStrings.GetString(3860)))
                ' Refuses the renewal if the new expiry would pass five years from the server
                ' date. For example, an expiry 5 years minus 20 days away plus 31 days lands 11
                ' days beyond the limit.
                Dim tooFar As Boolean = CompareDates(expiryDate.AddDays(31), App.AppStartup.ServerDate.AddYears(5)) > 0
                If tooFar Then
                    Dim limitDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(22970), hh.ResourceStrings.GetString(3964))
                    ShowFormDialog(limitDialog)
                    ' Each early Return skips the shared tail at the end of the method. It must
                    ' repeat the gateway call and hide the busy panel itself.
                    IsStateActive(gateway)
                    SetControlVisible(GetMyPanel1(Me), False)
                    SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
                    RefreshControl(Me)
                    Return
                End If
                ' The order is recorded before the payment page is filled in. A failed save
                ' therefore never submits a payment.
                Dim code As String = GenerateActivationCode()
                Dim failed As Boolean = CompareStrings(code, "", False) = 0
                If failed Then
                    Dim errorDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(23004), hh.ResourceStrings.GetString(3964))
                    ShowFormDialog(errorDialog)
                    IsStateActive(gateway)
                    SetControlVisible(GetMyPanel1(Me), False)
                    SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
                    RefreshControl(Me)
                    Return
                End If
                ' The generated order number goes into the page. The payment page must already be
                ' loaded in WebBrowser1 for these lookups to find their elements.
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23034)), code)
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23068)), hh.ResourceStrings.GetString(23092))
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23110)), hh.ResourceStrings.GetString(23138))
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23152)), hh.ResourceStrings.GetString(23170))
                Dim paymentForm As HtmlElement = DirectCast(GetHtmlElementByKey(GetHtmlForms(GetWebBrowserDocument(GetWebBrowser1(Me))), hh.ResourceStrings.GetString(23192)), HtmlElement)
                ' Submits the payment form found under the key from resource 23192.
                InvokeHtmlMember(paymentForm, hh.ResourceStrings.GetString(23216))
            End If
            IsStateActive(gateway)
            SetControlVisible(GetMyPanel1(Me), False)
            SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
            RefreshControl(Me)
        End Sub

        ''' <summary>
        ''' Builds an order number from a prefix, the server date and a random suffix, then saves it
        ''' as a new order. Returns an empty string when the gateway is not ready or the save fails.
        ''' Callers test for the empty string to detect failure.
        ''' </summary>
        Private Function GenerateActivationCode() As String
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            ApplyDispatchPayload(gateway.MySql, App.AppStartup.InsertOrderSql)
            Dim ready As Boolean = IsStateReady(gateway)
            If Not ready Then
                Return ""
            End If
            Dim generator As New Random()
            Dim prefix As String = hh.ResourceStrings.GetString(23232)
            ' The date part comes from ServerDate, the same clock the expiry checks use.
            Dim datePart As Object = FormatValue(App.AppStartup.ServerDate, hh.ResourceStrings.GetString(23242))
            Dim suffix As Integer = NextRandom(generator, 100, 999)
            Dim code As String = DirectCast(ConcatThreeStrings(prefix, datePart, suffix.ToString()), String)
            Dim order As New ba.OrderInfo()
            SetOrderNumber(order, code)
            SetItemName(order, App.AppStartup.ProductName)
            SetAccountName(order, App.AppStartup.CurrentAccount)
            SetOrderStatus(order, hh.ResourceStrings.GetString(23274))
            Dim saved As Boolean = IsMatchingValue(order, GetStateValue(gateway))
            If Not saved Then
                Return ""
            End If
            Return code
        End Function

        ''' <summary>
        ''' Renews for two months. It has the same flow as ValidateLicense but uses a 62-day check
        ''' and different values for two page fields.
        ''' </summary>
        Private Sub CheckTrialExpiry(ByVal sender As Object, ByVal e As System.EventArgs)
            SetControlVisible(GetMyPanel1(Me), True)
            SetLoadingCircleEnabled(GetLoadingCircle2(Me), True)
            RefreshControl(Me)
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            ApplyDispatchPayload(gateway.MySql, App.AppStartup.QueryAccountSql)
            Dim ready As Boolean = IsStateReady(gateway)
            If ready Then
                _appState = ResolveValue(App.AppStartup.CurrentAccount, GetStateValue(gateway))
                Dim expiryDate As Date = ParseDate(FormatValue(ParseDateTime(GetExpiryDate(_appState)), hh.ResourceStrings.GetString(3860)))
                ' 62 days covers two months. The renewal is refused when expiry plus 62 days
                ' passes five years from the server date.
                Dim tooFar As Boolean = CompareDates(expiryDate.AddDays(62), App.AppStartup.ServerDate.AddYears(5)) > 0
                If tooFar Then
                    Dim limitDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(22970), hh.ResourceStrings.GetString(3964))
                    ShowFormDialog(limitDialog)
                    IsStateActive(gateway)
                    SetControlVisible(GetMyPanel1(Me), False)
                    SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
                    RefreshControl(Me)
                    Return
                End If
                Dim code As String = GenerateActivationCode()
                Dim failed As Boolean = CompareStrings(code, "", False) = 0
                If failed Then
                    Dim errorDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(23004), hh.ResourceStrings.GetString(3964))
                    ShowFormDialog(errorDialog)
                    IsStateActive(gateway)
                    SetControlVisible(GetMyPanel1(Me), False)
                    SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
                    RefreshControl(Me)
                    Return
                End If
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23034)), code)
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23068)), hh.ResourceStrings.GetString(23092))
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23110)), hh.ResourceStrings.GetString(23284))
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23152)), hh.ResourceStrings.GetString(23298))
                Dim paymentForm As HtmlElement = DirectCast(GetHtmlElementByKey(GetHtmlForms(GetWebBrowserDocument(GetWebBrowser1(Me))), hh.ResourceStrings.GetString(23192)), HtmlElement)
                InvokeHtmlMember(paymentForm, hh.ResourceStrings.GetString(23216))
            End If
            IsStateActive(gateway)
            SetControlVisible(GetMyPanel1(Me), False)
            SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
            RefreshControl(Me)
        End Sub

        ''' <summary>
        ''' Renews for three months. It has the same flow as ValidateLicense but uses a 93-day check
        ''' and different values for two page fields.
        ''' </summary>
        Private Sub RefreshLicenseStatus(ByVal sender As Object, ByVal e As System.EventArgs)
            SetControlVisible(GetMyPanel1(Me), True)
            SetLoadingCircleEnabled(GetLoadingCircle2(Me), True)
            RefreshControl(Me)
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            ApplyDispatchPayload(gateway.MySql, App.AppStartup.QueryAccountSql)
            Dim ready As Boolean = IsStateReady(gateway)
            If ready Then
                _appState = ResolveValue(App.AppStartup.CurrentAccount, GetStateValue(gateway))
                Dim expiryDate As Date = ParseDate(FormatValue(ParseDateTime(GetExpiryDate(_appState)), hh.ResourceStrings.GetString(3860)))
                ' 93 days covers three months, checked against the same five-year limit.
                Dim tooFar As Boolean = CompareDates(expiryDate.AddDays(93), App.AppStartup.ServerDate.AddYears(5)) > 0
                If tooFar Then
                    Dim limitDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(22970), hh.ResourceStrings.GetString(3964))
                    ShowFormDialog(limitDialog)
                    IsStateActive(gateway)
                    SetControlVisible(GetMyPanel1(Me), False)
                    SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
                    RefreshControl(Me)
                    Return
                End If
                Dim code As String = GenerateActivationCode()
                Dim failed As Boolean = CompareStrings(code, "", False) = 0
                If failed Then
                    Dim errorDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(23004), hh.ResourceStrings.GetString(3964))
                    ShowFormDialog(errorDialog)
                    IsStateActive(gateway)
                    SetControlVisible(GetMyPanel1(Me), False)
                    SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
                    RefreshControl(Me)
                    Return
                End If
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23034)), code)
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23068)), hh.ResourceStrings.GetString(23092))
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23110)), hh.ResourceStrings.GetString(23320))
                SetInnerText(FindHtmlElementById(GetWebBrowserDocument(GetWebBrowser1(Me)), hh.ResourceStrings.GetString(23152)), hh.ResourceStrings.GetString(23334))
                Dim paymentForm As HtmlElement = DirectCast(GetHtmlElementByKey(GetHtmlForms(GetWebBrowserDocument(GetWebBrowser1(Me))), hh.ResourceStrings.GetString(23192)), HtmlElement)
                InvokeHtmlMember(paymentForm, hh.ResourceStrings.GetString(23216))
            End If
            IsStateActive(gateway)
            SetControlVisible(GetMyPanel1(Me), False)
            SetLoadingCircleEnabled(GetLoadingCircle2(Me), False)
            RefreshControl(Me)
        End Sub

    End Class
End Namespace
