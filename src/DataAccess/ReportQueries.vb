' Runs MySQL reads and writes for dated result rows and staff records, returning DataTables,
' Booleans or filled ap.MachineRecord objects. Several methods build their SQL from
' ResourceStrings.ahak fragments and three parallel arrays on ap.MachineRecord: eyj supplies
' column names, eyk the matching property names and eyl type tags that choose each parameter's
' MySqlDbType. Reflection moves values between those properties and reader columns or command
' parameters. Statements whose text ends in a quoted condition pass through ConditionSql, which
' swaps that tail for a ?tiaojian parameter that the caller then binds. Some methods fetch their
' own connection from App.AppStartup.dty.GetMySqlConnection, while others run on the connection
' passed in.
Imports MySql.Data.MySqlClient
Imports Resources2

Namespace DataAccess
''' <summary>
''' Every member is Shared and the class keeps no fields, so each call stands alone and shares
''' nothing but the connection it is given or fetches.
''' </summary>
Friend Class ReportQueries
    ''' <summary>
    ''' 根据排查日期查询排查结果
    ''' </summary>
    ''' <param name="psrqks">排查开始日期</param>
    ''' <param name="psrqjs">排查结束日期</param>
    Public Shared Function QueryTableByDateRange(ByVal psrqks As Object, ByVal psrqjs As Object) As DataTable
        Dim dt As DataTable
        Dim sqlSelect As String
        ' The connection comes from App.AppStartup.dty here, unlike QueryByFields, which uses the
        ' caller's connection.
        Dim conn As MySqlConnection = App.AppStartup.dty.GetMySqlConnection()
        ' Only rows with man = 1 are kept, and both bounds are inclusive. Value is read
        ' late-bound, so each argument must expose a Value that Format can print as yyyy-MM-dd.
        ' The dates are wrapped in double quotes, which MySQL reads as string literals to compare
        ' with paicha_riqi.
        Dim sql As String = "select * from xiaofei_no where man = 1 and  paicha_riqi >= """ + Format(psrqks.Value, "yyyy-MM-dd") + """ and  paicha_riqi <= """ + Format(psrqjs.Value, "yyyy-MM-dd") + """"
        ' This is the same resource table name that QueryByFields gives its result.
        sqlSelect = ResourceStrings.ahak(13992)
        dt = FillTable(sql, sqlSelect, conn)
        Return dt
    End Function
    ''' <summary>
    ''' 根据sql语句查询，返回指定名称的数据表
    ''' </summary>
    ''' <param name="sql">sql语句</param>
    ''' <param name="tableName">数据表名称</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    Public Shared Function FillTable(ByVal sql As Object, ByVal tableName As Object, ByVal _conn As Object) As DataTable
        Dim sqlAdapter As MySqlDataAdapter
        Dim _ods As DataSet
        Dim _dt As DataTable
        Dim sqlString As String
        Dim sqlSel As MySqlCommand
        sqlAdapter = New MySqlDataAdapter()
        ' A new DataSet is made on each call, so the returned table belongs to it alone and holds
        ' no rows from earlier calls.
        _ods = New DataSet()
        _dt = New DataTable()
        sqlString = CStr(sql)
        ' _conn arrives as Object and is bound late, so at run time it must be a MySqlConnection.
        sqlSel = New MySqlCommand(sqlString, _conn)
        Try
            sqlAdapter.SelectCommand = sqlSel
            ' Fill opens a closed connection and closes it again afterwards. A connection that is
            ' already open is left open.
            sqlAdapter.Fill(_ods, CStr(tableName))
            ' The table is looked up by the same name passed to Fill. A query that matches no rows
            ' still yields a table with its columns and zero rows.
            _dt = _ods.Tables(CStr(tableName))
            Return _dt
        Catch ex As Exception
            ' Any exception is passed on to the caller, so a failed query is not mistaken for an
            ' empty result.
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 根据员工的帐号检查是不是有这个员工
    ''' </summary>
    ''' <param name="ryht">员工的帐号</param>
    ''' <returns>有这个员工返回True</returns>
    Public Shared Function HasRecords(ByVal ryht As Object) As Boolean
        Dim sqls As String
        Dim _conn As MySqlConnection
        Dim _ryht As MySqlCommand
        Dim _shiorfou As Boolean
        Dim _dr As MySqlDataReader
        _conn = App.AppStartup.dty.GetMySqlConnection()
        ' The account is bound as a parameter instead of being pasted into the text.
        sqls = "select * from xinxi_yuangong where zhanghao = ?zhanghao"
        _ryht = New MySqlCommand(sqls, _conn)
        _ryht.Parameters.AddWithValue("?zhanghao", CStr(ryht))
        _dr = _ryht.ExecuteReader()
        ' The result is True as soon as one row exists. The reader is closed on both branches
        ' because a MySQL connection allows one open reader at a time, and later commands on it
        ' would fail while this one stayed open.
        If _dr.Read() Then
            _dr.Close()
            _shiorfou = True
        Else
            _dr.Close()
            _shiorfou = False
        End If
        Return _shiorfou
    End Function
    ''' <summary>
    ''' 查询人员信息根据员工工号
    ''' </summary>
    ''' <param name="userid">用户员工工号</param>
    Public Shared Function LoadRegistration(ByVal userid As Object) As ap.MachineRecord
        Dim _ry As ap.MachineRecord
        Dim _conn As MySqlConnection
        Dim sql As String
        Dim cmd As MySqlCommand
        Dim drReader As MySqlDataReader
        ' The record is created up front, so an id with no match returns a blank record rather
        ' than Nothing. Callers must check its fields to tell the two cases apart.
        _ry = New ap.MachineRecord
        _conn = App.AppStartup.dty.GetMySqlConnection()
        sql = "select id,zhanghao,dianneshibiema,dianneririqi,appshibiema,apprilqi from xinxi_yuangong where id = ?id"
        cmd = New MySqlCommand(sql, _conn)
        cmd.Parameters.AddWithValue("?id", CStr(userid))
        drReader = cmd.ExecuteReader()
        Try
        If drReader.Read() Then
            ' Columns are read by position in the select-list order. CInt and CStr throw
            ' InvalidCastException on a NULL column, so every one of these six columns must hold a
            ' value.
            _ry.XuHao = CInt(drReader.GetValue(0))
            _ry.ZhangHao = CStr(drReader.GetValue(1))
            _ry.DianNaoShiBieMa = CStr(drReader.GetValue(2))
            _ry.DianNaoRiQi = CStr(drReader.GetValue(3))
            _ry.APPShiBieMa = CStr(drReader.GetValue(4))
            _ry.APPRiQi = CStr(drReader.GetValue(5))
            drReader.Close()
            Return _ry
        Else
            drReader.Close()
            Return _ry
        End If
        Finally
            ' Finally runs even after a Return, so the reader is closed on every path, including
            ' when a cast above throws.
            drReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' 修改登陆员工信息
    ''' </summary>
    ''' <param name="ry">员工实体</param>
    Public Shared Function SaveRegistration(ByVal ry As Object) As Boolean
        Dim sql As String
        Dim params() As MySqlParameter
        Dim _conn As MySqlConnection
        Dim cmd As MySqlCommand
        ' The row is matched by id. Each placeholder named here is filled from the ry member
        ' assigned below.
        sql = "update xinxi_yuangong set dianneshibiema = ?dianneshibiema,dianneririqi = ?dnrq,appshibiema = ?appshibm,apprilqi = ?apprq where id = ?id"
        params = New MySqlParameter() {
            New MySqlParameter("?id", MySqlDbType.VarString),
            New MySqlParameter("?zh", MySqlDbType.VarString),
            New MySqlParameter("?dianneshibiema", MySqlDbType.VarString),
            New MySqlParameter("?dnrq", MySqlDbType.VarString),
            New MySqlParameter("?appshibm", MySqlDbType.VarString),
            New MySqlParameter("?apprq", MySqlDbType.VarString)}
        _conn = App.AppStartup.dty.GetMySqlConnection()
        cmd = New MySqlCommand(sql, _conn)
        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If
        ' ry is Object, so these members are resolved at run time and ry must expose all six of
        ' them.
        params(0).Value = ry.XuHao
        params(1).Value = ry.ZhangHao
        params(2).Value = ry.DianNaoShiBieMa
        params(3).Value = ry.DianNaoRiQi
        params(4).Value = ry.APPShiBieMa
        params(5).Value = ry.APPRiQi
        ' Returns True when at least one row was affected and False when no row matched.
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 根据账号修改员工信息
    ''' </summary>
    ''' <param name="ry">员工实体</param>
    Public Shared Function UpdateRegistration(ByVal ry As Object) As Boolean
        Dim sql As String
        Dim params() As MySqlParameter
        Dim _conn As MySqlConnection
        Dim cmd As MySqlCommand
        ' The row is matched by zhanghao instead of id, so every row sharing that account receives
        ' the same four values.
        sql = "update xinxi_yuangong set dianneshibiema = ?dianneshibiema,dianneririqi = ?dnrq,appshibiema = ?appshibm,apprilqi = ?apprq where zhanghao = ?zh"
        params = New MySqlParameter() {
            New MySqlParameter("?id", MySqlDbType.VarString),
            New MySqlParameter("?zh", MySqlDbType.VarString),
            New MySqlParameter("?dianneshibiema", MySqlDbType.VarString),
            New MySqlParameter("?dnrq", MySqlDbType.VarString),
            New MySqlParameter("?appshibm", MySqlDbType.VarString),
            New MySqlParameter("?apprq", MySqlDbType.VarString)}
        _conn = App.AppStartup.dty.GetMySqlConnection()
        cmd = New MySqlCommand(sql, _conn)
        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If
        params(0).Value = ry.XuHao
        params(1).Value = ry.ZhangHao
        params(2).Value = ry.DianNaoShiBieMa
        params(3).Value = ry.DianNaoRiQi
        params(4).Value = ry.APPShiBieMa
        params(5).Value = ry.APPRiQi
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 根据条件执行sql语句，返回是否有受影响的行
    ''' </summary>
    ''' <param name="tiaojian">条件值</param>
    Public Shared Function DeleteRecord(ByVal tiaojian As Object) As Boolean
        Dim sql As String
        Dim _conn As MySqlConnection
        Dim cmd As MySqlCommand
        ' The statement text is a resource string. ConditionSql replaces its trailing quote with
        ' ?tiaojian, which is bound on the next lines.
        sql = ConditionSql(ResourceStrings.ahak(14620))
        _conn = App.AppStartup.dty.GetMySqlConnection()
        cmd = New MySqlCommand(sql, _conn)
        cmd.Parameters.AddWithValue("?tiaojian", CStr(tiaojian))
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 根据排查日期查询模型字段
    ''' </summary>
    ''' <param name="ks">排查开始日期</param>
    ''' <param name="js">排查结束日期</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    Public Shared Function QueryByFields(ByVal ks As Object, ByVal js As Object, ByVal _conn As Object) As DataTable
        Dim _dt As DataTable
        Dim tableName As String
        Dim sql As String
        Dim fields As String
        Dim lastIndex As Integer
        tableName = ""
        sql = ""
        fields = ""
        ' eyj is read from index 1, so its first entry is left out of the column list. For
        ' example, with four entries, entries 1 to 3 are joined with ahak(14678) between them,
        ' giving three names and two separators.
        lastIndex = ap.MachineRecord.eyj.Length - 1
        For i As Integer = 1 To lastIndex
            If i <> lastIndex Then
                fields = fields & ap.MachineRecord.eyj(i) & ResourceStrings.ahak(14678)
            Else
                fields = fields & ap.MachineRecord.eyj(i)
            End If
        Next
        ' The date bounds are appended the same way as in QueryTableByDateRange: inclusive,
        ' double-quoted, and taken from the late-bound Value of ks and js.
        sql = ResourceStrings.ahak(14684) & fields & ResourceStrings.ahak(14702) & Format(ks.Value, "yyyy-MM-dd") & """ and  paicha_riqi <= """ & Format(js.Value, "yyyy-MM-dd") & """"
        tableName = ResourceStrings.ahak(13992)
        ' The query runs on the caller's connection through FillTable.
        _dt = FillTable(sql, tableName, _conn)
        Return _dt
    End Function
    ''' <summary>
    ''' 根据条件判断数据库是不是有记录
    ''' </summary>
    ''' <param name="_psyr">条件值</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    Public Shared Function RecordExists(ByVal _psyr As Object, ByVal _conn As Object) As Boolean
        Dim blJuge As Boolean
        Dim sql As String
        Dim _cmd As MySqlCommand
        Dim cmdReader As MySqlDataReader
        ' The statement is a resource string made parameterised by ConditionSql.
        sql = ConditionSql(ResourceStrings.ahak(14766))
        _cmd = New MySqlCommand(sql, _conn)
        _cmd.Parameters.AddWithValue("?tiaojian", CStr(_psyr))
        cmdReader = _cmd.ExecuteReader()
        ' The result is True if at least one row exists. The reader is closed before returning so
        ' the caller's connection can run its next command.
        If cmdReader.Read() Then
            cmdReader.Close()
            blJuge = True
        Else
            cmdReader.Close()
            blJuge = False
        End If
        Return blJuge
    End Function
    ''' <summary>
    ''' 查询员工的信息，填充到实体类
    ''' </summary>
    ''' <param name="ryht">员工的帐号</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    ''' <returns>返回实体类</returns>
    Public Shared Function MapRowToRegistration(ByVal ryht As Object, ByVal _conn As Object) As ap.MachineRecord
        Dim _schema As ap.MachineRecord
        Dim t As Type
        Dim fields As String
        Dim lastIndex As Integer
        Dim sqls As String
        Dim _ryht As MySqlCommand
        Dim _dr As MySqlDataReader
        _schema = New ap.MachineRecord()
        t = GetType(ap.MachineRecord)
        fields = ""
        lastIndex = ap.MachineRecord.eyj.Length - 1
        ' Unlike QueryByFields, this loop starts at 0, so every column is selected and reader
        ' position j lines up with eyj(j) and eyk(j).
        For i As Integer = 0 To lastIndex
            If i <> lastIndex Then
                fields = fields & ap.MachineRecord.eyj(i) & ResourceStrings.ahak(14678)
            Else
                fields = fields & ap.MachineRecord.eyj(i)
            End If
        Next
        sqls = ConditionSql(ResourceStrings.ahak(14684) & fields & ResourceStrings.ahak(14830))
        _ryht = New MySqlCommand(sqls, _conn)
        _ryht.Parameters.AddWithValue("?tiaojian", CStr(ryht))
        _dr = _ryht.ExecuteReader()
        ' When no row is found, _schema is returned blank rather than as Nothing.
        If _dr.Read() Then
            For j As Integer = 0 To lastIndex
                ' eyk(j) names the property that receives column j, so eyk must be at least as
                ' long as eyj and in the same order. Each value is set as the reader returns it,
                ' and a NULL column arrives as DBNull.Value, so each property's type must accept
                ' what its column yields.
                t.GetProperty(ap.MachineRecord.eyk(j)).SetValue(_schema, _dr.GetValue(j), Nothing)
            Next
            _dr.Close()
            Return _schema
        Else
            _dr.Close()
            Return _schema
        End If
    End Function
    ''' <summary>
    ''' 根据模型添加一条记录
    ''' </summary>
    ''' <param name="_p">传入模型</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    Public Shared Function BuildParameters(ByVal _p As Object, ByVal _conn As Object) As Boolean
        Dim ziduan As String
        Dim canshu As String
        Dim lastIndex As Integer
        Dim sql As String
        Dim params() As MySqlParameter
        Dim cmd As MySqlCommand
        Dim t As Type
        ziduan = ""
        canshu = ""
        lastIndex = ap.MachineRecord.eyj.Length - 1
        ' Index 0 is skipped, so entry 0 is neither inserted nor bound. The column list and the
        ' placeholder list are built in the same loop, which keeps them equal in length and order.
        For i As Integer = 1 To lastIndex
            If i <> lastIndex Then
                ziduan = ziduan & ap.MachineRecord.eyj(i) & ResourceStrings.ahak(14678)
                canshu = canshu & ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(i) & ResourceStrings.ahak(14678)
            Else
                ziduan = ziduan & ap.MachineRecord.eyj(i)
                canshu = canshu & ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(i)
            End If
        Next
        ' The column list and placeholder list are placed between three resource fragments to form
        ' the full statement.
        sql = ResourceStrings.ahak(14884) & ziduan & ResourceStrings.ahak(14922) & canshu & ResourceStrings.ahak(14944)
        ' ReDim with an upper bound of lastIndex - 1 gives lastIndex slots, one for each entry
        ' from 1 to lastIndex, stored at j - 1.
        ReDim params(lastIndex - 1)
        For j As Integer = 1 To lastIndex
            ' eyl(j) picks the MySqlDbType. A tag that matches none of the five resource strings
            ' leaves params(j - 1) as Nothing.
            If ap.MachineRecord.eyl(j) = ResourceStrings.ahak(14950) Then
                ' The parameter name uses the same ahak(14878) prefix plus column name that went
                ' into canshu, so placeholder and parameter match.
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.DateTime)
            ElseIf ap.MachineRecord.eyl(j) = ResourceStrings.ahak(13720) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.VarString)
            ElseIf ap.MachineRecord.eyl(j) = ResourceStrings.ahak(14958) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.Int32)
            ElseIf ap.MachineRecord.eyl(j) = ResourceStrings.ahak(14968) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.Decimal)
            ElseIf ap.MachineRecord.eyl(j) = ResourceStrings.ahak(14978) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.MediumBlob)
            End If
        Next
        cmd = New MySqlCommand(sql, _conn)
        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If
        t = GetType(ap.MachineRecord)
        ' Values are copied by reflection from property eyk(k) of _p, so _p must be an
        ' ap.MachineRecord instance.
        For k As Integer = 1 To lastIndex
            params(k - 1).Value = t.GetProperty(ap.MachineRecord.eyk(k)).GetValue(_p, Nothing)
        Next
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 根据模型和条件修改记录
    ''' </summary>
    ''' <param name="_p">传入模型</param>
    ''' <param name="tiaojian">条件值</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    Public Shared Function BuildParameterList(ByVal _p As Object, ByVal tiaojian As Object, ByVal _conn As Object) As Boolean
        Dim shezhi As String
        Dim lastIndex As Integer
        Dim sql As String
        Dim params() As MySqlParameter
        Dim cmd As MySqlCommand
        Dim t As Type
        shezhi = ""
        lastIndex = ap.MachineRecord.eyj.Length - 1
        ' One entry is built per column from index 1, with the name, ahak(14986), the name again
        ' and ahak(14678) between entries. The last entry has no separator.
        For i As Integer = 1 To lastIndex
            If i <> lastIndex Then
                shezhi = shezhi & ap.MachineRecord.eyj(i) & ResourceStrings.ahak(14986) & ap.MachineRecord.eyj(i) & ResourceStrings.ahak(14678)
            Else
                shezhi = shezhi & ap.MachineRecord.eyj(i) & ResourceStrings.ahak(14986) & ap.MachineRecord.eyj(i)
            End If
        Next
        ' ConditionSql turns the quoted tail after the resource fragment into ?tiaojian.
        sql = ConditionSql(ResourceStrings.ahak(14994) & shezhi & ResourceStrings.ahak(15036))
        ' The slot layout and type choice follow BuildParameters exactly.
        ReDim params(lastIndex - 1)
        For j As Integer = 1 To lastIndex
            If ap.MachineRecord.eyl(j) = ResourceStrings.ahak(14950) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.DateTime)
            ElseIf ap.MachineRecord.eyl(j) = ResourceStrings.ahak(13720) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.VarString)
            ElseIf ap.MachineRecord.eyl(j) = ResourceStrings.ahak(14958) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.Int32)
            ElseIf ap.MachineRecord.eyl(j) = ResourceStrings.ahak(14968) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.Decimal)
            ElseIf ap.MachineRecord.eyl(j) = ResourceStrings.ahak(14978) Then
                params(j - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & ap.MachineRecord.eyj(j), MySqlDbType.MediumBlob)
            End If
        Next
        cmd = New MySqlCommand(sql, _conn)
        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If
        ' ?tiaojian is added after the field parameters. MySQL commands match parameters by name,
        ' so their order does not matter.
        cmd.Parameters.AddWithValue("?tiaojian", CStr(tiaojian))
        t = GetType(ap.MachineRecord)
        For k As Integer = 1 To lastIndex
            ' Each field value is read by reflection from _p in the same index order as the
            ' parameters.
            params(k - 1).Value = t.GetProperty(ap.MachineRecord.eyk(k)).GetValue(_p, Nothing)
        Next
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 根据条件修改日期
    ''' </summary>
    ''' <param name="tiaojian">条件值</param>
    ''' <param name="riqi">日期</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    Public Shared Function UpdateRecordDate(ByVal tiaojian As Object, ByVal riqi As DateTime, ByVal _conn As Object) As Boolean
        Dim sql As String
        Dim params() As MySqlParameter
        Dim cmd As MySqlCommand
        ' The statement is a resource string whose trailing quote is replaced with ?tiaojian.
        sql = ConditionSql(ResourceStrings.ahak(15062))
        params = New MySqlParameter() {New MySqlParameter("?dnrq", MySqlDbType.DateTime)}
        cmd = New MySqlCommand(sql, _conn)
        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If
        cmd.Parameters.AddWithValue("?tiaojian", CStr(tiaojian))
        ' Only the yyyy-MM-dd day part of riqi is sent, so its time of day is dropped even though
        ' the parameter is typed DateTime.
        params(0).Value = Format(riqi, "yyyy-MM-dd")
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 根据条件写入电脑识别码和日期
    ''' </summary>
    ''' <param name="tiaojian">条件值</param>
    ''' <param name="shibiema">电脑识别码</param>
    ''' <param name="riqi">日期</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    Public Shared Function InsertRecord(ByVal tiaojian As Object, ByVal shibiema As Object, ByVal riqi As DateTime, ByVal _conn As Object) As Boolean
        Dim sql As String
        Dim params() As MySqlParameter
        Dim cmd As MySqlCommand
        ' The statement is a resource string made parameterised by ConditionSql. It uses ?dnrq,
        ' ?dianneshibiema and ?tiaojian.
        sql = ConditionSql(ResourceStrings.ahak(15146))
        params = New MySqlParameter() {New MySqlParameter("?dnrq", MySqlDbType.DateTime), New MySqlParameter("?dianneshibiema", MySqlDbType.VarString)}
        cmd = New MySqlCommand(sql, _conn)
        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If
        cmd.Parameters.AddWithValue("?tiaojian", CStr(tiaojian))
        ' The date is cut to its day part as in UpdateRecordDate. shibiema is passed through
        ' unconverted.
        params(0).Value = Format(riqi, "yyyy-MM-dd")
        params(1).Value = shibiema
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 根据条件执行sql语句，返回是否有受影响的行
    ''' </summary>
    ''' <param name="tiaojian">条件值</param>
    ''' <param name="_conn">执行时，选用的连接</param>
    Public Shared Function HasAffectedRows(ByVal tiaojian As Object, ByVal _conn As Object) As Boolean
        Dim sql As String
        Dim cmd As MySqlCommand
        ' The resource statement is parameterised by ConditionSql. The result is True when at
        ' least one row is affected.
        sql = ConditionSql(ResourceStrings.ahak(15256))
        cmd = New MySqlCommand(sql, _conn)
        cmd.Parameters.AddWithValue("?tiaojian", CStr(tiaojian))
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 将语句末尾的条件值引号替换为参数 ?tiaojian
    ''' </summary>
    ''' <param name="prefix">以条件值开头引号结尾的语句</param>
    Private Shared Function ConditionSql(ByVal prefix As String) As String
        ' Keeps everything before the last double quote and appends ?tiaojian, so "where k = ""
        ' becomes "where k = ?tiaojian". Text without a double quote makes LastIndexOf return -1,
        ' and Substring then throws ArgumentOutOfRangeException.
        Return prefix.Substring(0, prefix.LastIndexOf(""""c)) & "?tiaojian"
    End Function
End Class
End Namespace
