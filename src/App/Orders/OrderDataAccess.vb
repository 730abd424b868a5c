' Reads and writes order rows in MySQL by joining numbered resource fragments with caller values
' into SQL text and running it through MySqlCommand. One group of methods binds the six reader
' positions or five named parameters by hand. The other derives its column list, parameter names
' and DbTypes from OrderInfo.ColumnNames, ColumnTypes and PropertyNames, pairs them by index, and
' moves values in and out of OrderInfo by reflection. Every key argument passes through EscapeSql
' before concatenation, and date bounds are formatted from DateTimePicker controls. Both
' date-range queries end in FillDataTable, which turns any fill error into an empty table.
Imports ba
Imports Resources2

Namespace App.Orders
    ''' <summary>
    ''' Shared order queries built from numbered resource strings. Methods without a connection
    ''' argument take one from AppStartup.dty. Those with one use the caller's connection as
    ''' is.
    ''' </summary>
    Friend Class OrderDataAccess

        ''' <summary>
        ''' 按日期范围查询
        ''' </summary>
        Public Shared Function GetOrdersByDateRange(K开始时间, K终止时间) As DataTable

            Dim Display_StrSQL As String
            Dim Display_表名 As String
            Dim Display_MySqlcon As MySql.Data.MySqlClient.MySqlConnection
            ' Both bound arguments are typed Object but must be DateTimePicker controls, or the
            ' CType calls below throw InvalidCastException. Nothing checks that the start is
            ' before the end.
            Display_MySqlcon = AppStartup.dty.GetMySqlConnection()

            ' Both bounds use the same format string (3860), and fragment 13974 sits between them,
            ' so the two dates always arrive in the same textual form.
            Display_StrSQL = ResourceStrings.GetString(20282) & Format(CType(K开始时间, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(13974) & Format(CType(K终止时间, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(7784)
            ' QueryOrdersByFilter uses the same table name (13992), so both date queries return a
            ' DataTable under one name.
            Display_表名 = ResourceStrings.GetString(13992)

            Return FillDataTable(Display_StrSQL, Display_表名, Display_MySqlcon)

        End Function


        ''' <summary>
        ''' 读取 DataTable
        ''' </summary>
        Public Shared Function FillDataTable(ByVal [sql], ByVal 表名, ByVal 数据连接) As DataTable
            ' MySqlDataAdapter.Fill opens a closed connection itself and closes it again
            ' afterwards, so this method also works with a connection that is not open.
            Dim mydataadapter As New MySql.Data.MySqlClient.MySqlDataAdapter
            Dim ds As New DataSet()
            Dim displaytbl As New DataTable()
            ' The CType on the connection runs outside the Try, so a connection object of the
            ' wrong type throws to the caller instead of returning the empty table.
            Dim mysqlcommand As New MySql.Data.MySqlClient.MySqlCommand(CStr(sql), CType(数据连接, MySql.Data.MySqlClient.MySqlConnection))
            Try
                mydataadapter.SelectCommand = mysqlcommand
                mydataadapter.Fill(ds, CStr(表名))
                ' The table is looked up by the same name that was passed to Fill, which is where
                ' Fill put the rows.
                displaytbl = ds.Tables(CStr(表名))
                Return displaytbl

            Catch ex As Exception
                ' Fill is the only step in the Try that can fail before displaytbl is reassigned,
                ' so any error returns the fresh, column-less table. Callers cannot tell a failed
                ' query from one that found no rows.
                Return displaytbl

            End Try

        End Function


        ''' <summary>
        ''' Returns True as soon as the first row is read, so a key matching many rows gives the
        ''' same answer as one matching a single row.
        ''' </summary>
        Public Shared Function RecordExists(ByVal 关键字) As Boolean

            Dim MySqlcon As MySql.Data.MySqlClient.MySqlConnection
            Dim StrSQL As String
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader

            ' The connection comes from AppStartup.dty and must be open before ExecuteReader.
            MySqlcon = AppStartup.dty.GetMySqlConnection()
            StrSQL = ResourceStrings.GetString(20402) & EscapeSql(关键字) & ResourceStrings.GetString(7784)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(StrSQL, MySqlcon)
            reader = cmd.ExecuteReader()

            ' The reader is closed on both branches before returning because a MySqlConnection
            ' allows only one open reader at a time. The next command on the shared connection
            ' would fail otherwise.
            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If

        End Function


        ''' <summary>
        ''' On a miss it returns a default-constructed OrderInfo, the same type of object a hit
        ''' returns, so callers must check the fields to tell the two apart.
        ''' </summary>
        Public Shared Function ReadOrderRecord(ByVal 关键字) As OrderInfo

            Dim K As New OrderInfo
            Dim MySqlcon As MySql.Data.MySqlClient.MySqlConnection
            Dim StrSQL As String
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader

            MySqlcon = AppStartup.dty.GetMySqlConnection()
            StrSQL = ResourceStrings.GetString(20466) & EscapeSql(关键字) & ResourceStrings.GetString(7784)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(StrSQL, MySqlcon)
            reader = cmd.ExecuteReader()

            If reader.Read() Then
                ' Columns are read by position 0 to 5, so the SELECT in fragment 20466 must list
                ' them in this order. CInt, CDate and CStr throw on a DBNull value.
                K.XuHao = CInt(reader.GetValue(0))
                K.TianJiaRiQi = CDate(reader.GetValue(1))
                K.DingDanHao = CStr(reader.GetValue(2))
                K.BiaoMing = CStr(reader.GetValue(3))
                K.ZhangHao = CStr(reader.GetValue(4))
                K.DingDanZhuangTai = CStr(reader.GetValue(5))
                reader.Close()
                Return K
            Else
                reader.Close()
                Return K
            End If

        End Function


        ''' <summary>
        ''' Binds five named values; XuHao is not among them, so that column is not set from K here.
        ''' </summary>
        Public Shared Function AddOrder(ByVal K) As Boolean

            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim StrSQL As String
            Dim myparam() As MySql.Data.MySqlClient.MySqlParameter
            Dim MySqlcon As MySql.Data.MySqlClient.MySqlConnection

            StrSQL = ResourceStrings.GetString(20570)

            myparam = New MySql.Data.MySqlClient.MySqlParameter() {
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(15950), MySql.Data.MySqlClient.MySqlDbType.DateTime),
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(20714), MySql.Data.MySqlClient.MySqlDbType.VarChar),
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(20726), MySql.Data.MySqlClient.MySqlDbType.VarChar),
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14366), MySql.Data.MySqlClient.MySqlDbType.VarChar),
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(20736), MySql.Data.MySqlClient.MySqlDbType.VarChar)}

            MySqlcon = AppStartup.dty.GetMySqlConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(StrSQL, MySqlcon)

            If myparam IsNot Nothing Then
                ' The parameters are attached before their values are assigned. This works because
                ' values are read only when the command executes.
                cmd.Parameters.AddRange(myparam)
            End If

            ' Each line casts K to OrderInfo, so any other argument throws InvalidCastException
            ' before the statement runs.
            myparam(0).Value = CType(K, OrderInfo).TianJiaRiQi
            myparam(1).Value = CType(K, OrderInfo).DingDanHao
            myparam(2).Value = CType(K, OrderInfo).BiaoMing
            myparam(3).Value = CType(K, OrderInfo).ZhangHao
            myparam(4).Value = CType(K, OrderInfo).DingDanZhuangTai

            ' True when at least one row was affected. The connection from AppStartup.dty must
            ' already be open, because ExecuteNonQuery does not open it.
            Return cmd.ExecuteNonQuery() > 0

        End Function


        ''' <summary>
        ''' Uses the same five parameter names and types as AddOrder; only the SQL text (20750)
        ''' differs. No key or XuHao is bound, so which rows change depends on that text and these
        ''' five values alone.
        ''' </summary>
        Public Shared Function ModifyOrder(ByVal K) As Boolean

            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim StrSQL As String
            Dim myparam() As MySql.Data.MySqlClient.MySqlParameter
            Dim MySqlcon As MySql.Data.MySqlClient.MySqlConnection

            StrSQL = ResourceStrings.GetString(20750)

            myparam = New MySql.Data.MySqlClient.MySqlParameter() {
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(15950), MySql.Data.MySqlClient.MySqlDbType.DateTime),
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(20714), MySql.Data.MySqlClient.MySqlDbType.VarChar),
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(20726), MySql.Data.MySqlClient.MySqlDbType.VarChar),
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14366), MySql.Data.MySqlClient.MySqlDbType.VarChar),
                New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(20736), MySql.Data.MySqlClient.MySqlDbType.VarChar)}

            MySqlcon = AppStartup.dty.GetMySqlConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(StrSQL, MySqlcon)

            If myparam IsNot Nothing Then
                cmd.Parameters.AddRange(myparam)
            End If

            myparam(0).Value = CType(K, OrderInfo).TianJiaRiQi
            myparam(1).Value = CType(K, OrderInfo).DingDanHao
            myparam(2).Value = CType(K, OrderInfo).BiaoMing
            myparam(3).Value = CType(K, OrderInfo).ZhangHao
            myparam(4).Value = CType(K, OrderInfo).DingDanZhuangTai

            Return cmd.ExecuteNonQuery() > 0

        End Function


        ''' <summary>
        ''' Every row matching the escaped key is affected, and the result is True whenever at least
        ''' one was.
        ''' </summary>
        Public Shared Function RemoveOrder(ByVal 关键字) As Boolean

            Dim StrSQL As String
            Dim MySqlcon As MySql.Data.MySqlClient.MySqlConnection
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand

            StrSQL = ResourceStrings.GetString(20902) & EscapeSql(关键字) & ResourceStrings.GetString(7784)
            MySqlcon = AppStartup.dty.GetMySqlConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(StrSQL, MySqlcon)

            Return cmd.ExecuteNonQuery() > 0

        End Function


        ''' <summary>
        ''' The column loop starts at 1, so ColumnNames(0) is left out of the select list, unlike
        ''' MapOrderByProperties, which starts at 0.
        ''' </summary>
        Public Shared Function QueryOrdersByFilter(K开始时间, K终止时间, 数据连接) As DataTable

            Dim 表名 As String = ""
            Dim Condition_StrSQL As String = ""
            Dim 字段 As String = ""
            Dim 字段上限 As Integer = OrderInfo.ColumnNames.Length - 1

            For i As Integer = 1 To 字段上限
                ' Separator 14678 follows every name but the last. With six column names, the
                ' upper bound is 5, and indices 1 to 4 get a separator while 5 does not, giving
                ' five names and four separators. With a single name, the loop does not run and
                ' the list is empty.
                If i <> 字段上限 Then
                    字段 = 字段 & OrderInfo.ColumnNames(i) & ResourceStrings.GetString(14678)
                Else
                    字段 = 字段 & OrderInfo.ColumnNames(i)
                End If
            Next

            ' The date bounds are built exactly as in GetOrdersByDateRange, with fragment 20960
            ' between the column list and the first date.
            Condition_StrSQL = ResourceStrings.GetString(14684) & 字段 & ResourceStrings.GetString(20960) & Format(CType(K开始时间, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(13974) & Format(CType(K终止时间, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(7784)
            表名 = ResourceStrings.GetString(13992)

            Return FillDataTable(Condition_StrSQL, 表名, 数据连接)
        End Function


        ''' <summary>
        ''' Same check as RecordExists, but on the caller's connection, which must be open and have
        ''' no other open reader.
        ''' </summary>
        Public Shared Function ReaderHasRows(ByVal 关键字, ByVal 数据连接) As Boolean

            Dim StrSQL As String
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader

            StrSQL = ResourceStrings.GetString(21024) & EscapeSql(关键字) & ResourceStrings.GetString(7784)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(StrSQL, CType(数据连接, MySql.Data.MySqlClient.MySqlConnection))
            reader = cmd.ExecuteReader()

            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If

        End Function


        Public Shared Function MapOrderByProperties(ByVal 关键字, ByVal 数据连接) As OrderInfo

            Dim K As New OrderInfo
            Dim 类型 As Type = GetType(OrderInfo)
            Dim 字段 As String = ""
            Dim 字段上限 As Integer = OrderInfo.ColumnNames.Length - 1

            ' Starts at 0 so that the reader positions line up with PropertyNames(j) in the loop
            ' below.
            For i As Integer = 0 To 字段上限
                If i <> 字段上限 Then
                    字段 = 字段 & OrderInfo.ColumnNames(i) & ResourceStrings.GetString(14678)
                Else
                    字段 = 字段 & OrderInfo.ColumnNames(i)
                End If
            Next

            Dim StrSQL As String = ResourceStrings.GetString(14684) & 字段 & ResourceStrings.GetString(21092) & EscapeSql(关键字) & ResourceStrings.GetString(7784)
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(StrSQL, CType(数据连接, MySql.Data.MySqlClient.MySqlConnection))
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader()

            If reader.Read() Then
                ' ColumnNames, PropertyNames and reader columns must match index for index. A name
                ' with no matching property makes GetProperty return Nothing and the call throw.
                ' SetValue gets the raw reader value, so DBNull or a mismatched type throws
                ' ArgumentException.
                For j As Integer = 0 To 字段上限
                    类型.GetProperty(OrderInfo.PropertyNames(j)).SetValue(K, reader.GetValue(j), Nothing)
                Next
                reader.Close()
                Return K
            Else
                reader.Close()
                Return K
            End If

        End Function


        ''' <summary>
        ''' Builds the column list and the placeholder list side by side from indices 1 up to the
        ''' upper bound. Each placeholder is fragment 14878 plus the column name, the same prefix
        ''' used for the parameter names below, so placeholders and parameters match by name.
        ''' </summary>
        Public Shared Function UpdateOrderFields(ByVal K, ByVal 数据连接) As Boolean

            Dim 字段 As String = ""
            Dim 参数 As String = ""
            Dim 字段上限 As Integer = OrderInfo.ColumnNames.Length - 1

            For i As Integer = 1 To 字段上限
                If i <> 字段上限 Then
                    字段 = 字段 & OrderInfo.ColumnNames(i) & ResourceStrings.GetString(14678)
                    参数 = 参数 & ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(i) & ResourceStrings.GetString(14678)
                Else
                    字段 = 字段 & OrderInfo.ColumnNames(i)
                    参数 = 参数 & ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(i)
                End If
            Next

            ' Fragment 14922 separates the column list from the placeholders, and 14944 closes the
            ' statement. No key is appended here.
            Dim StrSQL As String = ResourceStrings.GetString(21144) & 字段 & ResourceStrings.GetString(14922) & 参数 & ResourceStrings.GetString(14944)
            ' Upper bound 字段上限 - 1 gives 字段上限 slots, one per column 1 to 字段上限, stored at j - 1.
            ' For six names, that is slots 0 to 4 for columns 1 to 5.
            Dim myparam(字段上限 - 1) As MySql.Data.MySqlClient.MySqlParameter

            For j As Integer = 1 To 字段上限
                ' ColumnTypes(j) is compared with five type-name fragments to pick the DbType. A
                ' type matching none leaves that slot Nothing, and the later steps that use the
                ' slot then fail.
                If OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(14950) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.DateTime)
                ElseIf OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(13720) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                ElseIf OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(14958) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.Int32)
                ElseIf OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(14968) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.Decimal)
                ElseIf OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(14978) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.MediumBlob)
                End If
            Next

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(StrSQL, CType(数据连接, MySql.Data.MySqlClient.MySqlConnection))

            If myparam IsNot Nothing Then
                cmd.Parameters.AddRange(myparam)
            End If

            Dim 类型 As Type = GetType(OrderInfo)
            For n As Integer = 1 To 字段上限
                ' Values are read from K by reflection through PropertyNames(n), so K must be an
                ' OrderInfo, and PropertyNames must line up with ColumnNames for indices 1 and up.
                myparam(n - 1).Value = 类型.GetProperty(OrderInfo.PropertyNames(n)).GetValue(K, Nothing)
            Next

            ' True when at least one row was affected on the caller's connection.
            Return cmd.ExecuteNonQuery() > 0

        End Function


        ''' <summary>
        ''' Like UpdateOrderFields, it binds columns 1 onward through typed parameters, but also
        ''' appends the escaped key after fragment 16984.
        ''' </summary>
        Public Shared Function InsertOrderFields(ByVal K, ByVal 关键字, ByVal 数据连接) As Boolean

            Dim 字段 As String = ""
            Dim 字段上限 As Integer = OrderInfo.ColumnNames.Length - 1

            ' Each entry is the column name, fragment 14986, and the same name again, joined by
            ' 14678 except after the last. For columns 1 and 2, the shape is name1, 14986, name1,
            ' 14678, name2, 14986, name2.
            For i As Integer = 1 To 字段上限
                If i <> 字段上限 Then
                    字段 = 字段 & OrderInfo.ColumnNames(i) & ResourceStrings.GetString(14986) & OrderInfo.ColumnNames(i) & ResourceStrings.GetString(14678)
                Else
                    字段 = 字段 & OrderInfo.ColumnNames(i) & ResourceStrings.GetString(14986) & OrderInfo.ColumnNames(i)
                End If
            Next

            Dim StrSQL As String = ResourceStrings.GetString(21182) & 字段 & ResourceStrings.GetString(16984) & EscapeSql(关键字) & ResourceStrings.GetString(7784)
            Dim myparam(字段上限 - 1) As MySql.Data.MySqlClient.MySqlParameter

            ' Parameter creation and value binding repeat UpdateOrderFields exactly, so any change
            ' to the type mapping must be made in both places.
            For j As Integer = 1 To 字段上限
                If OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(14950) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.DateTime)
                ElseIf OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(13720) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                ElseIf OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(14958) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.Int32)
                ElseIf OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(14968) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.Decimal)
                ElseIf OrderInfo.ColumnTypes(j) = ResourceStrings.GetString(14978) Then
                    myparam(j - 1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceStrings.GetString(14878) & OrderInfo.ColumnNames(j), MySql.Data.MySqlClient.MySqlDbType.MediumBlob)
                End If
            Next

            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(StrSQL, CType(数据连接, MySql.Data.MySqlClient.MySqlConnection))

            If myparam IsNot Nothing Then
                cmd.Parameters.AddRange(myparam)
            End If

            Dim 类型 As Type = GetType(OrderInfo)
            For n As Integer = 1 To 字段上限
                myparam(n - 1).Value = 类型.GetProperty(OrderInfo.PropertyNames(n)).GetValue(K, Nothing)
            Next

            Return cmd.ExecuteNonQuery() > 0

        End Function


        ''' <summary>
        ''' Runs fragment 21224 with the escaped key on the caller's connection and reports whether
        ''' any row was affected.
        ''' </summary>
        Public Shared Function IsCommandAffected(ByVal 关键字, ByVal 数据连接) As Boolean

            Dim StrSQL As String
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand

            StrSQL = ResourceStrings.GetString(21224) & EscapeSql(关键字) & ResourceStrings.GetString(7784)
            cmd = New MySql.Data.MySqlClient.MySqlCommand(StrSQL, CType(数据连接, MySql.Data.MySqlClient.MySqlConnection))

            Return cmd.ExecuteNonQuery() > 0

        End Function


        ''' <summary>
        ''' Nothing becomes an empty string, so a missing key still yields well-formed
        ''' concatenation. CStr throws on values it cannot convert, such as DBNull.
        ''' </summary>
        Private Shared Function EscapeSql(ByVal 值) As String
            If 值 Is Nothing Then Return ""
            Dim 文本 As String = CStr(值)
            If 文本 Is Nothing Then Return ""
            ' MySqlHelper.EscapeString backslash-escapes quote and backslash characters in the
            ' text.
            Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(文本)
        End Function

    End Class
End Namespace
