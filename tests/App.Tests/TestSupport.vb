Imports System.Reflection
Imports App
Imports Mono.Data.Sqlite

''' <summary>
''' What the test classes share: a database made from the schema that ships with the program, the
''' main window's default instance, pumping the message loop, raising a control's own events and
''' answering the dialogs of a bill's lookup chain.
''' </summary>
Friend Module TestSupport

    ''' <summary>Two goods that a scan or code box finds by their codes B0001 and B0002.</summary>
    Friend Const TwoGoods As String = "insert into Advertisement (ADCode, AdContent, AdPrice, OpenTime, ReleaseTime, items) values ('B0001', '可乐', '箱', '330ml', '6901', '1'), ('B0002', '雪碧', '箱', '500ml', '6902', '2');"

    ' The program's My.Forms, which this project's own My namespace hides.
    Private ReadOnly DefaultInstance As PropertyInfo = GetType(App3.BSForm).Assembly.GetType("My.MyProject+MyForms").GetProperty("BSForm")
    Private ReadOnly Forms As Object = GetType(App3.BSForm).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    ' The stock row the price × quantity dialog (Estimator.EstimateForm) checks a quantity against.
    Friend ReadOnly StockRow As FieldInfo = GetType(Estimator.EstimateForm).GetField("drr", BindingFlags.Instance Or BindingFlags.NonPublic)

    ''' <summary>
    ''' Mono's DataGridView can now and then throw from its own layout code, on a resize message
    ''' that reaches a grid whose columns have changed. With no handler Mono answers that with a
    ''' modal exception dialog, which would stop the run; this handler writes it out instead.
    ''' </summary>
    Sub New()
        AddHandler Application.ThreadException, Sub(sender, e) Console.WriteLine(e.Exception)
    End Sub

    Friend ReadOnly Property Gateway As App.Data2.DatabaseGateway
        Get
            Return CType(AppStartup.Database, App.Data2.DatabaseGateway)
        End Get
    End Property

    Friend Function NewDatabasePath() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".db")
    End Function

    ''' <summary>A database file made from the schema that ships with the program, then sql.</summary>
    Friend Sub MakeDatabase(path As String, Optional sql As String = "")
        SqliteConnection.CreateFile(path)
        Execute(path, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "schema.sql")) & sql)
    End Sub

    ''' <summary>Makes the database and opens it through the local gateway's own TryConnect.</summary>
    Friend Sub ConnectDatabase(path As String, Optional sql As String = "")
        MakeDatabase(path, sql)
        Assert.True(Gateway.TryConnect(path, ""))
    End Sub

    Friend Sub CloseDatabase(path As String)
        Gateway.GetOleDbConnection().Close()
        IO.File.Delete(path)
    End Sub

    ''' <summary>Runs sql on the database file; values are its parameters @p0, @p1…</summary>
    Friend Sub Execute(path As String, sql As String, ParamArray values As Object())
        Using connection As New SqliteConnection("Data Source=" & path)
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & i, values(i))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Friend Function Scalar(path As String, sql As String) As Object
        Using connection As New SqliteConnection("Data Source=" & path)
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The main window as the login shows it: the program's My.Forms default instance, which the
    ''' pages reach when they close.
    ''' </summary>
    Friend Function MainWindow() As App3.BSForm
        Return CType(DefaultInstance.GetValue(Forms), App3.BSForm)
    End Function

    ''' <summary>
    ''' Drops the default instance. The status worker retries for as long as the server cannot be
    ''' reached; dropping it unhooks the window's handlers, so that no retry outlives the test.
    ''' Disposing runs no closing path.
    ''' </summary>
    Friend Sub DropMainWindow(main As App3.BSForm)
        main.statusWorker = Nothing
        DefaultInstance.SetValue(Forms, Nothing)
    End Sub

    ''' <summary>Opens a page from the main window's menu entry, as a tab of the main window.</summary>
    Friend Function OpenPage(Of T As Form)(main As App3.BSForm, entry As ToolStripItem) As T
        entry.PerformClick()
        Dim page As T = CType(main.tabControl1.SelectedTab.Form, T)
        PumpUntil(Function() page.IsHandleCreated)
        Return page
    End Function

    ''' <summary>Pumps the message loop until done holds or the seconds are up; gives done.</summary>
    Friend Function PumpUntil(done As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    ''' <summary>Raises a control's own protected On* event method, as typing and clicking do.</summary>
    Friend Sub Raise(control As Control, method As String, args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {args})
    End Sub

    ''' <summary>Runs act while closing every window it opens; gives those windows.</summary>
    Friend Function ClosingEachWindow(act As Action) As List(Of Form)
        Dim shown As New List(Of Form)
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        shown.Add(form)
                                        form.Close()
                                    Next
                                End Sub
        closer.Start()
        act()
        closer.Stop()
        Return shown
    End Function

    ''' <summary>
    ''' Runs act while answering the dialogs it opens: a confirmation is confirmed, each notice is
    ''' closed and its text added to notices, the lookup list takes its first match with Enter and
    ''' the price × quantity dialog gets price and quantity.
    ''' </summary>
    Friend Sub Answering(act As Action, notices As List(Of String), Optional price As String = "", Optional quantity As String = "")
        Using responder As New Timer With {.Interval = 50}
            AddHandler responder.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If TypeOf f Is App.Ui.WelcomeDialog Then
                            notices.Add(CType(f, App.Ui.WelcomeDialog).Label1.Text)
                            f.Close()
                        ElseIf TypeOf f Is App.Dialogs.StartupDialog Then
                            CType(f, App.Dialogs.StartupDialog).CommandLink1.PerformClick()
                        ElseIf TypeOf f Is GridScreens.GridForm AndAlso CType(f, GridScreens.GridForm).DataGridView1.RowCount > 0 AndAlso f.Tag Is Nothing Then
                            f.Tag = "taken"
                            ' Enter opens the next dialog modally, so it runs after this tick.
                            f.BeginInvoke(New Action(Sub() Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Enter))))
                        ElseIf TypeOf f Is Estimator.EstimateForm AndAlso Not CType(f, Estimator.EstimateForm).BackgroundWorker1.IsBusy Then
                            Dim estimate As Estimator.EstimateForm = CType(f, Estimator.EstimateForm)
                            ' The stock query's SQL is hidden, so the worker finds no stock row;
                            ' the dialog gets the row that query would give.
                            If StockRow.GetValue(estimate) Is Nothing Then
                                StockRow.SetValue(estimate, New bm.WorkerResult With {.Amount1 = 100})
                                estimate.Button1.Enabled = True
                            End If
                            estimate.MyTextBox1.Text = price
                            estimate.MyTextBox2.Text = quantity
                            estimate.Button1.PerformClick()
                        End If
                    Next
                End Sub
            responder.Start()
            act()
        End Using
    End Sub

    ''' <summary>
    ''' Scans the two goods through the box, the lookup list and the price × quantity dialog:
    ''' 4 × 2.5 and 1 × 3, 5 pieces for 13 in all.
    ''' </summary>
    Friend Sub ScanTwoGoods(scanBox As Control, notices As List(Of String))
        For Each line As String() In {New String() {"B0001", "2.5", "4"}, New String() {"B0002", "3", "1"}}
            scanBox.Text = line(0)
            Answering(Sub() Raise(scanBox, "OnKeyPress", New KeyPressEventArgs(ChrW(13))), notices, line(1), line(2))
        Next
    End Sub

End Module
