' Looks up, checks and edits advertisement rows in an Access database through OLE DB, as a set of
' shared functions that keep no fields and share no state. The array readers copy the first column
' of each matching Advertisement row into a caller's ByRef String array and report whether
' anything matched. The existence checks read a single row. The table loaders build a SQL string
' and a value list and pass them to the private LoadDataTable, which fills a new DataSet through
' an adapter. CheckAd rows move to and from a SessionDefaults object by fixed column and parameter
' positions. Every command binds its parameters by the order they are added, because OLE DB text
' commands ignore parameter names.
Imports System.Data.OleDb
Imports App.Settings

Namespace Tokens
''' <summary>
''' Data access for the Advertisement and CheckAd tables of the Access database. Every method takes
''' its connection from App.AppStartup.Database.GetOleDbConnection() and none of them closes or
''' disposes it. ExecuteReader and ExecuteNonQuery need that connection to be open already. Readers
''' are closed before each normal return. Only LoadDataTable catches errors; every other failure
''' reaches the caller as an exception.
''' </summary>
Friend Class DataAccess15


    '用户登录查询出广告卡SQL
    Public Shared Function TryReadRow(ByRef kxyx() As String) As Boolean
        ' Collects the first column of every active Advertisement row whose ADCode starts with "B"
        ' into kxyx and returns True when there is at least one. With no match the array is left
        ' exactly as the caller passed it.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim i As Long
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        ' Status=true keeps only rows whose flag is set, and LEFT(ADCode,1)='B' limits the result
        ' to codes with leading letter B, the prefix filter most queries here repeat.
        mysqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and Status=true;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        mysqlreader = mycommand.ExecuteReader
        ' i counts the rows read and doubles as the array index, so slot 0 is never written. Three
        ' rows give an array of length 4 with values in kxyx(1) through kxyx(3), so callers must
        ' start reading at index 1.
        i = 0
        ' HasRows answers before any Read, so the loop runs only when there is something to copy,
        ' and isok follows that answer.
        hasrows = mysqlreader.HasRows
        If hasrows = True Then
            Do While mysqlreader.Read
                i = i + 1
                ' ReDim Preserve allocates a new array one slot larger for each row and copies the
                ' old contents, so the copying grows with the rows already read; it also accepts a
                ' caller array that is Nothing.
                ReDim Preserve kxyx(0 To i)
                ' GetValue(0) is the first column in the table's own column order, not a named
                ' column, so reordering Advertisement columns changes what lands in the array.
                kxyx(i) = mysqlreader.GetValue(0)
            Loop
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function


    Public Shared Function TryReadRecordPair(ByRef kxyx() As String, ByVal adcode As Object, ByVal opentime As Object) As Boolean
        ' Same array contract as TryReadRow, further narrowed to rows whose code differs from
        ' adcode and whose OpenTime is earlier than opentime.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim i As Long
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from Advertisement where LEFT(ADCode, 1) = 'B' and Status = true and ADCode<>? and OpenTime<?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        ' OLE DB fills the "?" placeholders in the order parameters are added, so this one fills
        ' ADCode<>? and the next fills OpenTime<?; swapping the two lines swaps the values. A
        ' Nothing code is sent as an empty string.
        mycommand.Parameters.AddWithValue("?", If(CStr(adcode), ""))
        ' CDate throws an InvalidCastException before the query runs if opentime cannot be read as
        ' a date, and that exception reaches the caller.
        mycommand.Parameters.AddWithValue("?", CDate(opentime))
        mysqlreader = mycommand.ExecuteReader
        i = 0
        hasrows = mysqlreader.HasRows
        If hasrows = True Then
            Do While mysqlreader.Read
                i = i + 1
                ReDim Preserve kxyx(0 To i)
                kxyx(i) = mysqlreader.GetValue(0)
            Loop
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function

    Public Shared Function TryReadNamedRecord(ByRef kxyx() As String, ByVal period As Object, ByVal adcode As Object) As Boolean
        ' Returns codes of active B rows other than adcode whose Period lies strictly between -1
        ' and period. For period 5, a Period of 0, 1.5 or 4 qualifies but -1 or 5 does not; rows
        ' with Period -1 are the ones TryReadBatch reads.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim i As Long
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from Advertisement where Period<? and Period > - 1 and Status = true and LEFT(ADCode, 1) = 'B' and ADCode<>?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        ' CDbl throws if period is not numeric. The binding order, period first and then adcode,
        ' follows the placeholder order in the SQL.
        mycommand.Parameters.AddWithValue("?", CDbl(period))
        mycommand.Parameters.AddWithValue("?", If(CStr(adcode), ""))
        mysqlreader = mycommand.ExecuteReader
        i = 0
        hasrows = mysqlreader.HasRows
        If hasrows = True Then
            Do While mysqlreader.Read
                i = i + 1
                ReDim Preserve kxyx(0 To i)
                kxyx(i) = mysqlreader.GetValue(0)
            Loop
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function

    Public Shared Function TryReadSequence(ByRef kxyx() As String, ByVal period As Object, ByVal adcode As Object) As Boolean
        ' Like TryReadNamedRecord, except that Period must equal period exactly. Because of
        ' Period>-1, a negative period argument, -1 included, can match no row and always yields
        ' False.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim i As Long
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from Advertisement where Period=? and Period>-1 and Status=true and LEFT(ADCode,1)='B' and ADCode<>?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", CDbl(period))
        mycommand.Parameters.AddWithValue("?", If(CStr(adcode), ""))
        mysqlreader = mycommand.ExecuteReader
        i = 0
        hasrows = mysqlreader.HasRows
        If hasrows = True Then
            Do While mysqlreader.Read
                i = i + 1
                ReDim Preserve kxyx(0 To i)
                kxyx(i) = mysqlreader.GetValue(0)
            Loop
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function

    Public Shared Function TryReadBatch(ByRef kxyx() As String, ByVal opentime As Object, ByVal adcode As Object) As Boolean
        ' Returns codes of active B rows whose Period is -1, the value both period-based readers
        ' exclude, and whose OpenTime precedes opentime, leaving out the row that carries adcode.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim i As Long
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        ' The subquery supplies a single ID, so adcode has to identify exactly one Advertisement
        ' row. If none matches, the subquery yields NULL, ID <> NULL is never true and the method
        ' returns False. If several match, Access raises an error.
        mysqlstr = "select * from Advertisement where LEFT(ADCode, 1) = 'B' and Period = -1 and Status = true and OpenTime<? and ID <> (select ID from Advertisement where ADCode=?);"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        ' Here the order is opentime first and then adcode, the reverse of TryReadRecordPair,
        ' because the placeholders appear in that order in this SQL.
        mycommand.Parameters.AddWithValue("?", CDate(opentime))
        mycommand.Parameters.AddWithValue("?", If(CStr(adcode), ""))
        mysqlreader = mycommand.ExecuteReader
        i = 0
        hasrows = mysqlreader.HasRows
        If hasrows = True Then
            Do While mysqlreader.Read
                i = i + 1
                ReDim Preserve kxyx(0 To i)
                kxyx(i) = mysqlreader.GetValue(0)
            Loop
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function

    '给广告日期要现有多少就查多少
    Public Shared Function LoadDefaultTable() As DataTable
        ' Builds a one-column table of the distinct OpenTime values among CheckAd rows with B
        ' codes. GROUP BY collapses duplicates, and with no ORDER BY the rows come back in
        ' whatever order the provider returns them.
        Dim ad As DataTable
        Dim myconnectstring As OleDbConnection
        Dim tablename As String
        Dim s As String
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        s = "select OpenTime from CheckAd where LEFT(ADCode,1)='B' group by OpenTime;"
        tablename = "table"

        ' Uses the public three-argument LoadDataTable, which binds no values, because this SQL
        ' has no placeholders.
        ad = LoadDataTable(s, tablename, myconnectstring)

        Return ad
    End Function


    '普通用户登录查询广告卡查SQL
    Public Shared Function LoadTableByFilter(ByVal kxyx As Object) As DataTable
        ' The value is wrapped in % wildcards, so LIKE matches it anywhere in OpenTime: kxyx "12"
        ' returns every B row whose OpenTime contains "12" in any position. LoadTableByGroup runs
        ' the same query.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的

        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and OpenTime like ?;"
        tablename = "table"
        ' If kxyx is Nothing, CStr yields Nothing and the concatenation gives "%%", which matches
        ' every row whose OpenTime is not null.
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})

        Return ad
    End Function

    '取自增ID
    Public Shared Function LoadTableByCode(ByVal kxyx As Object) As DataTable
        ' Returns a table with at most one row: the ADCode of the Advertisement row with the
        ' highest id among codes whose first character equals kxyx. LEFT(ADCode,1) is never longer
        ' than one character, so a longer kxyx such as "BX" gives an empty table.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的

        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        '广告卡自动生成增加设备
        sqlstr = "select Top 1 ADCode from Advertisement where LEFT(ADCode,1)=? Order by id DESC"
        tablename = "table"

        ' The leading letter is a bound parameter here rather than the literal 'B' used elsewhere,
        ' so the same query serves any code prefix.
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {If(CStr(kxyx), "")})

        Return ad
    End Function

    Public Shared Function LoadTableByName(ByVal kxyx As Object) As DataTable
        ' Runs the same SQL with the same parameter as LoadTableByCode, so both return the latest
        ' ADCode for a given one-letter prefix.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的

        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        '广告卡自动生成增加设备
        sqlstr = "select Top 1 ADCode from Advertisement where LEFT(ADCode,1)=? Order by id DESC"
        tablename = "table"

        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {If(CStr(kxyx), "")})

        Return ad
    End Function

    Public Shared Function LoadTableByDate(ByVal kxyx As Object) As DataTable
        ' Substring search over ADCode among B rows. For example, kxyx "05" returns every B code
        ' containing "05". LoadTableByRange runs the identical query.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and ADCode like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function

    Public Shared Function LoadTableByOwner(ByVal kxyx As Object) As DataTable
        ' Searches AdContent for the substring and, unlike the neighbouring loaders, applies no B
        ' prefix filter, so rows with any code prefix can come back.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where AdContent like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function

    '普通用户查自己的广告卡内容
    Public Shared Function TryLoadStatusRows(ByVal kxyx As Object) As Boolean
        ' Reports whether any Advertisement row, whatever its code prefix, has items equal to
        ' kxyx. One Read is enough: the method returns True after the first row without reading
        ' the rest.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from Advertisement where items=?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", If(CStr(kxyx), ""))
        mysqlreader = mycommand.ExecuteReader
        ' Read returns True only if it actually fetched a row, so it serves as the existence test
        ' that HasRows provides in the array readers.
        hasrows = mysqlreader.Read
        If hasrows = True Then
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function

    Public Shared Function LoadTableByStatus(ByVal kxyx As Object) As DataTable
        ' Substring search over AdPrice among B rows. The LIKE works on the column's text, so "5"
        ' matches any price whose text contains a 5.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and AdPrice like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function

    Public Shared Function LoadTableByRange(ByVal kxyx As Object) As DataTable
        ' Same SQL as LoadTableByDate: a substring search over ADCode among B rows.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and ADCode like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function

    Public Shared Function LoadTableByGroup(ByVal kxyx As Object) As DataTable
        ' Same SQL as LoadTableByFilter: a substring search over OpenTime among B rows.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and OpenTime like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function

    Public Shared Function LoadTableByType(ByVal kxyx As Object) As DataTable
        ' Substring search over Period among B rows. The match is on text, not on value, so kxyx
        ' "1" also matches 10, 21 or -1.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and Period like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function
    '返回真表示不允许，返回假表示可以
    Public Shared Function TryReadEntries(ByVal kxyx As Object) As Boolean
        ' Becomes True once any B row has an ADCode exactly equal to kxyx. The comparison is
        ' exact, not LIKE, so "B1" does not match "B10".
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and ADCode=?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", If(CStr(kxyx), ""))
        mysqlreader = mycommand.ExecuteReader
        hasrows = mysqlreader.Read
        If hasrows = True Then
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok

    End Function
    Public Shared Function LoadTableByRegion(ByVal kxyx As Object) As DataTable
        ' Exact match on items with no B prefix filter; it returns the rows whose existence
        ' TryLoadStatusRows tests.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的

        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        '精确查询
        sqlstr = "select * from Advertisement where items = ?;"
        tablename = "table"

        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {If(CStr(kxyx), "")})
        Return ad

    End Function

    Public Shared Function LoadTableByCategory(ByVal kxyx As Object) As DataTable
        ' Substring search over Status among B rows. Here Status is compared as text, whereas the
        ' array readers test Status=true.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and Status like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function

    Public Shared Function LoadTableByPeriod(ByVal kxyx As Object) As DataTable
        ' Substring search over ReleaseTime among B rows, built the same way as the other wildcard
        ' loaders.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and ReleaseTime like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function

    Public Shared Function LoadTableByAccount(ByVal kxyx As Object) As DataTable
        ' Substring search over items among B rows, the LIKE form of the exact test in
        ' TryReadStatusFlag.
        Dim ad As DataTable '要返回的datatable
        Dim tablename As String
        Dim sqlstr As String  'sql查询语句
        Dim myconnectstring As OleDbConnection '查询用的连接全局连接的
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        sqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and items like ?;"
        tablename = "table"
        ad = LoadDataTable(sqlstr, tablename, myconnectstring, New Object() {"%" & CStr(kxyx) & "%"})
        Return ad
    End Function

    Public Shared Function TryReadStatusFlag(ByVal kxyx As Object) As Boolean
        ' Like TryLoadStatusRows, but only B rows count, so a matching items value on a row with
        ' another code prefix returns False.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from Advertisement where LEFT(ADCode,1)='B' and items=?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", If(CStr(kxyx), ""))
        mysqlreader = mycommand.ExecuteReader
        hasrows = mysqlreader.Read
        If hasrows = True Then
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function

    Public Shared Function LoadDataTable(ByVal sql As Object, ByVal tablename As Object, ByVal connection As Object) As DataTable
        ' Forwards with an empty value array, so the private overload adds no parameters. Any "?"
        ' left in sql then fails inside Fill and is reported through the message box.
        Return LoadDataTable(sql, tablename, connection, New Object() {})
    End Function

    Private Shared Function LoadDataTable(ByVal sql As Object, ByVal tablename As Object, ByVal connection As Object, ByVal values() As Object) As DataTable
        ' Each call builds a new adapter, DataSet and command, so the fixed table name "table"
        ' used by every caller never clashes between calls.
        Dim adapter As New OleDbDataAdapter
        Dim ds As New DataSet
        ' dt starts as an empty DataTable, so after a failure the caller receives a table with no
        ' columns and no rows rather than Nothing.
        Dim dt As New DataTable
        Dim sqlstr As String
        Dim mycommand As OleDbCommand
        sqlstr = CStr(sql)
        mycommand = New OleDbCommand(sqlstr, CType(connection, OleDbConnection))
        ' Values are added in array order and fill the "?" placeholders from left to right.
        ' AddWithValue infers each provider type from the value's runtime type, so every wildcard
        ' pattern goes in as a string.
        For Each value As Object In values
            mycommand.Parameters.AddWithValue("?", value)
        Next
        Try
            adapter.SelectCommand = mycommand
            ' Unlike ExecuteReader, Fill opens a closed connection itself and closes it again
            ' afterwards; an already open connection is left open.
            adapter.Fill(ds, CStr(tablename))
            dt = ds.Tables(CStr(tablename))
            Return dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function

    Public Shared Function TryReadDetails(ByVal kxyx As Object) As Boolean
        ' True when CheckAd holds at least one row with exactly this ADCode. No prefix filter is
        ' applied.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from CheckAd where ADCode=?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", If(CStr(kxyx), ""))
        mysqlreader = mycommand.ExecuteReader
        hasrows = mysqlreader.Read
        If hasrows = True Then
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function

    Public Shared Function TryRunQuery(ByVal adcode As Object, ByVal adtype As Object, ByVal price As Object, ByVal contentfreq As Object, ByVal opentime As Object, ByVal period As Object) As Boolean
        ' True when a CheckAd row matches all six values at once. Each argument is converted with
        ' CStr, sent as text and bound in the order ADCode, Type, Price, ContentFreq, OpenTime,
        ' Period, so callers must pass arguments in that order. ReadRecordWithArgs runs the same
        ' query and returns the row itself.
        Dim isok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim hasrows As Boolean
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from CheckAd where ADCode=? and Type=? and Price=? and ContentFreq=? and OpenTime=? and Period=?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", If(CStr(adcode), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(adtype), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(price), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(contentfreq), ""))
        ' CStr turns a Date argument into its text in the current culture's format, and that text
        ' is what gets compared with OpenTime.
        mycommand.Parameters.AddWithValue("?", If(CStr(opentime), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(period), ""))
        mysqlreader = mycommand.ExecuteReader
        hasrows = mysqlreader.Read
        If hasrows = True Then
            mysqlreader.Close()
            isok = True
        Else
            mysqlreader.Close()
            isok = False
        End If

        Return isok
    End Function

    '修改并审核
    Public Shared Function ReadRecord(ByVal id As Object) As SessionDefaults
        ' Loads one CheckAd row by ID into a new SessionDefaults. The result is never Nothing:
        ' when no row has that ID, it is a freshly constructed object holding its constructor's
        ' values.
        Dim l As SessionDefaults
        Dim myconnectstring As OleDbConnection
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim hasrows As Boolean
        l = New SessionDefaults
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mycommand = New OleDbCommand("select * from CheckAd where ID=?", myconnectstring)
        ' CLng throws on a non-numeric id before any query runs, and it rounds a fractional id
        ' with halves going to even, so 2.5 looks up ID 2.
        mycommand.Parameters.AddWithValue("?", CLng(id))
        mysqlreader = mycommand.ExecuteReader
        hasrows = mysqlreader.Read
        If hasrows = True Then
            ' Column i of CheckAd goes to a fixed property, from 0 into Revision up to 14 into
            ' Remark. Adding or reordering table columns shifts every field after the change.
            l.Revision = mysqlreader.GetValue(0)
            l.Locale = mysqlreader.GetValue(1)
            l.Theme = mysqlreader.GetValue(2)
            l.Region = mysqlreader.GetValue(3)

            l.Currency = mysqlreader.GetValue(4)
            l.TimeZone = mysqlreader.GetValue(5)
            l.Language = mysqlreader.GetValue(6)
            l.Encoding = mysqlreader.GetValue(7)

            l.Culture = mysqlreader.GetValue(8)
            l.Opacity = mysqlreader.GetValue(9)
            l.Scale = mysqlreader.GetValue(10)
            l.Volume = mysqlreader.GetValue(11)

            l.Brightness = mysqlreader.GetValue(12)
            l.Token = mysqlreader.GetValue(13)
            l.Remark = mysqlreader.GetValue(14)

            mysqlreader.Close()
        Else
            mysqlreader.Close()

        End If

        Return l


    End Function
    Public Shared Function ReadRecordWithArgs(ByVal adcode As Object, ByVal adtype As Object, ByVal price As Object, ByVal contentfreq As Object, ByVal opentime As Object, ByVal period As Object) As SessionDefaults
        ' Same six-value lookup as TryRunQuery, copying the first matching row into a
        ' SessionDefaults with the same column-to-property mapping as ReadRecord. If several rows
        ' match, only the first one read is returned; if none match, the fresh object is returned,
        ' since both branches hand back l through g.
        Dim l As SessionDefaults '定义一个SessionDefaults类
        Dim g As SessionDefaults
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mysqlreader As OleDbDataReader = Nothing
        Dim hasrows As Boolean
        l = New SessionDefaults
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mysqlstr = "select * from CheckAd where ADCode=? and Type=? and Price=? and ContentFreq=? and OpenTime=? and Period=?;"
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", If(CStr(adcode), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(adtype), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(price), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(contentfreq), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(opentime), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(period), ""))
        mysqlreader = mycommand.ExecuteReader
        hasrows = mysqlreader.Read
        If hasrows = True Then
            l.Revision = mysqlreader.GetValue(0)
            l.Locale = mysqlreader.GetValue(1)
            l.Theme = mysqlreader.GetValue(2)
            l.Region = mysqlreader.GetValue(3)

            l.Currency = mysqlreader.GetValue(4)
            l.TimeZone = mysqlreader.GetValue(5)
            l.Language = mysqlreader.GetValue(6)
            l.Encoding = mysqlreader.GetValue(7)

            l.Culture = mysqlreader.GetValue(8)
            l.Opacity = mysqlreader.GetValue(9)
            l.Scale = mysqlreader.GetValue(10)
            l.Volume = mysqlreader.GetValue(11)

            l.Brightness = mysqlreader.GetValue(12)
            l.Token = mysqlreader.GetValue(13)
            l.Remark = mysqlreader.GetValue(14)
            mysqlreader.Close()
            g = l
        Else
            mysqlreader.Close()
            g = l
        End If

        Return g
    End Function
    '设备添加
    Public Shared Function TrySaveRecord(ByVal record As Object) As Boolean
        ' Inserts one CheckAd row built from a SessionDefaults and returns True when
        ' ExecuteNonQuery reports at least one affected row. record must be a SessionDefaults, or
        ' the CType casts throw InvalidCastException.
        Dim ok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mycolumncount As Integer
        Dim jcsf() As OleDbParameter
        Dim pdsf As Boolean
        ' The @names in this SQL act only as positional markers for OLE DB: the first parameter in
        ' the collection fills ADCode, the second fills Type, and so on until the eleventh fills
        ' AdPrice.
        mysqlstr = "INSERT INTO CheckAd(ADCode,Type,Price,ContentFreq,OpenTime,Period,Status,Comment, items,ReleaseTime,AdPrice) VALUES (@ADCode,@Type,@Price,@ContentFreq,@OpenTime,@Period,@Status,@Comment,@items,@ReleaseTime,@AdPrice)"

        jcsf = New OleDbParameter() {New OleDbParameter("@ADCode", OleDbType.VarChar),
            New OleDbParameter("@Type", OleDbType.VarChar),
            New OleDbParameter("@Price", OleDbType.VarChar),
            New OleDbParameter("@ContentFreq", OleDbType.VarChar),
            New OleDbParameter("@OpenTime", OleDbType.VarChar),
            New OleDbParameter("@Period", OleDbType.VarChar),
            New OleDbParameter("@Status", OleDbType.VarChar),
            New OleDbParameter("@Comment", OleDbType.VarChar),
            New OleDbParameter("@Items", OleDbType.Decimal),
            New OleDbParameter("@ReleaseTime", OleDbType.Decimal),
            New OleDbParameter("@AdPrice", OleDbType.Decimal),
            New OleDbParameter("@Status", OleDbType.Decimal),
            New OleDbParameter("@Comment", OleDbType.VarChar),
            New OleDbParameter("@ID", OleDbType.VarChar)}
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        pdsf = jcsf IsNot Nothing
        If pdsf = True Then
            ' The values are set after AddRange. This works because the collection holds the same
            ' parameter objects as jcsf, so the later assignments are what the command sends.
            mycommand.Parameters.AddRange(jcsf)
        End If
        ' Positional mapping: Locale to ADCode, Theme to Type, Region to Price, Currency to
        ' ContentFreq, TimeZone to OpenTime, Language to Period, Encoding to Status, Culture to
        ' Comment, Opacity to items, Scale to ReleaseTime and Volume to AdPrice.
        jcsf(0).Value = CType(record, SessionDefaults).Locale             '放入注册者带来的值
        jcsf(1).Value = CType(record, SessionDefaults).Theme
        jcsf(2).Value = CType(record, SessionDefaults).Region
        jcsf(3).Value = CType(record, SessionDefaults).Currency
        jcsf(4).Value = CType(record, SessionDefaults).TimeZone
        jcsf(5).Value = CType(record, SessionDefaults).Language
        jcsf(6).Value = CType(record, SessionDefaults).Encoding
        jcsf(7).Value = CType(record, SessionDefaults).Culture
        jcsf(8).Value = CType(record, SessionDefaults).Opacity
        jcsf(9).Value = CType(record, SessionDefaults).Scale
        jcsf(10).Value = CType(record, SessionDefaults).Volume
        jcsf(11).Value = CType(record, SessionDefaults).Brightness
        jcsf(12).Value = CType(record, SessionDefaults).Token
        jcsf(13).Value = CType(record, SessionDefaults).Remark

        ' ExecuteNonQuery returns the number of rows affected, not columns; inserting one row
        ' yields 1 and therefore True.
        mycolumncount = mycommand.ExecuteNonQuery
        If mycolumncount > 0 Then
            ok = True
        Else
            '添加不成功
            ok = False

        End If

        Return ok

    End Function

    '设备修改
    Public Shared Function TryInsertRecord(ByVal record As Object) As Boolean
        ' Rewrites the CheckAd row whose ID equals record.Revision, the property ReadRecord fills
        ' from column 0, and returns True when at least one row changed. The ID enters the SQL
        ' text as Revision's string form.
        Dim ok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mycolumncount As Integer
        Dim jcsf() As OleDbParameter
        Dim pdsf As Boolean
        mysqlstr = "update CheckAd set ADCode=@ADCode ,Type=@Type,Price=@Price,ContentFreq=@ContentFreq,OpenTime=@OpenTime,Period=@Period,AdPrice=@AdPrice,AdContent=@AdContent,ReleaseTime=@ReleaseTime,Comment=@Comment where ID=" & CType(record, SessionDefaults).Revision.ToString()

        jcsf = New OleDbParameter() {New OleDbParameter("@ADCode", OleDbType.VarChar),
            New OleDbParameter("@Type", OleDbType.VarChar),
            New OleDbParameter("@Price", OleDbType.VarChar),
            New OleDbParameter("@ContentFreq", OleDbType.VarChar),
            New OleDbParameter("@OpenTime", OleDbType.VarChar),
            New OleDbParameter("@Period", OleDbType.VarChar),
            New OleDbParameter("@AdPrice", OleDbType.Decimal),
            New OleDbParameter("@AdContent", OleDbType.VarChar),
            New OleDbParameter("@ReleaseTime", OleDbType.Decimal),
            New OleDbParameter("@Comment", OleDbType.VarChar),
            New OleDbParameter("@AdPrice", OleDbType.Decimal),
            New OleDbParameter("@Status", OleDbType.Decimal),
            New OleDbParameter("@Comment", OleDbType.VarChar),
            New OleDbParameter("@ID", OleDbType.VarChar)}
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        pdsf = jcsf IsNot Nothing
        If pdsf = True Then
            mycommand.Parameters.AddRange(jcsf)
        End If
        ' Positional mapping for the ten placeholders: Locale to ADCode, Theme to Type, Region to
        ' Price, Currency to ContentFreq, TimeZone to OpenTime, Language to Period, Volume to
        ' AdPrice, Remark to AdContent, Scale to ReleaseTime and Culture to Comment.
        jcsf(0).Value = CType(record, SessionDefaults).Locale             '放入注册者带来的值
        jcsf(1).Value = CType(record, SessionDefaults).Theme
        jcsf(2).Value = CType(record, SessionDefaults).Region
        jcsf(3).Value = CType(record, SessionDefaults).Currency
        jcsf(4).Value = CType(record, SessionDefaults).TimeZone
        jcsf(5).Value = CType(record, SessionDefaults).Language
        jcsf(6).Value = CType(record, SessionDefaults).Volume
        jcsf(7).Value = CType(record, SessionDefaults).Remark
        jcsf(8).Value = CType(record, SessionDefaults).Scale
        jcsf(9).Value = CType(record, SessionDefaults).Culture
        jcsf(10).Value = CType(record, SessionDefaults).Volume
        jcsf(11).Value = CType(record, SessionDefaults).Brightness
        jcsf(12).Value = CType(record, SessionDefaults).Token
        jcsf(13).Value = CType(record, SessionDefaults).Remark
        ' Zero affected rows, for instance when no row has that ID, gives False rather than an
        ' exception.
        mycolumncount = mycommand.ExecuteNonQuery
        If mycolumncount > 0 Then
            ok = True
        Else
            '添加不成功
            ok = False
        End If
        Return ok
    End Function

    Public Shared Function TryUpdateRecord(ByVal record As Object) As Boolean
        ' Updates CheckAd from a SessionDefaults with a six-column statement and returns True when
        ' at least one row was affected.
        Dim ok As Boolean
        Dim myconnectstring As OleDbConnection
        Dim mysqlstr As String
        Dim mycommand As OleDbCommand
        Dim mycolumncount As Integer
        Dim jcsf() As OleDbParameter
        Dim pdsf As Boolean
        mysqlstr = "update CheckAd set ADCode=?,Type=?,Price=?,ContentFreq=?,OpenTime=?,Period=?;"

        jcsf = New OleDbParameter() {New OleDbParameter("@ADCode", OleDbType.VarChar),
            New OleDbParameter("@Type", OleDbType.VarChar),
            New OleDbParameter("@Price", OleDbType.VarChar),
            New OleDbParameter("@ContentFreq", OleDbType.VarChar),
            New OleDbParameter("@OpenTime", OleDbType.VarChar),
            New OleDbParameter("@Period", OleDbType.VarChar),
            New OleDbParameter("@Status", OleDbType.VarChar),
            New OleDbParameter("@Comment", OleDbType.VarChar),
            New OleDbParameter("@Items", OleDbType.Decimal),
            New OleDbParameter("@ReleaseTime", OleDbType.Decimal),
            New OleDbParameter("@AdPrice", OleDbType.Decimal),
            New OleDbParameter("@Status", OleDbType.Decimal),
            New OleDbParameter("@Comment", OleDbType.VarChar),
            New OleDbParameter("@ID", OleDbType.VarChar)}
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mycommand = New OleDbCommand(mysqlstr, myconnectstring)
        ' These six AddWithValue calls are the first entries in the collection, so they alone fill
        ' the six "?" placeholders: Locale into ADCode, Currency into Type, TimeZone into Price,
        ' Language into ContentFreq, Encoding into OpenTime and Culture into Period. A property
        ' that is Nothing is sent as an empty string.
        mycommand.Parameters.AddWithValue("?", If(CType(record, SessionDefaults).Locale, ""))
        mycommand.Parameters.AddWithValue("?", If(CType(record, SessionDefaults).Currency, ""))
        mycommand.Parameters.AddWithValue("?", If(CType(record, SessionDefaults).TimeZone, ""))
        mycommand.Parameters.AddWithValue("?", If(CType(record, SessionDefaults).Language, ""))
        mycommand.Parameters.AddWithValue("?", If(CType(record, SessionDefaults).Encoding, ""))
        mycommand.Parameters.AddWithValue("?", If(CType(record, SessionDefaults).Culture, ""))
        pdsf = jcsf IsNot Nothing
        If pdsf = True Then
            mycommand.Parameters.AddRange(jcsf)
        End If
        jcsf(0).Value = CType(record, SessionDefaults).Locale             '放入注册者带来的值
        jcsf(1).Value = CType(record, SessionDefaults).Theme
        jcsf(2).Value = CType(record, SessionDefaults).Region
        jcsf(3).Value = CType(record, SessionDefaults).Currency
        jcsf(4).Value = CType(record, SessionDefaults).TimeZone
        jcsf(5).Value = CType(record, SessionDefaults).Language
        jcsf(6).Value = CType(record, SessionDefaults).Encoding
        jcsf(7).Value = CType(record, SessionDefaults).Culture
        jcsf(8).Value = CType(record, SessionDefaults).Opacity
        jcsf(9).Value = CType(record, SessionDefaults).Scale
        jcsf(10).Value = CType(record, SessionDefaults).Volume
        jcsf(11).Value = CType(record, SessionDefaults).Brightness
        jcsf(12).Value = CType(record, SessionDefaults).Token
        jcsf(13).Value = CType(record, SessionDefaults).Remark
        mycolumncount = mycommand.ExecuteNonQuery
        If mycolumncount > 0 Then
            ok = True
        Else
            '添加不成功
            ok = False
        End If
        Return ok
    End Function
    '删除广告卡费用
    Public Shared Function TryExecuteNonQueryCommand(ByVal id As Object) As Boolean
        ' Deletes the CheckAd row with the given ID and returns True when a row was removed. An ID
        ' with no row gives False, and a non-numeric id throws in CLng before the command runs.
        Dim ok As Boolean
        Dim sqlstr As String
        Dim myconnectstring As OleDbConnection
        Dim mycommand As OleDbCommand
        Dim mycolumncount As Integer

        sqlstr = "delete from CheckAd where ID=?"
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mycommand = New OleDbCommand(sqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", CLng(id))

        mycolumncount = mycommand.ExecuteNonQuery()

        If mycolumncount > 0 Then
            ok = True

        Else
            '添加不成功
            ok = False


        End If

        Return ok
    End Function
    '修改广告卡
    Public Shared Function TryExecuteCommand(ByVal adcode As Object, ByVal adtype As Object, ByVal price As Object, ByVal contentfreq As Object, ByVal opentime As Object, ByVal period As Object) As Boolean
        ' Sets the six CheckAd fields from the arguments, each converted with CStr and bound in
        ' placeholder order, and returns True when ExecuteNonQuery reports any affected row. It
        ' shares its SQL with TryUpdateRecord, which takes its values from a SessionDefaults
        ' instead.
        Dim ok As Boolean

        Dim sqlstr As String
        Dim myconnectstring As OleDbConnection
        Dim mycommand As OleDbCommand
        Dim mycolumncount As Integer

        sqlstr = "update CheckAd set ADCode=?,Type=?,Price=?,ContentFreq=?,OpenTime=?,Period=?;"
        myconnectstring = App.AppStartup.Database.GetOleDbConnection()
        mycommand = New OleDbCommand(sqlstr, myconnectstring)
        mycommand.Parameters.AddWithValue("?", If(CStr(adcode), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(adtype), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(price), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(contentfreq), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(opentime), ""))
        mycommand.Parameters.AddWithValue("?", If(CStr(period), ""))

        mycolumncount = mycommand.ExecuteNonQuery()

        If mycolumncount > 0 Then
            ok = True

        Else
            '添加不成功
            ok = False

        End If

        Return ok
    End Function

End Class
End Namespace
