Imports App
Imports App.Settings

Public Class DatabaseTests
    Implements IDisposable

    Private ReadOnly _path As String = NewDatabasePath()

    ''' <summary>
    ''' A database made from the schema that ships with the program, opened through the local
    ''' gateway's own TryConnect.
    ''' </summary>
    Public Sub New()
        ConnectDatabase(_path)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseDatabase(_path)
    End Sub

    Private Sub AddAdvertisement(code As String, items As String, active As Boolean)
        Execute(_path, "insert into Advertisement (ADCode, items, Status) values (@p0, @p1, @p2)", code, items, active)
    End Sub

    <Fact>
    Public Sub StartupWithTheHiddenDatabaseNameLeavesTheLocalGatewayUnopened()
        Gateway.GetOleDbConnection().Close()
        AppStartup.RunStartupAction()
        Assert.False(Gateway.IsProviderOpen())
        Assert.False(Gateway.TryConnect(_path & ".absent", ""))
        Assert.False(IO.File.Exists(_path & ".absent"))
    End Sub

    <Fact>
    Public Sub CheckAdRecordIsSavedFoundUpdatedAndDeleted()
        Dim record As New SessionDefaults With {.Locale = "B1001", .Theme = "卡", .Region = "12", .Currency = "3", .TimeZone = "2026-12", .Language = "30",
                                                .Encoding = "启用", .Culture = "备注", .Opacity = 1, .Scale = 2, .Volume = 9.5}
        Assert.True(Tokens.DataAccess15.TrySaveRecord(record))
        Assert.True(Tokens.DataAccess15.TryRunQuery("B1001", "卡", "12", "3", "2026-12", "30"))

        Dim saved As SessionDefaults = Tokens.DataAccess15.ReadRecordWithArgs("B1001", "卡", "12", "3", "2026-12", "30")
        Assert.Equal(New Object() {"B1001", "启用", "备注", 1.0, 2.0, 9.5}, New Object() {saved.Locale, saved.Encoding, saved.Culture, saved.Opacity, saved.Scale, saved.Volume})

        saved.Theme = "新卡"
        saved.Volume = 20
        saved.Remark = "已改"
        Assert.True(Tokens.DataAccess15.TryInsertRecord(saved))
        Dim changed As SessionDefaults = Tokens.DataAccess15.ReadRecord(saved.Revision)
        Assert.Equal(New Object() {"新卡", 20.0, "已改", "备注", 2.0}, New Object() {changed.Theme, changed.Volume, changed.Remark, changed.Culture, changed.Scale})

        Assert.True(Tokens.DataAccess15.TryExecuteNonQueryCommand(saved.Revision))
        Assert.False(Tokens.DataAccess15.TryReadDetails("B1001"))
        Assert.False(Tokens.DataAccess15.TryExecuteNonQueryCommand(saved.Revision))
    End Sub

    <Fact>
    Public Sub ScanChecksMatchOnlyActiveBCodesAndTopOneGivesTheNewestCode()
        AddAdvertisement("B0001", "6901", True)
        AddAdvertisement("A0002", "6902", True)
        AddAdvertisement("B0003", "6903", False)
        AddAdvertisement("B0004", "6904", True)

        Assert.True(Tokens.DataAccess15.TryReadStatusFlag("6901"))
        Assert.False(Tokens.DataAccess15.TryReadStatusFlag("6902"))
        Assert.True(Tokens.DataAccess15.TryReadEntries("B0003"))
        Assert.False(Tokens.DataAccess15.TryReadEntries("A0002"))

        Dim codes() As String = Nothing
        Assert.True(Tokens.DataAccess15.TryReadRow(codes))
        Assert.Equal(3, codes.Length)

        Dim newest As DataTable = Tokens.DataAccess15.LoadTableByCode("B")
        Assert.Equal(1, newest.Rows.Count)
        Assert.Equal("B0004", newest.Rows(0)(0))
        Assert.Equal(1, Tokens.DataAccess15.LoadTableByDate("03").Rows.Count)
    End Sub
    ''' <summary>
    ''' The gateway's SQL is hidden, so its list query has no text: FillTable's own Catch shows
    ''' the error in a message box (closed here) and hands back an empty table.
    ''' </summary>
    <Fact>
    Public Sub StockListWhoseSqlIsHiddenEndsInItsOwnMessageAndAnEmptyTable()
        Dim table As DataTable = Nothing
        Dim shown As List(Of Form) = ClosingEachWindow(Sub() table = DataAccess6.AccessDataGateway.LoadTable())
        Assert.Single(shown)
        Assert.Equal(0, table.Rows.Count)
        Assert.Equal(0, table.Columns.Count)
    End Sub
End Class
