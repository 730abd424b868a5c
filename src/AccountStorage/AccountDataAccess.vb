Imports MySql.Data.MySqlClient

Namespace AccountStorage
    Friend Class AccountDataAccess
        ''**************************************************
        ''*函数名称：QueryRecordsByDateRange
        ''*功能说明：按日期范围查询数据
        ''*参数说明：st：开始日期控件
        ''*          et：结束日期控件
        ''*返回值 ：查询到的数据表
        ''*************************************************
        Public Shared Function QueryRecordsByDateRange(ByVal st As Object, ByVal et As Object) As DataTable
            ' Builds the query text by placing the two pickers' values between fixed SQL
            ' fragments, then hands the text to FillTableFromQuery. Both values are formatted with
            ' the same pattern resource, so both bounds are written in one textual form. st and et
            ' must be DateTimePicker controls; otherwise the CType calls throw
            ' InvalidCastException before any SQL is built.
            Dim ds As DataTable
            Dim strSelect, strSQL1 As String
            Dim Connection As MySqlConnection
            ' The connection comes from App.AppStartup.dty and is used as it is. No method in this
            ' class opens, closes or disposes a connection, so it must already be ready for
            ' commands when the call is made.
            Connection = App.AppStartup.dty.GetMySqlConnection()
            ' The resource at index 7784 ends every spliced SQL string in this class. It always
            ' follows the last inserted value.
            strSQL1 = Resources2.ResourceStrings.ahak(18338) & Format(CType(st, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(13974) & Format(CType(et, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(7784)
            ' strSelect is not SQL. FillTableFromQuery uses it as the name of the table to fill
            ' and then to fetch back.
            strSelect = Resources2.ResourceStrings.ahak(13992)
            ds = FillTableFromQuery(strSQL1, strSelect, Connection)
            Return ds
        End Function

        ''**************************************************
        ''*函数名称：FillTableFromQuery
        ''*功能说明：Adapter方法，返回DataTable
        ''*参数说明：SQL：查询语句
        ''*          SQL2：数据表名称
        ''*          Connection：数据链接
        ''*返回值 ：DataTable：查询到的数据表
        ''*************************************************
        Public Shared Function FillTableFromQuery(ByVal SQL As Object, ByVal SQL2 As Object, ByVal Connection As Object) As DataTable
            ' Runs any SELECT text through a MySqlDataAdapter into a fresh DataSet and returns the
            ' table named by SQL2. SQL is converted with CStr and the connection with CType, so a
            ' non-string query or a non-MySqlConnection argument fails at this point.
            Dim myDataAdapter As New MySqlDataAdapter()
            Dim myDataSet As New DataSet()
            ' This empty table is only a placeholder. It is replaced on success and never returned
            ' if Fill throws.
            Dim dt As DataTable = New DataTable
            Dim strSQL As String = CStr(SQL)
            Dim myCommand As New MySqlCommand(strSQL, CType(Connection, MySqlConnection))
            Try
                myDataAdapter.SelectCommand = myCommand
                ' Fill places the rows in a table named by SQL2 inside myDataSet. Because the
                ' DataSet is new on every call, the table holds only this query's rows. The lookup
                ' on the next line must use the same name to find it.
                myDataAdapter.Fill(myDataSet, CStr(SQL2))
                dt = myDataSet.Tables(CStr(SQL2))
                Return dt
            Catch ex As Exception
                ' A bare Throw rethrows the adapter's exception with its stack trace kept, so
                ' callers see the original database error. The block adds no handling of its own.
                Throw
            End Try
        End Function

        ''**************************************************
        ''*函数名称：CheckRecordExists
        ''*功能说明：判断是否存在数据
        ''*参数说明：dt：查询参数
        ''*返回值 ：布尔值
        ''*************************************************
        Public Shared Function CheckRecordExists(ByVal dt As Object) As Boolean
            ' Tests whether a query finds anything. The single value is escaped with
            ' MySqlHelper.EscapeString and placed between fixed fragments, and the result is True
            ' only if the reader yields a first row.
            Dim Returnck As Boolean
            Dim Connection As MySqlConnection
            Dim mycommand As MySqlCommand
            Dim myreader As MySqlDataReader
            Dim SQL As String
            Dim hasrows As Boolean = False
            Connection = App.AppStartup.dty.GetMySqlConnection()
            SQL = Resources2.ResourceStrings.ahak(18452) & MySqlHelper.EscapeString(CStr(dt)) & Resources2.ResourceStrings.ahak(7784)
            mycommand = New MySqlCommand(SQL, Connection)
            ' A MySqlConnection allows only one open reader at a time. Each branch below closes
            ' the reader before returning so later commands on the shared connection can run.
            myreader = mycommand.ExecuteReader
            ' Only the first row is fetched, so the number of matches doesn't matter. Zero rows
            ' gives False, and one row or five rows both give True.
            hasrows = myreader.Read
            If hasrows Then
                myreader.Close()
                Returnck = True
                Return Returnck
            Else
                myreader.Close()
                Returnck = False
                Return Returnck
            End If
        End Function

        ''**************************************************
        ''*函数名称：LoadAccountRecord
        ''*功能说明：获取数据集合
        ''*参数说明：nCurID：查询参数
        ''*返回值 ：aw.AccountCredentials
        ''*************************************************
        Public Shared Function LoadAccountRecord(ByVal nCurID As Object) As aw.AccountCredentials
            ' A new default aw.AccountCredentials is returned even when no row matches. Callers
            ' can only tell "not found" by looking at its property values.
            Dim ret As New aw.AccountCredentials
            Dim Connection As MySqlConnection
            Dim mycommand As MySqlCommand
            Dim myreader As MySqlDataReader
            Dim SQL As String
            Dim b As Boolean = False
            Connection = App.AppStartup.dty.GetMySqlConnection()
            ' nCurID is converted to text and escaped before it is placed between the query
            ' fragments, so the key reaches the server as part of the SQL string.
            SQL = Resources2.ResourceStrings.ahak(18512) & MySqlHelper.EscapeString(CStr(nCurID)) & Resources2.ResourceStrings.ahak(7784)
            mycommand = New MySqlCommand(SQL, Connection)
            myreader = mycommand.ExecuteReader
            b = myreader.Read
            ' With no row, the reader is closed and the untouched default instance is returned.
            If Not (b) Then
                myreader.Close()
                Return ret
            End If
            ' Columns are read by position, so the query's column order must be XuHao, ZhuCeRiQi,
            ' DaoQiRiQi, ZhangHao, MiMa, YouXiang. Column 0 goes through CInt and the rest through
            ' CStr. A DBNull in any of them throws InvalidCastException, and the Finally block
            ' still closes the reader before the exception leaves.
            Try
                ret.XuHao = CInt(myreader.GetValue(0))
                ret.ZhuCeRiQi = CStr(myreader.GetValue(1))
                ret.DaoQiRiQi = CStr(myreader.GetValue(2))
                ret.ZhangHao = CStr(myreader.GetValue(3))
                ret.MiMa = CStr(myreader.GetValue(4))
                ret.YouXiang = CStr(myreader.GetValue(5))
            Finally
                myreader.Close()
            End Try
            Return ret
        End Function

        ''**************************************************
        ''*函数名称：InsertAccountRecord
        ''*功能说明：插入数据
        ''*参数说明：w：aw.AccountCredentials
        ''*返回值 ：布尔真假
        ''*************************************************
        Public Shared Function InsertAccountRecord(ByVal w As Object) As Boolean
            ' Writes one record through five named VarChar parameters. The SQL resource must use
            ' the same parameter names, and XuHao is not sent.
            Dim SQL As String
            SQL = Resources2.ResourceStrings.ahak(18610)
            Dim parameters As MySqlParameter()
            ' Parameter positions 0 to 4 are paired below with ZhuCeRiQi, DaoQiRiQi, ZhangHao,
            ' MiMa and YouXiang. Reordering this array without reordering the assignments would
            ' store values in the wrong columns.
            parameters = New MySqlParameter() {New MySqlParameter(Resources2.ResourceStrings.ahak(17526), MySqlDbType.VarChar), New MySqlParameter(Resources2.ResourceStrings.ahak(18746), MySqlDbType.VarChar), New MySqlParameter(Resources2.ResourceStrings.ahak(14366), MySqlDbType.VarChar), New MySqlParameter(Resources2.ResourceStrings.ahak(18760), MySqlDbType.VarChar), New MySqlParameter(Resources2.ResourceStrings.ahak(18770), MySqlDbType.VarChar)}
            Dim Connection As MySqlConnection
            Connection = App.AppStartup.dty.GetMySqlConnection()
            Dim mycommand As MySqlCommand
            mycommand = New MySqlCommand(SQL, Connection)
            ' parameters was just set to a five-element array, so this check always passes.
            If parameters IsNot Nothing Then
                mycommand.Parameters.AddRange(parameters)
            End If
            ' Values are set after AddRange. This still works because the command's collection
            ' holds these same parameter objects. If w is not an aw.AccountCredentials, the cast
            ' throws before anything runs.
            Dim rec As aw.AccountCredentials = CType(w, aw.AccountCredentials)
            parameters(0).Value = rec.ZhuCeRiQi
            parameters(1).Value = rec.DaoQiRiQi
            parameters(2).Value = rec.ZhangHao
            parameters(3).Value = rec.MiMa
            parameters(4).Value = rec.YouXiang
            ' ExecuteNonQuery returns the affected-row count. Any positive count gives True and
            ' zero gives False.
            If mycommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''**************************************************
        ''*函数名称：UpdateAccountRecord
        ''*功能说明：更新数据
        ''*参数说明：w：aw.AccountCredentials
        ''*返回值 ：布尔真假
        ''*************************************************
        Public Shared Function UpdateAccountRecord(ByVal w As Object) As Boolean
            ' Binds the same five parameters in the same order as InsertAccountRecord; only the
            ' SQL resource differs. XuHao is not bound, so which rows change depends only on the
            ' SQL text and these five values.
            Dim SQL As String
            SQL = Resources2.ResourceStrings.ahak(18780)
            Dim parameters As MySqlParameter()
            parameters = New MySqlParameter() {New MySqlParameter(Resources2.ResourceStrings.ahak(17526), MySqlDbType.VarChar), New MySqlParameter(Resources2.ResourceStrings.ahak(18746), MySqlDbType.VarChar), New MySqlParameter(Resources2.ResourceStrings.ahak(14366), MySqlDbType.VarChar), New MySqlParameter(Resources2.ResourceStrings.ahak(18760), MySqlDbType.VarChar), New MySqlParameter(Resources2.ResourceStrings.ahak(18770), MySqlDbType.VarChar)}
            Dim Connection As MySqlConnection
            Connection = App.AppStartup.dty.GetMySqlConnection()
            Dim mycommand As MySqlCommand
            mycommand = New MySqlCommand(SQL, Connection)
            If parameters IsNot Nothing Then
                mycommand.Parameters.AddRange(parameters)
            End If
            Dim rec As aw.AccountCredentials = CType(w, aw.AccountCredentials)
            parameters(0).Value = rec.ZhuCeRiQi
            parameters(1).Value = rec.DaoQiRiQi
            parameters(2).Value = rec.ZhangHao
            parameters(3).Value = rec.MiMa
            parameters(4).Value = rec.YouXiang
            If mycommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''**************************************************
        ''*函数名称：DeleteAccountRecord
        ''*功能说明：删除数据
        ''*参数说明：w：查询参数
        ''*返回值 ：布尔真假
        ''*************************************************
        Public Shared Function DeleteAccountRecord(ByVal w As Object) As Boolean
            Dim SQL As String
            ' The key is converted to text and escaped before it is spliced in. Deleting a key
            ' that matches nothing returns False rather than throwing.
            SQL = Resources2.ResourceStrings.ahak(18924) & MySqlHelper.EscapeString(CStr(w)) & Resources2.ResourceStrings.ahak(7784)
            Dim Connection As MySqlConnection
            Connection = App.AppStartup.dty.GetMySqlConnection()
            Dim mycommand As MySqlCommand
            mycommand = New MySqlCommand(SQL, Connection)
            If mycommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''**************************************************
        ''*函数名称：QueryAccountsByFilter
        ''*功能说明：按日期范围查询数据表
        ''*参数说明：st：开始日期控件
        ''*          et：结束日期控件
        ''*          Connection：数据链接
        ''*返回值 ：DataTable：查询到的数据表
        ''*************************************************
        Public Shared Function QueryAccountsByFilter(ByVal st As Object, ByVal et As Object, ByVal Connection As Object) As DataTable
            ' Performs the same date-range query as QueryRecordsByDateRange, but with an explicit
            ' column list built from fio and with the caller's connection instead of the shared
            ' one.
            Dim ds As DataTable
            Dim strSelect As String = ""
            Dim strSQL2 As String = ""
            Dim strWhere2 As String = ""
            ' Length is the last index of fio. The loop starts at 1, so fio(0) is left out of the
            ' list. For a fio of four names, Length is 3 and the list is fio(1), separator,
            ' fio(2), separator, fio(3), with no trailing separator. If fio has one name, the loop
            ' doesn't run and the list is empty.
            Dim Length As Integer = aw.AccountCredentials.fio.Length - 1
            For i As Integer = 1 To Length
                If i <> Length Then
                    strWhere2 = strWhere2 & aw.AccountCredentials.fio(i) & Resources2.ResourceStrings.ahak(14678)
                Else
                    strWhere2 = strWhere2 & aw.AccountCredentials.fio(i)
                End If
            Next
            ' Uses the same pattern and the same between-bounds fragment as
            ' QueryRecordsByDateRange, so both queries write dates the same way.
            strSQL2 = Resources2.ResourceStrings.ahak(14684) & strWhere2 & Resources2.ResourceStrings.ahak(18978) & Format(CType(st, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(13974) & Format(CType(et, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(7784)
            strSelect = Resources2.ResourceStrings.ahak(13992)
            ds = FillTableFromQuery(strSQL2, strSelect, Connection)
            Return ds
        End Function

        ''**************************************************
        ''*函数名称：HasMatchingRecord
        ''*功能说明：查询是否存在匹配数据
        ''*参数说明：strW：查询参数
        ''*          Connection1：数据链接
        ''*返回值 ：布尔真假
        ''*************************************************
        Public Shared Function HasMatchingRecord(ByVal strW As Object, ByVal Connection1 As Object) As Boolean
            ' Works like CheckRecordExists, but with a different query resource and the connection
            ' the caller passes. It needs the same rule of one open reader per connection.
            Dim ret As Boolean
            Dim Mycommand As MySqlCommand
            Dim MyReader As MySqlDataReader
            Dim s As String
            Dim hasrows As Boolean = False
            s = Resources2.ResourceStrings.ahak(19038) & MySqlHelper.EscapeString(CStr(strW)) & Resources2.ResourceStrings.ahak(7784)
            Mycommand = New MySqlCommand(s, CType(Connection1, MySqlConnection))
            MyReader = Mycommand.ExecuteReader
            hasrows = MyReader.Read
            If hasrows Then
                MyReader.Close()
                ret = True
            Else
                MyReader.Close()
                ret = False
            End If
            Return ret
        End Function

        ''**************************************************
        ''*函数名称：LoadAccountByKey
        ''*功能说明：查询并按属性赋值
        ''*参数说明：strw：查询参数
        ''*          connection1：数据链接
        ''*返回值 ：实体类aw.AccountCredentials
        ''*************************************************
        Public Shared Function LoadAccountByKey(ByVal strw As Object, ByVal connection1 As Object) As aw.AccountCredentials
            ' Reads one record generically. It selects every fio column, starting from index 0
            ' unlike the insert and update builders, and copies column i of the first row into the
            ' property whose name is fip(i), using reflection.
            Dim return1 As New aw.AccountCredentials
            Dim SelfType As Type
            Dim strWhere2 As String
            Dim Length As Integer
            Dim s As String
            Dim Mycommand As MySqlCommand
            Dim MyReader As MySqlDataReader
            Dim b As Boolean
            SelfType = GetType(aw.AccountCredentials)
            strWhere2 = ""
            Length = aw.AccountCredentials.fio.Length - 1
            For i As Integer = 0 To Length
                If i <> Length Then
                    strWhere2 = strWhere2 & aw.AccountCredentials.fio(i) & Resources2.ResourceStrings.ahak(14678)
                Else
                    strWhere2 = strWhere2 & aw.AccountCredentials.fio(i)
                End If
            Next
            ' strw is converted with CStr and placed between the 19098 and 7784 fragments.
            s = Resources2.ResourceStrings.ahak(14684) & strWhere2 & Resources2.ResourceStrings.ahak(19098) & CStr(strw) & Resources2.ResourceStrings.ahak(7784)
            Mycommand = New MySqlCommand(s, CType(connection1, MySqlConnection))
            MyReader = Mycommand.ExecuteReader
            b = MyReader.Read
            ' With no row, the reader is closed and a default instance is returned, the same as in
            ' LoadAccountRecord.
            If Not (b) Then
                MyReader.Close()
                Return return1
            End If
            ' Reader column i matches fio(i) because the select list was built in that order. fip
            ' must have at least as many entries as fio, and each entry must name a writable
            ' property. A missing name makes GetProperty return Nothing and the call throw. A
            ' value whose type the property can't take makes SetValue throw.
            For i As Integer = 0 To Length
                SelfType.GetProperty(aw.AccountCredentials.fip(i)).SetValue(return1, MyReader.GetValue(i), Nothing)
            Next
            MyReader.Close()
            Return return1
        End Function

        ''**************************************************
        ''*函数名称：BuildSqlParameters
        ''*功能说明：按属性生成参数并插入数据
        ''*参数说明：arr：含有数据的实体类
        ''*          dbConn1：数据库链接
        ''*返回值 ：布尔值
        ''*************************************************
        Public Shared Function BuildSqlParameters(ByVal arr As Object, ByVal dbConn1 As Object) As Boolean
            ' Generic insert. It builds a field list and a placeholder list from fio(1) to
            ' fio(Length), creates one typed parameter per field based on fiq, fills the values by
            ' reflection through fip, and executes the insert. fio, fiq and fip must line up index
            ' by index.
            Dim strFields As String = ""
            Dim strValues As String = ""
            Dim Length As Integer = aw.AccountCredentials.fio.Length - 1
            ' For a fio of {a, b, c}, Length is 2. The field list becomes b, separator, c, and
            ' each placeholder is the prefix resource 14878 joined to the same name. fio(0) never
            ' appears.
            For i As Integer = 1 To Length
                If i <> Length Then
                    strFields = strFields & aw.AccountCredentials.fio(i) & Resources2.ResourceStrings.ahak(14678)
                    strValues = strValues & Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i) & Resources2.ResourceStrings.ahak(14678)
                Else
                    strFields = strFields & aw.AccountCredentials.fio(i)
                    strValues = strValues & Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i)
                End If
            Next
            Dim SQL As String = Resources2.ResourceStrings.ahak(19142) & strFields & Resources2.ResourceStrings.ahak(14922) & strValues & Resources2.ResourceStrings.ahak(14944)
            ' In VB the bound is the upper index, so Length - 1 gives Length slots. Field i goes
            ' into slot i - 1.
            Dim parameters As MySqlParameter() = New MySqlParameter(Length - 1) {}
            For i As Integer = 1 To Length
                ' Each fiq(i) for i of 1 or more must equal one of the five type resources here.
                ' If it matches none, its slot stays Nothing and the later AddRange or value
                ' assignment fails on it.
                If aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(14950) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.DateTime)
                ElseIf aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(13720) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.VarChar)
                ElseIf aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(14958) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.Int32)
                ElseIf aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(14968) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.Decimal)
                ElseIf aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(14978) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.MediumBlob)
                End If
            Next
            Dim mycommand As MySqlCommand = New MySqlCommand(SQL, CType(dbConn1, MySqlConnection))
            ' The array is always created just above, so this check always passes.
            If parameters IsNot Nothing Then
                mycommand.Parameters.AddRange(parameters)
            End If
            Dim SelfType As Type = GetType(aw.AccountCredentials)
            For i As Integer = 1 To Length
                ' Values are read after AddRange into the same parameter objects. arr must be an
                ' instance that has the properties named in fip, or GetValue throws.
                parameters(i - 1).Value = SelfType.GetProperty(aw.AccountCredentials.fip(i)).GetValue(arr, Nothing)
            Next
            ' Returns True when the server reports at least one inserted row.
            If mycommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''**************************************************
        ''*函数名称：BuildUpdateParameters
        ''*功能说明：按属性生成参数并更新数据
        ''*参数说明：arr：含有数据的实体类
        ''*          strKey：条件值
        ''*          dbConn1：数据库链接
        ''*返回值 ：布尔值
        ''*************************************************
        Public Shared Function BuildUpdateParameters(ByVal arr As Object, ByVal strKey As Object, ByVal dbConn1 As Object) As Boolean
            ' Generic update. The SET list pairs each fio(i), for i from 1, with resource 14986
            ' and the same name. The escaped strKey follows resource 15036 and picks the rows.
            ' fio(0) is not in the list, so this call never assigns it.
            Dim strSet As String = ""
            Dim Length As Integer = aw.AccountCredentials.fio.Length - 1
            For i As Integer = 1 To Length
                If i <> Length Then
                    strSet = strSet & aw.AccountCredentials.fio(i) & Resources2.ResourceStrings.ahak(14986) & aw.AccountCredentials.fio(i) & Resources2.ResourceStrings.ahak(14678)
                Else
                    strSet = strSet & aw.AccountCredentials.fio(i) & Resources2.ResourceStrings.ahak(14986) & aw.AccountCredentials.fio(i)
                End If
            Next
            Dim SQL As String = Resources2.ResourceStrings.ahak(19176) & strSet & Resources2.ResourceStrings.ahak(15036) & MySqlHelper.EscapeString(CStr(strKey)) & Resources2.ResourceStrings.ahak(7784)
            ' Parameter slots, types and values follow the same rules as BuildSqlParameters. Field
            ' i goes into slot i - 1, and fiq(i) must match one of the five type resources.
            Dim parameters As MySqlParameter() = New MySqlParameter(Length - 1) {}
            For i As Integer = 1 To Length
                If aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(14950) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.DateTime)
                ElseIf aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(13720) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.VarChar)
                ElseIf aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(14958) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.Int32)
                ElseIf aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(14968) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.Decimal)
                ElseIf aw.AccountCredentials.fiq(i) = Resources2.ResourceStrings.ahak(14978) Then
                    parameters(i - 1) = New MySqlParameter(Resources2.ResourceStrings.ahak(14878) & aw.AccountCredentials.fio(i), MySqlDbType.MediumBlob)
                End If
            Next
            Dim mycommand As MySqlCommand = New MySqlCommand(SQL, CType(dbConn1, MySqlConnection))
            If parameters IsNot Nothing Then
                mycommand.Parameters.AddRange(parameters)
            End If
            Dim SelfType As Type = GetType(aw.AccountCredentials)
            For i As Integer = 1 To Length
                parameters(i - 1).Value = SelfType.GetProperty(aw.AccountCredentials.fip(i)).GetValue(arr, Nothing)
            Next
            ' True when at least one row was affected. A key that matches nothing gives False.
            If mycommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''**************************************************
        ''*函数名称：CheckAccountExists
        ''*功能说明：按条件执行语句
        ''*参数说明：strw：条件值
        ''*          Connection1：数据库链接
        ''*返回值 ：布尔值
        ''*************************************************
        Public Shared Function CheckAccountExists(ByVal strw As Object, ByVal Connection1 As Object) As Boolean
            ' Executes the text built from resource 19214 and the escaped strw with
            ' ExecuteNonQuery, not a reader. The result is the affected-row count, and any
            ' positive count returns True.
            Dim s As String
            Dim Mycommand As MySqlCommand
            s = Resources2.ResourceStrings.ahak(19214) & MySqlHelper.EscapeString(CStr(strw)) & Resources2.ResourceStrings.ahak(7784)
            Mycommand = New MySqlCommand(s, CType(Connection1, MySqlConnection))
            If Mycommand.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class
End Namespace
