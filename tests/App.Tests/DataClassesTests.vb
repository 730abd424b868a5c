Imports App
Imports Mono.Data.Sqlite

Public Class DataClassesTests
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

    Private Function ReadRow(sql As String) As Object()
        Using connection As New SqliteConnection("Data Source=" & _path)
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                Using reader As SqliteDataReader = command.ExecuteReader()
                    Assert.True(reader.Read())
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    Return values
                End Using
            End Using
        End Using
    End Function

    <Fact>
    Public Sub MemberCardIsSavedReadBackAndUpdated()
        Dim card As New gq.ColumnRecord With {.CardNo = "V001", .MemberName = "王五", .Telephone = "555", .Discount = 0.9, .Balance = 100}
        Assert.True(DataAccess14.RecordRepository.SaveNewRecord(card))

        Dim saved As gq.ColumnRecord = DataAccess14.RecordRepository.LoadRecord("V001")
        Assert.Equal(New Object() {"V001", "王五", "555", 0.9, 100.0}, New Object() {saved.CardNo, saved.MemberName, saved.Telephone, saved.Discount, saved.Balance})

        saved.MemberName = "王六"
        saved.Balance = 80
        Assert.True(DataAccess14.RecordRepository.SaveExistingRecord(saved))
        Dim changed As gq.ColumnRecord = DataAccess14.RecordRepository.LoadRecord("V001")
        Assert.Equal(New Object() {"王六", "555", 0.9, 80.0}, New Object() {changed.MemberName, changed.Telephone, changed.Discount, changed.Balance})
    End Sub

    <Fact>
    Public Sub ReceiptLinesOfOneInvoiceComeWithTheirItemNames()
        Execute(_path, "insert into cost_item values (1, '可乐'); insert into cost_item values (2, '雪碧');" &
            "insert into db_sales_retail values (1, 'R001', '2026-12-01'); insert into db_sales_retail values (2, 'R001', '2026-12-01');" &
            "insert into db_sales_retail values (1, 'R002', '2026-12-02')")
        Dim lines As DataTable = DataAccess14.RecordRepository.QueryTable("R001")
        Assert.Equal(New String() {"可乐", "雪碧"}, lines.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("item_name"))).OrderBy(Function(n) n).ToArray())
    End Sub

    <Fact>
    Public Sub ShopRecordIsListedReadUpdatedAndDeleted()
        Execute(_path, "insert into 店铺资料库 (店铺名称, 户主名称, 租金金额, 押金金额, 分类编号, 单位编号, 店铺位置, 店铺状态, 月数截止, 年份截止, 商品名称) " &
            "values ('12号', '张三', '100', '50', 'A', '个', 3, '在租', 6, 2026, '苹果'), ('13号', '赵七', '90', '40', 'B', '箱', 1, '空置', 1, 2026, '梨')")
        Assert.Equal(1, DataAccess12.OleDbHelper.LoadTable("在租").Rows.Count)
        Assert.True(DataAccess12.OleDbHelper.RecordExists("12号"))
        Assert.False(DataAccess12.OleDbHelper.RecordExists("14号"))

        Dim shop As Startup.StateInitializer = DataAccess12.OleDbHelper.ReadRecord("12号")
        Assert.Equal(New Object() {"张三", "100", 3.0, "苹果"}, New Object() {shop.Title, shop.Caption, shop.Weight, shop.Note})

        shop.Title = "李四"
        shop.Weight = 5
        shop.Tag = "停租"
        Assert.True(DataAccess12.OleDbHelper.UpdateRecord(shop))
        Dim changed As Startup.StateInitializer = DataAccess12.OleDbHelper.ReadRecord("12号")
        Assert.Equal(New Object() {"李四", "100", "50", 5.0, "停租", 6.0, "苹果"},
                     New Object() {changed.Title, changed.Caption, changed.Description, changed.Weight, changed.Tag, changed.Ratio, changed.Note})

        Assert.True(DataAccess12.OleDbHelper.ExecuteCommand("12号"))
        Assert.True(DataAccess12.OleDbHelper.TryExecute(DataAccess12.OleDbHelper.ReadRecord("13号").Offset))
        Assert.False(DataAccess12.OleDbHelper.RecordExists("12号") OrElse DataAccess12.OleDbHelper.RecordExists("13号"))
    End Sub

    <Fact>
    Public Sub PinyinLookupsGiveTheLettersTheSyllableOrTheirFallback()
        Execute(_path, "insert into 拼音库 values ('Z', 'zhang')")
        Assert.Equal("Z", DataAccess12.OleDbHelper.ReadFirstValue("zhang"))
        Assert.Equal("zhang", DataAccess12.OleDbHelper.ReadStringValue("ang"))
        Assert.Equal("空", DataAccess12.OleDbHelper.ReadFirstValue("li"))
        Assert.Equal("空", DataAccess12.OleDbHelper.ReadStringValue("li"))
    End Sub

    <Fact>
    Public Sub PurchaseBillLineIsStoredInTheColumnsItsInsertNames()
        Dim line As New Effects.StateMachine With {.Label = "P001", .Title = "6901", .Prefix = "可乐", .Suffix = "瓶", .Notes = "P001-1", .Summary = "供应商"}
        Assert.True(DataAccess11.OleDbQueries.InsertRecord(line))
        Assert.Equal(New Object() {"P001", "6901", "可乐", "瓶", "P001-1", "供应商"}, ReadRow("select main_ys, ys1, ys2, ys3, sign, spub from elite"))
    End Sub

    ''' <summary>
    ''' The line list's SQL is hidden, so the key alone is sent as the query: FillDataTable's own
    ''' Catch shows the error in a message box (closed here) and hands back an empty table.
    ''' </summary>
    <Fact>
    Public Sub LineListWhoseSqlIsHiddenEndsInItsOwnMessageAndAnEmptyTable()
        Dim table As DataTable = Nothing
        Dim shown As List(Of Form) = ClosingEachWindow(Sub() table = ReportData.OleDbQueries.GetTableForKey("B0001"))
        Assert.Single(shown)
        Assert.Equal(0, table.Rows.Count)
    End Sub

    <Fact>
    Public Sub UserNameIsInsertedIntoTheUserTable()
        Assert.True(App.Data4.DatabaseHelper.SaveRecord(New Session3.AppState With {.Title = "张三"}))
        Assert.Equal("张三", CStr(Scalar(_path, "select Title from [user]")))
    End Sub
End Class
