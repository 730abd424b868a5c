Imports System.Diagnostics

''' <summary>
''' The main window as the login shows it: the My.Forms default instance, which the home page's
''' buttons also reach. Each test starts behind the login and disposes that instance again.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly _main As App3.BSForm = MainWindow()

    Public Sub Dispose() Implements IDisposable.Dispose
        DropMainWindow(_main)
    End Sub

    ''' <summary>
    ''' Runs open, which shows a modal dialog, and closes that dialog once it is up. When a
    ''' notice (App.Ui.WelcomeDialog) comes up over it, the notice is closed first and its text
    ''' kept. Returns the dialog and the notices.
    ''' </summary>
    Private Shared Function ShowDialogFrom(Of T As Form)(open As Action, Optional waitForNotice As Boolean = False) As Tuple(Of T, List(Of String))
        Dim shown As T = Nothing
        Dim notices As New List(Of String)
        Dim limit As Date = Now.AddSeconds(20)
        Using closer As New Timer() With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                            If TypeOf f Is App.Ui.WelcomeDialog Then
                                                notices.Add(f.Text & "|" & CType(f, App.Ui.WelcomeDialog).Label1.Text)
                                                f.Close()
                                            ElseIf TypeOf f Is T AndAlso (Not waitForNotice OrElse notices.Count > 0 OrElse Now > limit) Then
                                                shown = CType(f, T)
                                                f.Close()
                                            End If
                                        Next
                                    End Sub
            closer.Start()
            open()
        End Using
        Return Tuple.Create(shown, notices)
    End Function

    <Fact>
    Public Sub ShowsTheHomePageFirstAndRetriesWhileTheServerCannotBeReached()
        Dim checks As Integer
        AddHandler _main.statusWorker.RunWorkerCompleted, Sub() checks += 1
        _main.Show()
        PumpUntil(Function() checks >= 3, 20)

        Assert.IsType(Of MainUi2.MainForm)(_main.tabControl1.TabPages(0).Form)
        Assert.Same(_main.tabControl1.TabPages(0), _main.tabControl1.SelectedTab)
        Assert.True(checks >= 3)
        ' The licence check against the server never succeeded, so its timer is not started, and
        ' no expiry dialog or exit has come of the failures.
        Assert.False(_main.autoTimer.Enabled)
        Assert.True(_main.refreshTimer.Enabled)
        Assert.True(_main.Visible)
    End Sub

    ''' <summary>The home page's third button and the product entry of the menu open one page between them.</summary>
    <Fact>
    Public Sub APageOpensAsATabOnceIsSelectedLaterAndOpensAgainAfterItCloses()
        _main.Show()
        Dim tabs As TabControls.CustomTabControl = _main.tabControl1
        Dim home As MainUi2.MainForm = CType(tabs.TabPages(0).Form, MainUi2.MainForm)

        home.CommandLink3.PerformClick()
        Dim page As k.PrintBinding = tabs.SelectedTab
        Assert.IsType(Of RecordBrowser.MainForm)(page.Form)
        Assert.Equal(2, tabs.TabPages.Count)

        tabs.TabPages(0).Select()
        _main.productInfoSettingsMenuItem.PerformClick()
        Assert.Same(page, tabs.SelectedTab)
        Assert.Equal(2, tabs.TabPages.Count)

        page.Close()
        Assert.Equal(1, tabs.TabPages.Count)
        Assert.False(_main.IsCartOpen)
        home.CommandLink3.PerformClick()
        Assert.Equal(2, tabs.TabPages.Count)
        Assert.NotSame(page, tabs.SelectedTab)
        Assert.IsType(Of RecordBrowser.MainForm)(tabs.SelectedTab.Form)
    End Sub

    ''' <summary>
    ''' The sales statistics page does not clear its flag itself when it closes; the main window
    ''' does, so that its entries open it again.
    ''' </summary>
    <Fact>
    Public Sub APageThatKeepsNoFlagOpensAgainAfterItCloses()
        _main.Show()
        _main.salesStatisticsMenuItem.PerformClick()
        Dim page As k.PrintBinding = _main.tabControl1.SelectedTab
        Assert.IsType(Of cn.ReportForm)(page.Form)

        page.Close()
        Assert.False(_main.CustomerSent)
        _main.toolbarButton3.PerformClick()
        Assert.NotSame(page, _main.tabControl1.SelectedTab)
        Assert.IsType(Of cn.ReportForm)(_main.tabControl1.SelectedTab.Form)
    End Sub

    <Fact>
    Public Sub EachDialogOpensFromItsEntry()
        _main.Show()
        Assert.NotNull(ShowDialogFrom(Of AppDialogs.InfoDialog)(AddressOf _main.aboutMenuItem.PerformClick).Item1)
        Assert.NotNull(ShowDialogFrom(Of App.Validation.ValidatedForm)(AddressOf _main.changePasswordMenuItem.PerformClick).Item1)
        Assert.NotNull(ShowDialogFrom(Of DatabaseRepairTool.RepairForm)(AddressOf _main.databaseMaintenanceMenuItem.PerformClick).Item1)
        Assert.NotNull(ShowDialogFrom(Of fq.ToolbarPanel)(AddressOf _main.customerSettingsMenuItem.PerformClick).Item1)
        Assert.NotNull(ShowDialogFrom(Of fq.ToolbarPanel)(AddressOf _main.supplierSettingsMenuItem.PerformClick).Item1)
        Assert.NotNull(ShowDialogFrom(Of PrinterSetup.PrinterSetupForm)(AddressOf _main.storeInfoSettingsMenuItem.PerformClick).Item1)
        Assert.NotNull(ShowDialogFrom(Of ci.ExportPanel)(AddressOf _main.toolbarButton1.PerformClick).Item1)
        Assert.NotNull(ShowDialogFrom(Of Updater.UpdateForm)(AddressOf _main.upgradeMenuItem.PerformClick).Item1)

        ' The renewal page loads the account from the maker's server, which does not answer, so
        ' it shows its "no account" notice rather than an expiry.
        Dim renewal = ShowDialogFrom(Of App.Licensing.BrowserForm)(AddressOf _main.renewalMenuItem.PerformClick, waitForNotice:=True)
        Assert.NotNull(renewal.Item1)
        Assert.Single(renewal.Item2)
        Assert.False(renewal.Item1.Label7.Visible)
    End Sub

    ''' <summary>
    ''' Closing the main window ends the program, so the closing runs in a second test runner: this
    ''' same test, told by the environment to close the window. That runner must end with code 0
    ''' before it reaches the failing assertion after Close.
    ''' </summary>
    <Fact>
    Public Sub ClosingTheMainWindowEndsTheProgram()
        If Environment.GetEnvironmentVariable("APP_TESTS_CLOSE_MAIN_WINDOW") = "1" Then
            _main.Show()
            _main.Close()
            Assert.True(False, "the program was still running after the main window closed")
        End If

        Dim testsPath As String = New Uri(GetType(MainWindowTests).Assembly.CodeBase).LocalPath
        Dim runner As String = IO.Path.Combine(IO.Path.GetDirectoryName(testsPath), "xunit.console.exe")
        ' The child's output goes nowhere, so that it shares no stream with this runner.
        Dim start As New ProcessStartInfo("/bin/sh", "-c ""exec mono '" & runner & "' '" & testsPath & "' -method MainWindowTests.ClosingTheMainWindowEndsTheProgram >/dev/null 2>&1 </dev/null""") With {
            .UseShellExecute = False}
        start.EnvironmentVariables("APP_TESTS_CLOSE_MAIN_WINDOW") = "1"
        Using child As Process = Process.Start(start)
            Assert.True(child.WaitForExit(120000))
            Assert.Equal(0, child.ExitCode)
        End Using
    End Sub

End Class
