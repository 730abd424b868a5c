Namespace ReportData
''' <summary>
''' Runs the program's database reads and writes over the shared OLE DB connection from
''' App.AppStartup.Database, with all SQL text taken from Resources2.ResourceStrings by number.
''' Lookup methods build a statement by placing a quote-doubled key, or two formatted dates, between
''' resource fragments, and the table-returning ones pass that text and a resource table name to
''' FillDataTable. ReadRecord fills an App.Runtime.StartupSequence from one row by column position,
''' and SaveRecord, InsertRecord and UpdateRecord write such an object back through positional OleDb
''' parameters. No method here opens or closes the connection, so the reader and non-query calls
''' rely on it already being open.
''' </summary>
Friend Class OleDbQueries
    '0
    '读取数据
    Public Shared Function QueryByDateRange(ByVal e As Object, ByVal o As Object) As DataTable
        ' Both arguments must be DateTimePicker controls, or CType throws InvalidCastException.
        ' Each picker's Value is formatted with the same resource format string and placed between
        ' resource fragments, start date first and end date second. The closing fragment 7784 is
        ' the same one that ends every key-based query below. The result is whatever FillDataTable
        ' returns, including its empty table on failure.
        Dim 连接库 As OleDb.OleDbConnection '连接库
        Dim 查询语句 As String '语句
        Dim 表语句 As String '表语句
        Dim 时间数据表 As DataTable

        连接库 = App.AppStartup.Database.GetOleDbConnection()
        查询语句 = Resources2.ResourceStrings.GetString(71920) & Format(CType(e, DateTimePicker).Value, Resources2.ResourceStrings.GetString(3860)) & Resources2.ResourceStrings.GetString(13974) & Format(CType(o, DateTimePicker).Value, Resources2.ResourceStrings.GetString(3860)) & Resources2.ResourceStrings.GetString(7784)
        表语句 = Resources2.ResourceStrings.GetString(13992)   '表语句

        时间数据表 = FillDataTable(查询语句, 表语句, 连接库)
        Return 时间数据表
    End Function
    '1
    '读取数据
    Public Shared Function GetTableForKey(ByVal e As Object) As DataTable
        ' Builds a key-filtered query. Doubling each single quote keeps the key inside its quoted
        ' literal, so a key of ab'c is sent as ab''c. The table name comes from the same resource
        ' as in QueryByDateRange, so both results carry the same TableName.
        Dim 连接库 As OleDb.OleDbConnection '连接库
        Dim 查询语句 As String '语句
        Dim 表语句 As String '表语句
        Dim 表 As DataTable

        连接库 = App.AppStartup.Database.GetOleDbConnection()
        查询语句 = Resources2.ResourceStrings.GetString(72080) & Replace(CStr(e), "'", "''") & Resources2.ResourceStrings.GetString(7784)
        表语句 = Resources2.ResourceStrings.GetString(13992)   '表语句

        表 = FillDataTable(查询语句, 表语句, 连接库)
        Return 表
    End Function
    '2
    '读取数据
    Public Shared Function FillDataTable(ByVal e As Object, ByVal o As Object, ByVal s As Object) As DataTable
        ' Shared by the table queries: e is the SQL text, o is the name under which the adapter
        ' stores the result in a fresh DataSet, and s must be an OleDbConnection. Fill opens and
        ' closes the connection itself when it is closed, and leaves it open if it was already
        ' open.
        Dim 绑定答案 As OleDb.OleDbDataAdapter '绑定答案
        Dim 数据库 As DataSet
        Dim 表 As DataTable
        Dim 查询语句 As String '语句
        Dim 绑定命令 As OleDb.OleDbCommand

        绑定答案 = New OleDb.OleDbDataAdapter
        数据库 = New DataSet
        表 = New DataTable
        查询语句 = CStr(e)
        绑定命令 = New OleDb.OleDbCommand(查询语句, CType(s, OleDb.OleDbConnection))

        ' Reading the table back by the name passed to Fill gives the filled table. Any exception
        ' is shown in a message box instead of being thrown, and the caller then gets the empty
        ' DataTable created above.
        Try
            绑定答案.SelectCommand = 绑定命令
            绑定答案.Fill(数据库, CStr(o))
            表 = 数据库.Tables(CStr(o))
            Return 表
        Catch ex As System.Exception
            MsgBox(ex.ToString)
            Return 表
        End Try

    End Function
    '3
    '读取数据
    Public Shared Function HasRecords(ByVal e As Object) As Boolean
        ' Answers whether the key-filtered query yields at least one row; only the first Read
        ' matters. The reader is closed on both paths, because an OLE DB connection cannot run
        ' another command while a reader is open on it. An exception from ExecuteReader propagates
        ' to the caller.
        Dim 连接库 As OleDb.OleDbConnection '连接库
        Dim 查询语句 As String '语句
        Dim 查询命令 As OleDb.OleDbCommand
        Dim 读取 As OleDb.OleDbDataReader '创建一个对象
        Dim 判断 As Boolean

        连接库 = App.AppStartup.Database.GetOleDbConnection()
        查询语句 = Resources2.ResourceStrings.GetString(72206) & Replace(CStr(e), "'", "''") & Resources2.ResourceStrings.GetString(7784)
        查询命令 = New OleDb.OleDbCommand(查询语句, 连接库)
        读取 = 查询命令.ExecuteReader()
        判断 = 读取.Read()
        If 判断 = True Then
            读取.Close()
            Return True
        Else
            读取.Close()
            Return False
        End If

    End Function
    '4
    '读取数据
    Public Shared Function GetScalarText(ByVal e As Object) As String
        ' Returns column 0 of the first matching row as text. When no row matches, or CStr cannot
        ' convert the value (a DBNull, for example, throws InvalidCastException), the method
        ' returns the fallback resource string 7520 in both cases, so callers cannot tell the two
        ' apart.
        Dim 连接库 As OleDb.OleDbConnection '连接库
        Dim 语句 As String '语句
        Dim 查询命令 As OleDb.OleDbCommand
        Dim 读取 As OleDb.OleDbDataReader '创建一个对象
        Dim 判断 As Boolean
        Dim 获取 As String

        连接库 = App.AppStartup.Database.GetOleDbConnection()
        语句 = Resources2.ResourceStrings.GetString(72270) & Replace(CStr(e), "'", "''") & Resources2.ResourceStrings.GetString(7784)
        查询命令 = New OleDb.OleDbCommand(语句, 连接库)
        读取 = 查询命令.ExecuteReader()
        判断 = 读取.Read()
        If 判断 = True Then

            Try
                获取 = CStr(读取.GetValue(0))
            Catch ex As Exception

                获取 = Resources2.ResourceStrings.GetString(7520)

            End Try

            读取.Close()

        Else
            获取 = Resources2.ResourceStrings.GetString(7520)
            读取.Close()
        End If
        Return 获取
    End Function
    '5
    Public Shared Function GetValueText(ByVal e As Object) As String
        ' Follows the same flow as GetScalarText but uses query fragment 72362. It returns the
        ' first column of the first row, or resource string 7520 when there is no row or the value
        ' fails CStr.
        Dim 连接库 As OleDb.OleDbConnection '连接库
        Dim 语句 As String '语句
        Dim 查询命令 As OleDb.OleDbCommand
        Dim 读取 As OleDb.OleDbDataReader '创建一个对象
        Dim 判断 As Boolean
        Dim 获取 As String

        连接库 = App.AppStartup.Database.GetOleDbConnection()
        语句 = Resources2.ResourceStrings.GetString(72362) & Replace(CStr(e), "'", "''") & Resources2.ResourceStrings.GetString(7784)
        查询命令 = New OleDb.OleDbCommand(语句, 连接库)
        读取 = 查询命令.ExecuteReader()
        判断 = 读取.Read()
        If 判断 = True Then

            Try
                获取 = CStr(读取.GetValue(0))
            Catch ex As Exception

                获取 = Resources2.ResourceStrings.GetString(7520)

            End Try

            读取.Close()

        Else
            获取 = Resources2.ResourceStrings.GetString(7520)
            读取.Close()
        End If
        Return 获取
    End Function
    '6
    '读取数据
    Public Shared Function ReadRecord(ByVal e As Object) As App.Runtime.StartupSequence
        ' Maps the first matching row onto a new StartupSequence by column position. The resource
        ' query must therefore select exactly these thirteen columns in this order: Id, six text
        ' columns, Scale, Unit, then Count, Price, Total and Balance. When nothing matches, the
        ' object comes back with its default field values.
        Dim 记录 As App.Runtime.StartupSequence
        Dim 连接库 As OleDb.OleDbConnection '连接库
        Dim 语句 As String '语句
        Dim 查询命令 As OleDb.OleDbCommand
        Dim 读取 As OleDb.OleDbDataReader '创建一个对象
        Dim 判断 As Boolean

        记录 = New App.Runtime.StartupSequence
        连接库 = App.AppStartup.Database.GetOleDbConnection()
        语句 = Resources2.ResourceStrings.GetString(72454) & Replace(CStr(e), "'", "''") & Resources2.ResourceStrings.GetString(7784)
        查询命令 = New OleDb.OleDbCommand(语句, 连接库)
        读取 = 查询命令.ExecuteReader()
        ' Any conversion failure, such as a DBNull passed to CStr, CLng or CDbl, ends the method
        ' with an exception. The Finally block still closes the reader, and closing an already
        ' closed reader has no effect.
        Try
        判断 = 读取.Read()
        If 判断 = True Then
            记录.Id = CLng(读取.GetValue(0))
            记录.Code = CStr(读取.GetValue(1))
            记录.Title = CStr(读取.GetValue(2))
            记录.Prefix = CStr(读取.GetValue(3))
            记录.Suffix = CStr(读取.GetValue(4))
            记录.Notes = CStr(读取.GetValue(5))
            记录.Category = CStr(读取.GetValue(6))
            记录.Scale = CDbl(读取.GetValue(7))
            记录.Unit = CStr(读取.GetValue(8))
            记录.Count = CDbl(读取.GetValue(9))
            记录.Price = CDbl(读取.GetValue(10))
            记录.Total = CDbl(读取.GetValue(11))
            记录.Balance = CDbl(读取.GetValue(12))
            读取.Close()
            Return 记录
        Else
            读取.Close()
            Return 记录
        End If
        Finally
            读取.Close()
        End Try
    End Function
    '7
    '导入数据
    Public Shared Function SaveRecord(ByVal e As Object) As Boolean
        ' Writes every field of a StartupSequence except Id through resource statement 72598.
        ' OleDb binds parameters by position, not by name, so this array order must match the
        ' order of the placeholders in that statement. Returns True only when the provider reports
        ' at least one affected row.
        Dim 语句 As String
        Dim 保存型式 As OleDb.OleDbParameter()
        Dim 数据库 As OleDb.OleDbConnection
        Dim SQL命令 As OleDb.OleDbCommand
        Dim 检测数据库 As Boolean

        语句 = Resources2.ResourceStrings.GetString(72598)
        保存型式 = New OleDb.OleDbParameter() {
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24358), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25406), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25420), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25430), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25440), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25450), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25460), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25470), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(32014), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25490), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25480), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(69998), OleDb.OleDbType.Decimal)
        }
        数据库 = App.AppStartup.Database.GetOleDbConnection()
        SQL命令 = New OleDb.OleDbCommand(语句, 数据库)
        检测数据库 = 保存型式 IsNot Nothing
        If 检测数据库 Then
            SQL命令.Parameters.AddRange(保存型式)
        End If

        保存型式(0).Value = CType(e, App.Runtime.StartupSequence).Code
        保存型式(1).Value = CType(e, App.Runtime.StartupSequence).Title
        保存型式(2).Value = CType(e, App.Runtime.StartupSequence).Prefix
        保存型式(3).Value = CType(e, App.Runtime.StartupSequence).Suffix
        保存型式(4).Value = CType(e, App.Runtime.StartupSequence).Notes
        保存型式(5).Value = CType(e, App.Runtime.StartupSequence).Category
        保存型式(6).Value = CType(e, App.Runtime.StartupSequence).Scale
        保存型式(7).Value = CType(e, App.Runtime.StartupSequence).Unit
        保存型式(8).Value = CType(e, App.Runtime.StartupSequence).Count
        保存型式(9).Value = CType(e, App.Runtime.StartupSequence).Price
        保存型式(10).Value = CType(e, App.Runtime.StartupSequence).Total
        保存型式(11).Value = CType(e, App.Runtime.StartupSequence).Balance

        ' ExecuteNonQuery returns the affected-row count, so zero affected rows yields False. A
        ' provider error is thrown rather than turned into False.
        If SQL命令.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    '8
    '导入数据
    Public Shared Function InsertRecord(ByVal e As Object) As Boolean
        ' Identical to SaveRecord, with the same twelve parameters in the same order, except that
        ' the statement comes from resource 72836. A change to the field list has to be made in
        ' both methods.
        Dim 语句 As String
        Dim 保存型式 As OleDb.OleDbParameter()
        Dim 数据库 As OleDb.OleDbConnection
        Dim SQL命令 As OleDb.OleDbCommand
        Dim 检测数据库 As Boolean

        语句 = Resources2.ResourceStrings.GetString(72836)
        保存型式 = New OleDb.OleDbParameter() {
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24358), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25406), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25420), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25430), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25440), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25450), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25460), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25470), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(32014), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25490), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25480), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(69998), OleDb.OleDbType.Decimal)
        }
        数据库 = App.AppStartup.Database.GetOleDbConnection()
        SQL命令 = New OleDb.OleDbCommand(语句, 数据库)
        检测数据库 = 保存型式 IsNot Nothing
        If 检测数据库 Then
            SQL命令.Parameters.AddRange(保存型式)
        End If

        保存型式(0).Value = CType(e, App.Runtime.StartupSequence).Code
        保存型式(1).Value = CType(e, App.Runtime.StartupSequence).Title
        保存型式(2).Value = CType(e, App.Runtime.StartupSequence).Prefix
        保存型式(3).Value = CType(e, App.Runtime.StartupSequence).Suffix
        保存型式(4).Value = CType(e, App.Runtime.StartupSequence).Notes
        保存型式(5).Value = CType(e, App.Runtime.StartupSequence).Category
        保存型式(6).Value = CType(e, App.Runtime.StartupSequence).Scale
        保存型式(7).Value = CType(e, App.Runtime.StartupSequence).Unit
        保存型式(8).Value = CType(e, App.Runtime.StartupSequence).Count
        保存型式(9).Value = CType(e, App.Runtime.StartupSequence).Price
        保存型式(10).Value = CType(e, App.Runtime.StartupSequence).Total
        保存型式(11).Value = CType(e, App.Runtime.StartupSequence).Balance

        If SQL命令.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    '9
    '修改库数据
    Public Shared Function UpdateRecord(ByVal e As Object) As Boolean
        ' Only Scale, Count and Price are bound, in that order. The row is chosen by appending the
        ' numeric Id as plain text to the resource statement, so an Id of 42 adds 42 to its end.
        ' Total, Balance and the text fields are not passed to this statement.
        Dim 语句 As String
        Dim 保存型式 As OleDb.OleDbParameter()
        Dim 数据库 As OleDb.OleDbConnection
        Dim SQL命令 As OleDb.OleDbCommand
        Dim 检测数据库 As Boolean

        语句 = Resources2.ResourceStrings.GetString(73082) & CType(e, App.Runtime.StartupSequence).Id.ToString()
        保存型式 = New OleDb.OleDbParameter() {
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25460), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(32014), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25490), OleDb.OleDbType.Decimal)
        }
        数据库 = App.AppStartup.Database.GetOleDbConnection()
        SQL命令 = New OleDb.OleDbCommand(语句, 数据库)
        检测数据库 = 保存型式 IsNot Nothing
        If 检测数据库 Then
            SQL命令.Parameters.AddRange(保存型式)
        End If

        保存型式(0).Value = CType(e, App.Runtime.StartupSequence).Scale
        保存型式(1).Value = CType(e, App.Runtime.StartupSequence).Count
        保存型式(2).Value = CType(e, App.Runtime.StartupSequence).Price

        If SQL命令.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    '10
    Public Shared Function TryExecuteStatement(ByVal e As Object) As Boolean
        ' Unlike the key lookups, the argument is bound as a parameter rather than spliced into
        ' the text, so no quote doubling is needed. The name "?" given to AddWithValue plays no
        ' part in matching, because OleDb binds the single placeholder by position.
        Dim 语句 As String
        Dim 数据库 As OleDb.OleDbConnection
        Dim SQL命令 As OleDb.OleDbCommand

        语句 = Resources2.ResourceStrings.GetString(73188) & "?"
        数据库 = App.AppStartup.Database.GetOleDbConnection()
        SQL命令 = New OleDb.OleDbCommand(语句, 数据库)
        SQL命令.Parameters.AddWithValue("?", CStr(e))

        ' Returns True when at least one row is affected; database errors propagate as exceptions.
        If SQL命令.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    '11
    Public Shared Function ExecuteStatement(ByVal e As Object) As Boolean
        ' Builds its statement the same way as the key lookups, with quote-doubled text between
        ' two fragments. Reports True only when the statement affects at least one row.
        Dim 语句 As String
        Dim 数据库 As OleDb.OleDbConnection
        Dim SQL命令 As OleDb.OleDbCommand

        语句 = Resources2.ResourceStrings.GetString(73244) & Replace(CStr(e), "'", "''") & Resources2.ResourceStrings.GetString(7784)
        数据库 = App.AppStartup.Database.GetOleDbConnection()
        SQL命令 = New OleDb.OleDbCommand(语句, 数据库)

        If SQL命令.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
End Namespace
