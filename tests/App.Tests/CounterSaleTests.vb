Imports App
Imports Mono.Data.Sqlite

''' <summary>
''' The counter sale page and the receipt history, on a database made from the shipped schema and
''' with Debian's CUPS PDF printer as the machine's default printer (.ci/run sets it up).
''' </summary>
Public Class CounterSaleTests
    Implements IDisposable

    Private ReadOnly _path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".db")
    Private ReadOnly _pdfFolder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    Public Sub New()
        SqliteConnection.CreateFile(_path)
        Using connection As New SqliteConnection("Data Source=" & _path)
            connection.Open()
            Using command As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "schema.sql")), connection)
                command.ExecuteNonQuery()
            End Using
        End Using
        Assert.True(Gateway.TryConnect(_path, ""))
    End Sub

    Private Shared ReadOnly Property Gateway As App.Data2.DatabaseGateway
        Get
            Return CType(AppStartup.Database, App.Data2.DatabaseGateway)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        AppStartup.Settings.PrinterName = Nothing
        Gateway.GetOleDbConnection().Close()
        IO.File.Delete(_path)
    End Sub

    Private Function Receipts() As String()
        If Not IO.Directory.Exists(_pdfFolder) Then Return New String() {}
        Return IO.Directory.GetFiles(_pdfFolder, "*.pdf")
    End Function

    ''' <summary>The PDF printer writes its file a moment after the job is sent.</summary>
    Private Function NewReceipt(before As String()) As String
        Dim deadline As Date = Now.AddSeconds(30)
        Do
            Dim added As String() = Receipts().Except(before).ToArray()
            If added.Length > 0 AndAlso New IO.FileInfo(added(0)).Length > 0 Then Return added(0)
            Threading.Thread.Sleep(200)
        Loop While Now < deadline
        Return Nothing
    End Function

    <Fact>
    Public Sub CounterPageOpensAndStopsAtItsHiddenOrderNumberQuery()
        Dim failures As New List(Of Exception)
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(s, e) failures.Add(e.Exception)
        AddHandler Application.ThreadException, handler
        Dim page As New App.Import.BarCodePrintForm()
        Try
            page.Show()
            Application.DoEvents()
        Finally
            RemoveHandler Application.ThreadException, handler
        End Try
        ' The next free order number is looked up with SQL that is a hidden string, so the load
        ' ends there and the page gets no number.
        Assert.IsType(Of SqliteException)(Assert.Single(failures))
        Assert.Equal("", page.MyTextBox2.Text)
        page.Dispose()
    End Sub

    <Fact>
    Public Sub ReceiptIsReprintedFromTheHistoryOnThePrinterTheSettingsName()
        Dim history As New BarCodePrint.BarCodePrintForm()
        history.Show()
        ' The list of receipts is read with hidden SQL: the worker fails and the list stays empty.
        Dim deadline As Date = Now.AddSeconds(10)
        While history.MyProgress1.Visible AndAlso Now < deadline
            Application.DoEvents()
        End While
        Assert.Empty(history.ListView1.Items)
        history.MyTextBox2.Text = "202612150001"

        ' The settings file's name is a hidden string, so the settings name no printer: the
        ' default printer prints.
        AppStartup.LoadSettings()
        Dim before As String() = Receipts()
        history.ToolStripButton2.PerformClick()
        Assert.NotNull(NewReceipt(before))

        ' A printer name that this machine lacks: the print fails and the button swallows it.
        AppStartup.Settings.PrinterName = "NoSuchPrinter"
        before = Receipts()
        history.ToolStripButton2.PerformClick()
        Threading.Thread.Sleep(2000)
        Assert.Equal(before, Receipts())

        AppStartup.Settings.PrinterName = "PDF"
        history.ToolStripButton2.PerformClick()
        Assert.NotNull(NewReceipt(before))
        history.Dispose()
    End Sub
End Class
