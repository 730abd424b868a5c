' Reads and writes rows of the 店铺资料库 table and looks up entries in 拼音库 through OLE DB, with every
' method taking its connection from App.AppStartup.Database.GetOleDbConnection and none opening or
' closing it. Queries return a DataTable, a Boolean, a string or a Startup.StateInitializer whose
' fields map by column position onto 店铺资料库. Writes take a StateInitializer or a key and report
' whether at least one row was affected. Text keys are either spliced into the SQL with single
' quotes doubled or bound as parameters, which OLE DB matches by position, not by name.
Namespace DataAccess12
Friend Class OleDbHelper
    ''' <summary>
    ''' 查询店铺列表
    ''' </summary>
    Public Shared Function LoadTable(ByVal e As Object) As DataTable

        Dim dt As DataTable = Nothing

        Dim sql As String

        Dim Q As String
        Dim con As OleDb.OleDbConnection

        con = App.AppStartup.Database.GetOleDbConnection
        ' Each single quote in the status text is doubled so it stays inside the literal, e.g.
        ' 12'号 becomes 12''号 and the query compares against 12'号.
        Q = "Select * from 店铺资料库 where 店铺状态='" & Replace(CStr(e), "'", "''") & "'"
        sql = "店铺资料库"
        ' The second argument is only the name given to the filled table; the rows come from Q.
        dt = FillDataTable(Q, sql, con)

        Return dt

    End Function

    ''' <summary>
    ''' 从数据库获取数据填充至内存表
    ''' </summary>
    ''' <param name="e">SQL查询语句</param>
    ''' <param name="o">内存表名</param>
    ''' <param name="s">数据库连接</param>
    Public Shared Function FillDataTable(ByVal e As Object, ByVal o As Object, ByVal s As Object) As DataTable

        ' Fill opens a closed connection itself and closes it again, unlike the ExecuteReader and
        ' ExecuteNonQuery calls elsewhere, which need it already open.
        Dim ad As New OleDb.OleDbDataAdapter  '数据集适配器
        Dim dt As New DataTable

        Dim Q As String = CStr(e)
        Dim cmd As New OleDb.OleDbCommand(Q, CType(s, OleDb.OleDbConnection))

        Dim ds As New DataSet
        Try
            With ad

                .SelectCommand = cmd

                '设置对应表名给内存表
                .Fill(ds, CStr(o))
                ' The table is fetched by the same name that Fill gave it, so o must reach both
                ' calls as the same string.
                dt = ds.Tables(CStr(o))

            End With

            Return dt
        Catch er As Exception
            ' On any failure the exception text is shown in a message box and the empty DataTable
            ' created above is returned, so callers get zero rows rather than Nothing.
            MsgBox(er.ToString)
            Return dt
        End Try

    End Function


    ''' <summary>
    ''' 查询指定店铺
    ''' </summary>
    ''' <param name="e">店铺名称,例 '12号'</param>
    Public Shared Function RecordExists(ByVal e As Object) As Boolean

        Dim Q As String
        Dim con As OleDb.OleDbConnection

        con = App.AppStartup.Database.GetOleDbConnection
        Q = "Select * from 店铺资料库 where 店铺名称='" & Replace(CStr(e), "'", "''") & "'"

        Dim cmd As New OleDb.OleDbCommand(Q, con)
        ' Only whether a first row exists matters; the reader is closed on both return paths
        ' before the connection is reused.
        Dim r As OleDb.OleDbDataReader = cmd.ExecuteReader
        If r.Read() Then
            r.Close()
            Return True
        End If

        r.Close()
        Return False

    End Function

    ''' <summary>
    ''' 查询指定店铺
    ''' </summary>
    ''' <param name="e">店铺名称,例 '12号'</param>
    Public Shared Function ReadRecord(ByVal e As Object) As Startup.StateInitializer

        Dim Q As String
        Dim con As OleDb.OleDbConnection

        Dim S As New Startup.StateInitializer
        con = App.AppStartup.Database.GetOleDbConnection
        Q = "Select * from 店铺资料库 where 店铺名称='" & Replace(CStr(e), "'", "''") & "'"

        Dim cmd As New OleDb.OleDbCommand(Q, con)
        Dim r As OleDb.OleDbDataReader = cmd.ExecuteReader
        If r.Read() Then

            ' Fields are filled by column index from Select *, so the table's column order fixes
            ' the mapping; a DBNull in any of these columns makes its CStr, CLng or CDbl
            ' conversion throw.
            S.Offset = CLng(r.GetValue(0))
            S.Label = CStr(r.GetValue(1))
            S.Title = CStr(r.GetValue(2))
            S.Caption = CStr(r.GetValue(3))
            S.Description = CStr(r.GetValue(4))
            S.Prefix = CStr(r.GetValue(5))
            S.Suffix = CStr(r.GetValue(6))
            S.Weight = CDbl(r.GetValue(7))
            S.Tag = CStr(r.GetValue(8))
            S.Ratio = CDbl(r.GetValue(9))
            S.Scale = CDbl(r.GetValue(10))
            S.Note = CStr(r.GetValue(11))

            r.Close()
            Return S

        End If

        ' With no matching name, a fresh StateInitializer with default field values is returned,
        ' which the caller cannot tell apart from a real row without calling RecordExists first.
        r.Close()
        Return S

    End Function


    ''' <summary>
    ''' 拼音缩写
    ''' </summary>
    ''' <param name="e">中文文本</param>
    Public Shared Function ReadFirstValue(ByVal e As Object) As String

        Dim Q As String
        Dim con As OleDb.OleDbConnection

        Dim Bl As String
        con = App.AppStartup.Database.GetOleDbConnection
        Q = "Select 字母 from 拼音库 where 音节='" & Replace(CStr(e), "'", "''") & "'"

        Dim cmd As New OleDb.OleDbCommand(Q, con)
        Dim r As OleDb.OleDbDataReader = cmd.ExecuteReader
        If r.Read() Then

            Try
                ' A DBNull or unconvertible 字母 value falls back to the same "空" result as a
                ' missing row.
                Bl = CStr(r.GetValue(0))
            Catch ex As Exception
                Bl = "空"
            End Try

            r.Close()
            Return Bl

        End If

        ' "空" is the single result for both no match and a failed conversion.
        Bl = "空"
        r.Close()
        Return Bl

    End Function

    ''' <summary>
    ''' 拼音全称
    ''' </summary>
    ''' <param name="e">中文文本</param>
    Public Shared Function ReadStringValue(ByVal e As Object) As String

        Dim Q As String
        Dim con As OleDb.OleDbConnection

        Dim Bl As String
        con = App.AppStartup.Database.GetOleDbConnection
        ' The pattern has a leading % only, so it matches 音节 values ending with the input, e.g.
        ' ang matches ang, bang and zhang; with no ORDER BY, which match comes first is not fixed.
        Q = "Select 音节 from 拼音库 where 音节 like '%" & Replace(CStr(e), "'", "''") & "'"

        Dim cmd As New OleDb.OleDbCommand(Q, con)
        Dim r As OleDb.OleDbDataReader = cmd.ExecuteReader
        If r.Read() Then

            Try
                Bl = CStr(r.GetValue(0))
            Catch ex As Exception
                Bl = "空"
            End Try

            r.Close()
            Return Bl

        End If

        Bl = "空"
        r.Close()
        Return Bl

    End Function


    ''' <summary>
    ''' 增加店铺
    ''' </summary>
    Public Shared Function InsertRecord(ByVal e As Object) As Boolean

        Dim Q As String
        Dim paras As OleDb.OleDbParameter()
        Dim con As OleDb.OleDbConnection

        ' OLE DB binds these by order, so the array below must list its parameters in the same
        ' order as the placeholders, and with no column list the values fill the table's columns
        ' in order.
        Q = "insert into 店铺资料库 values(@陆,@0,@1,@2,@3,@4,@5,@6,@7,@8,@9)"
        paras = New OleDb.OleDbParameter() {New OleDb.OleDbParameter("@陆", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@0", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@1", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@2", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@3", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@4", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@5", OleDb.OleDbType.Decimal),
                                            New OleDb.OleDbParameter("@6", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@7", OleDb.OleDbType.Decimal),
                                            New OleDb.OleDbParameter("@8", OleDb.OleDbType.Decimal),
                                            New OleDb.OleDbParameter("@9", OleDb.OleDbType.VarChar)
                                            }
        con = App.AppStartup.Database.GetOleDbConnection
        Dim cmd As New OleDb.OleDbCommand(Q, con)

        If paras IsNot Nothing Then
            cmd.Parameters.AddRange(paras)
        End If

        ' Offset is not bound here. Each CType throws if e is not a StateInitializer.
        paras(0).Value = CType(e, Startup.StateInitializer).Label
        paras(1).Value = CType(e, Startup.StateInitializer).Title
        paras(2).Value = CType(e, Startup.StateInitializer).Caption
        paras(3).Value = CType(e, Startup.StateInitializer).Description
        paras(4).Value = CType(e, Startup.StateInitializer).Prefix
        paras(5).Value = CType(e, Startup.StateInitializer).Suffix
        paras(6).Value = CType(e, Startup.StateInitializer).Weight
        paras(7).Value = CType(e, Startup.StateInitializer).Tag
        paras(8).Value = CType(e, Startup.StateInitializer).Ratio
        paras(9).Value = CType(e, Startup.StateInitializer).Scale
        paras(10).Value = CType(e, Startup.StateInitializer).Note

        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' 根据店铺名称更新店铺
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal e As Object) As Boolean

        Dim Q As String
        Dim paras As OleDb.OleDbParameter()
        Dim con As OleDb.OleDbConnection

        ' There is no @4. The array must still follow placeholder order, with @陆 last because it
        ' appears last in the WHERE clause.
        Q = "update 店铺资料库 set 户主名称=@0,租金金额=@1,押金金额=@2,分类编号=@3,店铺位置=@5,店铺状态=@6,月数截止=@7,年份截止=@8 where 店铺名称=@陆"
        paras = New OleDb.OleDbParameter() {New OleDb.OleDbParameter("@0", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@1", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@2", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@3", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@5", OleDb.OleDbType.Decimal),
                                            New OleDb.OleDbParameter("@6", OleDb.OleDbType.VarChar),
                                            New OleDb.OleDbParameter("@7", OleDb.OleDbType.Decimal),
                                            New OleDb.OleDbParameter("@8", OleDb.OleDbType.Decimal),
                                            New OleDb.OleDbParameter("@陆", OleDb.OleDbType.VarChar)
                                            }
        con = App.AppStartup.Database.GetOleDbConnection
        Dim cmd As New OleDb.OleDbCommand(Q, con)

        If paras IsNot Nothing Then
            cmd.Parameters.AddRange(paras)
        End If

        ' The indexes follow the array order, not the digits in the names: paras(4) is @5 and
        ' receives Weight.
        paras(0).Value = CType(e, Startup.StateInitializer).Title
        paras(1).Value = CType(e, Startup.StateInitializer).Caption
        paras(2).Value = CType(e, Startup.StateInitializer).Description
        paras(3).Value = CType(e, Startup.StateInitializer).Prefix
        paras(4).Value = CType(e, Startup.StateInitializer).Weight
        paras(5).Value = CType(e, Startup.StateInitializer).Tag
        paras(6).Value = CType(e, Startup.StateInitializer).Ratio
        paras(7).Value = CType(e, Startup.StateInitializer).Scale
        ' Label is only the lookup key, so a shop's name cannot be changed through this method,
        ' and Offset and Note are not written.
        paras(8).Value = CType(e, Startup.StateInitializer).Label

        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' 根据店铺编号更新金额
    ''' </summary>
    Public Shared Function SaveAmounts(ByVal e As Object) As Boolean

        Dim Q As String
        Dim paras As OleDb.OleDbParameter()
        Dim con As OleDb.OleDbConnection

        ' Offset is a Long, so its text is plain digits, e.g. 12 gives where 店铺编号=12; the three
        ' amounts go in as parameters.
        Q = "update 店铺资料库 set 租金金额=@5,押金金额=@7,店铺状态=@8 where 店铺编号=" & CType(e, Startup.StateInitializer).Offset.ToString
        paras = New OleDb.OleDbParameter() {New OleDb.OleDbParameter("@5", OleDb.OleDbType.Decimal),
                                            New OleDb.OleDbParameter("@7", OleDb.OleDbType.Decimal),
                                            New OleDb.OleDbParameter("@8", OleDb.OleDbType.Decimal)
                                            }
        con = App.AppStartup.Database.GetOleDbConnection
        Dim cmd As New OleDb.OleDbCommand(Q, con)

        If paras IsNot Nothing Then
            cmd.Parameters.AddRange(paras)
        End If

        ' All three are bound as Decimal, including Scale, which is written to 店铺状态.
        paras(0).Value = CType(e, Startup.StateInitializer).Weight
        paras(1).Value = CType(e, Startup.StateInitializer).Ratio
        paras(2).Value = CType(e, Startup.StateInitializer).Scale

        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' 根据店铺名称删除店铺
    ''' </summary>
    ''' <param name="e">店铺名称,例 '12号'</param>
    Public Shared Function ExecuteCommand(ByVal e As Object) As Boolean

        Dim Q As String
        Dim con As OleDb.OleDbConnection

        Q = "delete  from 店铺资料库 where 店铺名称='" & Replace(CStr(e), "'", "''") & "'"

        con = App.AppStartup.Database.GetOleDbConnection
        Dim cmd As New OleDb.OleDbCommand(Q, con)

        ' The row count decides the result: zero matches return False, and if several rows share
        ' the name, all are deleted and the result is True.
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' 根据店铺编号删除店铺
    ''' </summary>
    ''' <param name="e">店铺编号</param>
    Public Shared Function TryExecute(ByVal e As Object) As Boolean

        Dim Q As String
        Dim con As OleDb.OleDbConnection

        Q = "delete  from 店铺资料库 where 店铺编号=@0"

        con = App.AppStartup.Database.GetOleDbConnection
        Dim cmd As New OleDb.OleDbCommand(Q, con)
        ' AddWithValue takes the parameter type from the runtime type of e, so the same id passed
        ' as a string or as a number may be compared differently.
        cmd.Parameters.AddWithValue("@0", e)

        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
End Namespace
