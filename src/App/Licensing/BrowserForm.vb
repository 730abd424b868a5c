' Runs a licensing form that reads the account keyed by App.AppStartup.dtr from a remote MySQL
' database and lets the user start an order through an embedded web page. On load, or when the
' link label is clicked, a BackgroundWorker fetches the account off the UI thread into _appState.
' Its completion handler then shows the expiry date and flags a lapsed account. The three buttons
' each repeat the same synchronous sequence: reload the account, refuse if the new expiry would
' pass a five-year horizon from App.AppStartup.dtu, save an order through GenerateActivationCode,
' then fill fields in WebBrowser1's page and invoke a member of its form. Every database step
' builds its own DatabaseGateway from App.AppStartup.dub.
Namespace App.Licensing
    Partial Class BrowserForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' _appState is late-bound: it starts as a new aw.AccountCredentials and is replaced by
        ''' whatever LoadAccountByKey returns, and its ZhangHao and DaoQiRiQi members are resolved
        ''' by name at run time. The worker thread writes it, and the UI thread reads it only after
        ''' DoWork has finished.
        ''' </summary>
        Private _appState As Object = New aw.AccountCredentials()

        ''' <summary>
        ''' Despite its name, this handler runs on the form's Load event, and unlike HelpLinkClicked
        ''' it starts the worker without turning LoadingCircle1 on.
        ''' </summary>
        Private Sub OnSubmitClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' The payment page is the maker's and not in the source: what was written into
            ' WebBrowser1 here is unknown, so the page stays blank.
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            ' RunWorkerAsync throws InvalidOperationException if the worker is already running, so
            ' a busy worker turns this call into a no-op.
            Dim idle As Boolean = Not BackgroundWorker1.IsBusy
            If Not idle Then
                Return
            End If
            BackgroundWorker1.RunWorkerAsync()
        End Sub

        ''' <summary>
        ''' Runs on a thread-pool thread, so it touches no controls; its only effect on the form is
        ''' refreshing _appState for BackgroundWorkerCompleted to display.
        ''' </summary>
        Private Sub BackgroundWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            gateway.MySql.CopyFrom(App.AppStartup.dub)
            ' When IsProviderOpen reports false, _appState keeps its previous value, so the
            ' completion handler shows the earlier account, or the initial object on first load.
            Dim ready As Boolean = gateway.IsProviderOpen()
            If ready Then
                _appState = AccountStorage.AccountDataAccess.LoadAccountByKey(App.AppStartup.dtr, gateway.GetMySqlConnection())
            End If
            ' CanConnect is called on both paths, after any account load has finished with the
            ' connection.
            gateway.CanConnect()
        End Sub

        ''' <summary>
        ''' BackgroundWorker raises this event on the thread that started it, here the UI thread,
        ''' which is why labels can be set directly.
        ''' </summary>
        Private Sub BackgroundWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            ' An empty ZhangHao is taken to mean no account was loaded; only a dialog is shown and
            ' the date labels keep their old text.
            Dim hasAccount As Boolean = _appState.ZhangHao <> ""
            If Not hasAccount Then
                Dim dialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(22952), hh.ResourceStrings.GetString(3964))
                dialog.ShowDialog()
            Else
                Label2.Text = Format(Convert.ToDateTime(_appState.DaoQiRiQi), hh.ResourceStrings.GetString(22926))
                ' The expiry is formatted with one resource pattern and parsed back with CDate, so
                ' whatever precision that pattern drops is also dropped from the comparison below.
                Dim expiryDate As Date = CDate(Format(Convert.ToDateTime(_appState.DaoQiRiQi), hh.ResourceStrings.GetString(3860)))
                ' Compare is positive only when dtu is strictly later than the expiry: with expiry
                ' on the 10th and dtu on the 11th, Label7 is shown, while a dtu equal to the
                ' expiry hides it.
                Dim expired As Boolean = DateTime.Compare(App.AppStartup.dtu, expiryDate) > 0
                If expired Then
                    Label7.Visible = True
                Else
                    Label7.Visible = False
                End If
            End If
            ' The spinner is stopped on both branches, including the no-account case.
            LoadingCircle1.Visible = False
            LoadingCircle1.Active = False
        End Sub

        ''' <summary>
        ''' Same busy guard as the Load handler, but the spinner is turned on first so the
        ''' completion handler has something to turn off.
        ''' </summary>
        Private Sub HelpLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            Dim idle As Boolean = Not BackgroundWorker1.IsBusy
            If Not idle Then
                Return
            End If
            LoadingCircle1.Visible = True
            LoadingCircle1.Active = True
            BackgroundWorker1.RunWorkerAsync()
        End Sub

        ''' <summary>
        ''' Runs entirely on the UI thread, so the message loop is blocked until it returns; Refresh
        ''' forces MyPanel1 and LoadingCircle2 to paint before the database work starts. Button1,
        ''' Button2 and Button3 differ only in the day margin and in the strings written to the
        ''' third and fourth page fields.
        ''' </summary>
        Private Sub ValidateLicense(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
            MyPanel1.Visible = True
            LoadingCircle2.Active = True
            Me.Refresh()
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            gateway.MySql.CopyFrom(App.AppStartup.dub)
            Dim ready As Boolean = gateway.IsProviderOpen()
            If ready Then
                _appState = AccountStorage.AccountDataAccess.LoadAccountByKey(App.AppStartup.dtr, gateway.GetMySqlConnection())
                Dim expiryDate As Date = CDate(Format(Convert.ToDateTime(_appState.DaoQiRiQi), hh.ResourceStrings.GetString(3860)))
                ' Refuses when expiry plus 31 days lies beyond five years after dtu: an expiry 20
                ' days short of that horizon becomes 11 days past it and is rejected, while one 40
                ' days short passes.
                Dim tooFar As Boolean = DateTime.Compare(expiryDate.AddDays(31), App.AppStartup.dtu.AddYears(5)) > 0
                If tooFar Then
                    Dim limitDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(22970), hh.ResourceStrings.GetString(3964))
                    limitDialog.ShowDialog()
                    ' Each early return repeats the cleanup at the method's end, so any new exit
                    ' path must also call CanConnect and hide the busy panel.
                    gateway.CanConnect()
                    MyPanel1.Visible = False
                    LoadingCircle2.Active = False
                    Me.Refresh()
                    Return
                End If
                ' The order is saved through a separate gateway before any page field is filled,
                ' and the code it returns is what the page receives.
                Dim code As String = GenerateActivationCode()
                ' GenerateActivationCode returns the empty string for both of its failure cases,
                ' and this test catches either one.
                Dim failed As Boolean = CompareStrings(code, "", False) = 0
                If failed Then
                    Dim errorDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(23004), hh.ResourceStrings.GetString(3964))
                    errorDialog.ShowDialog()
                    gateway.CanConnect()
                    MyPanel1.Visible = False
                    LoadingCircle2.Active = False
                    Me.Refresh()
                    Return
                End If
                ' GetElementById returns Nothing for a missing id, so these lines need WebBrowser1
                ' to hold a loaded page containing each of these ids and the named form.
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23034)).InnerText = code
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23068)).InnerText = hh.ResourceStrings.GetString(23092)
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23110)).InnerText = hh.ResourceStrings.GetString(23138)
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23152)).InnerText = hh.ResourceStrings.GetString(23170)
                Dim paymentForm As HtmlElement = WebBrowser1.Document.Forms(hh.ResourceStrings.GetString(23192))
                ' The member is invoked only after all four fields are set, so the fields must be
                ' filled first.
                paymentForm.InvokeMember(hh.ResourceStrings.GetString(23216))
            End If
            ' Reached both on success and when IsProviderOpen is false; in the latter case the
            ' user sees no message.
            gateway.CanConnect()
            MyPanel1.Visible = False
            LoadingCircle2.Active = False
            Me.Refresh()
        End Sub

        ''' <summary>
        ''' Returns the empty string when the provider check fails or UpdateOrderFields reports
        ''' false, and the new code otherwise, so callers only need to test for empty.
        ''' </summary>
        Private Function GenerateActivationCode() As String
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            gateway.MySql.CopyFrom(App.AppStartup.dub)
            Dim ready As Boolean = gateway.IsProviderOpen()
            If Not ready Then
                Return ""
            End If
            ' A new Random is created on each call and seeded from the clock, so two calls in
            ' quick succession can draw the same suffix.
            Dim generator As New Random()
            Dim prefix As String = hh.ResourceStrings.GetString(23232)
            Dim datePart As Object = Format(App.AppStartup.dtu, hh.ResourceStrings.GetString(23242))
            ' Next excludes its upper bound, so the suffix is always three digits, from 100 to
            ' 998.
            Dim suffix As Integer = generator.Next(100, 999)
            ' Prefix and date pattern come from resources, so only the suffix varies for the same
            ' formatted dtu, giving at most 899 distinct codes per formatted date.
            Dim code As String = prefix & datePart & suffix.ToString()
            Dim order As New ba.OrderInfo()
            order.DingDanHao = code
            order.BiaoMing = My.Application.Info.ProductName
            order.ZhangHao = App.AppStartup.dtr
            order.DingDanZhuangTai = hh.ResourceStrings.GetString(23274)
            ' The code is returned only once UpdateOrderFields succeeds with the account dtr and
            ' the product name attached to it.
            Dim saved As Boolean = App.Orders.OrderDataAccess.UpdateOrderFields(order, gateway.GetMySqlConnection())
            If Not saved Then
                Return ""
            End If
            Return code
        End Function

        Private Sub CheckTrialExpiry(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
            MyPanel1.Visible = True
            LoadingCircle2.Active = True
            Me.Refresh()
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            gateway.MySql.CopyFrom(App.AppStartup.dub)
            Dim ready As Boolean = gateway.IsProviderOpen()
            If ready Then
                _appState = AccountStorage.AccountDataAccess.LoadAccountByKey(App.AppStartup.dtr, gateway.GetMySqlConnection())
                Dim expiryDate As Date = CDate(Format(Convert.ToDateTime(_appState.DaoQiRiQi), hh.ResourceStrings.GetString(3860)))
                ' Same rule as Button1 but with a 62-day margin: any expiry within 62 days of the
                ' five-year horizon is refused.
                Dim tooFar As Boolean = DateTime.Compare(expiryDate.AddDays(62), App.AppStartup.dtu.AddYears(5)) > 0
                If tooFar Then
                    Dim limitDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(22970), hh.ResourceStrings.GetString(3964))
                    limitDialog.ShowDialog()
                    gateway.CanConnect()
                    MyPanel1.Visible = False
                    LoadingCircle2.Active = False
                    Me.Refresh()
                    Return
                End If
                Dim code As String = GenerateActivationCode()
                Dim failed As Boolean = CompareStrings(code, "", False) = 0
                If failed Then
                    Dim errorDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(23004), hh.ResourceStrings.GetString(3964))
                    errorDialog.ShowDialog()
                    gateway.CanConnect()
                    MyPanel1.Visible = False
                    LoadingCircle2.Active = False
                    Me.Refresh()
                    Return
                End If
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23034)).InnerText = code
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23068)).InnerText = hh.ResourceStrings.GetString(23092)
                ' These two values are the only page values that differ from ValidateLicense's.
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23110)).InnerText = hh.ResourceStrings.GetString(23284)
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23152)).InnerText = hh.ResourceStrings.GetString(23298)
                Dim paymentForm As HtmlElement = WebBrowser1.Document.Forms(hh.ResourceStrings.GetString(23192))
                paymentForm.InvokeMember(hh.ResourceStrings.GetString(23216))
            End If
            gateway.CanConnect()
            MyPanel1.Visible = False
            LoadingCircle2.Active = False
            Me.Refresh()
        End Sub

        Private Sub RefreshLicenseStatus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
            MyPanel1.Visible = True
            LoadingCircle2.Active = True
            Me.Refresh()
            Dim gateway As New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Remote)
            gateway.MySql.CopyFrom(App.AppStartup.dub)
            Dim ready As Boolean = gateway.IsProviderOpen()
            If ready Then
                _appState = AccountStorage.AccountDataAccess.LoadAccountByKey(App.AppStartup.dtr, gateway.GetMySqlConnection())
                Dim expiryDate As Date = CDate(Format(Convert.ToDateTime(_appState.DaoQiRiQi), hh.ResourceStrings.GetString(3860)))
                ' The 93-day margin is the widest of the three, so this button starts refusing
                ' earliest as the expiry approaches the horizon.
                Dim tooFar As Boolean = DateTime.Compare(expiryDate.AddDays(93), App.AppStartup.dtu.AddYears(5)) > 0
                If tooFar Then
                    Dim limitDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(22970), hh.ResourceStrings.GetString(3964))
                    limitDialog.ShowDialog()
                    gateway.CanConnect()
                    MyPanel1.Visible = False
                    LoadingCircle2.Active = False
                    Me.Refresh()
                    Return
                End If
                Dim code As String = GenerateActivationCode()
                Dim failed As Boolean = CompareStrings(code, "", False) = 0
                If failed Then
                    Dim errorDialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(23004), hh.ResourceStrings.GetString(3964))
                    errorDialog.ShowDialog()
                    gateway.CanConnect()
                    MyPanel1.Visible = False
                    LoadingCircle2.Active = False
                    Me.Refresh()
                    Return
                End If
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23034)).InnerText = code
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23068)).InnerText = hh.ResourceStrings.GetString(23092)
                ' These two strings are the only page values that differ from the other two
                ' buttons.
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23110)).InnerText = hh.ResourceStrings.GetString(23320)
                WebBrowser1.Document.GetElementById(hh.ResourceStrings.GetString(23152)).InnerText = hh.ResourceStrings.GetString(23334)
                Dim paymentForm As HtmlElement = WebBrowser1.Document.Forms(hh.ResourceStrings.GetString(23192))
                paymentForm.InvokeMember(hh.ResourceStrings.GetString(23216))
            End If
            gateway.CanConnect()
            MyPanel1.Visible = False
            LoadingCircle2.Active = False
            Me.Refresh()
        End Sub

    End Class
End Namespace
