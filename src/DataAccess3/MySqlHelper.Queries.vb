' Builds and runs MySQL statements whose column lists come from the static arrays
' au.UserRecord.ffj, ffk and ffl, which must stay aligned index by index. ffj(i) gives the column
' and parameter name, ffk(i) names the UserRecord property read or written by reflection, and
' ffl(i) is the type text that picks the parameter's MySqlDbType. Every method receives its
' connection as Object and casts it to MySqlConnection, so the caller opens it and owns it.
' Selects either fill a DataTable through FillDataTable or map one row onto a new UserRecord.
' Inserts and updates skip entry 0 and bind entries 1 onward.
Namespace DataAccess3
Partial Class MySqlHelper
    ''' <summary>
    ''' Returns the memberconsume rows whose ConsumerDateTime falls on any day from the start
    ''' picker's date through the end picker's date, inclusive. Both pickers arrive as Object and
    ''' are cast to DateTimePicker, so any other type makes the cast throw.
    ''' </summary>
    Public Shared Function SearchTable(ByVal startTime As Object, ByVal EndTime As Object, ByVal cNection As Object) As DataTable
        Dim tablename As String = ""
        Dim str As String = ""
        Dim strSQl As String = ""
        Dim index, xiaofei As Integer

        ' Index 0 of ffj is skipped. With ffj entries a, b, c and d, xiaofei is 3 and the loop
        ' yields "b,c,d", with no comma after the last entry.
        xiaofei = au.UserRecord.ffj.Length - 1
        ' If ffj has a single entry, the list stays empty and the SELECT is invalid. FillDataTable
        ' then throws.
        For index = 1 To xiaofei
            If index = xiaofei Then
                strSQl = strSQl & au.UserRecord.ffj(index)
            Else
                strSQl = strSQl & au.UserRecord.ffj(index) & ","
            End If
        Next

        ' The end bound is midnight after the end date, compared with a strict "<", so the whole
        ' end day is kept. An end picker on day D gives `ConsumerDateTime` < 'D+1 00:00:00'. Only
        ' the date part of either picker is used.
        str = "Select " & strSQl & " from memberconsume Where`ConsumerDateTime`>='" & Format(CType(startTime, DateTimePicker).Value, "yyyy-MM-dd") & " 00:00:00" & "' and`ConsumerDateTime`<'" & Format(CType(EndTime, DateTimePicker).Value.AddDays(1), "yyyy-MM-dd") & " 00:00:00" & "'"
        ' This name is only the key under which FillDataTable stores the table in its DataSet and
        ' looks it up again. It is not the table being queried.
        tablename = "`vipxiaofei`"
        Dim dt As DataTable = FillDataTable(str, tablename, cNection)

        Return dt
    End Function

    Public Shared Function CheckRecordExists(ByVal e As Object, ByVal selectcn As Object) As Boolean
        Dim strsql As String
        Dim Isistence As Boolean
        strsql = "Select*from vipxiaofei Where `name`=@name"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, CType(selectcn, MySql.Data.MySqlClient.MySqlConnection))
        cmd.Parameters.AddWithValue("@name", e)
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        reader = cmd.ExecuteReader
        ' Only the first row is read. The reader is closed on both paths before returning, because
        ' the MySQL connector allows one open reader per connection and a later command on
        ' selectcn would fail while it stays open.
        Isistence = reader.Read
        If Isistence = True Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Loads the first vipxiaofei row whose name matches into a new UserRecord. If no row matches,
    ''' the record comes back with its default property values.
    ''' </summary>
    Public Shared Function MapReaderToRecord(ByVal jianceleixin As Object, ByVal selectcn As Object) As au.UserRecord
        Dim info As au.UserRecord
        Dim strsql As String
        Dim Props As System.Type
        Dim sqlstr As String
        Dim xiaofei As Integer
        Dim v, n As Integer

        info = New au.UserRecord
        Props = GetType(au.UserRecord)
        sqlstr = ""
        xiaofei = au.UserRecord.ffj.Length - 1
        ' Unlike the insert and update builders, this list starts at ffj(0). Reader ordinal n
        ' therefore matches column ffj(n), and its value is written to property ffk(n).
        For v = 0 To xiaofei
            If v = xiaofei Then
                sqlstr = sqlstr & au.UserRecord.ffj(v)
            Else
                sqlstr = sqlstr & au.UserRecord.ffj(v) & ","
            End If
        Next
        strsql = "Select " & sqlstr & " from `vipxiaofei`Where `name`=@name"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, CType(selectcn, MySql.Data.MySqlClient.MySqlConnection))
        cmd.Parameters.AddWithValue("@name", jianceleixin)
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        reader = cmd.ExecuteReader
        Try
        If reader.Read Then
            For n = 0 To xiaofei
                ' If ffk(n) names no property of UserRecord, or the value can't be assigned to
                ' that property, this line throws, and the Finally below still closes the reader.
                Props.GetProperty(au.UserRecord.ffk(n)).SetValue(info, reader.GetValue(n), Nothing)
            Next
            reader.Close()
        Else
            reader.Close()
        End If
        Finally
            ' Close runs again here after either branch has closed the reader. This covers an
            ' exception thrown while values are being copied.
            reader.Close()
        End Try
        Return info

    End Function
#Region "update函数"
    Public Shared Function AddParametersFromObject(ByVal e As Object, ByVal o As Object) As Boolean
        Dim strsql As String
        Dim zifuStar As String = ""
        Dim zifuEnd As String = ""
        Dim xiaofei As Integer
        Dim v As Integer
        Dim m, n As Integer

        xiaofei = au.UserRecord.ffj.Length - 1

        For v = 1 To xiaofei
            If v = xiaofei Then
                zifuStar = zifuStar & au.UserRecord.ffj(v)
                zifuEnd = zifuEnd & "@" & au.UserRecord.ffj(v)
            Else
                zifuStar = zifuStar & au.UserRecord.ffj(v) & ","
                zifuEnd = zifuEnd & "@" & au.UserRecord.ffj(v) & ","
            End If
        Next
        strsql = "insert into xiaofeileixin(" & zifuStar & ") values(" & zifuEnd & ")"
        Dim Parameters() As MySql.Data.MySqlClient.MySqlParameter
        ' Parameters holds xiaofei entries, indexed 0 to xiaofei-1, so ffj(m) maps to Parameters(m
        ' - 1).
        ReDim Parameters(xiaofei - 1)

        For m = 1 To xiaofei
            ' The type text in ffl(m) is compared with resource strings, and the matching case
            ' picks the MySqlDbType. The parameter name repeats "@" & ffj(m), so it matches its
            ' placeholder in the SQL.
            Select Case au.UserRecord.ffl(m)
                Case Resources2.ResourceStrings.ahak(14950)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.DateTime)
                Case Resources2.ResourceStrings.ahak(13720)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                Case Resources2.ResourceStrings.ahak(14958)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.Int32)
                Case Resources2.ResourceStrings.ahak(14968)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.Decimal)
                Case Resources2.ResourceStrings.ahak(14978)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.MediumBlob)
            End Select
        Next

        Dim sqlcmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, CType(o, MySql.Data.MySqlClient.MySqlConnection))

        ''对数据库连接命令的参数进行优化 
        If Parameters IsNot Nothing Then
            ' The collection receives these same parameter objects. The values assigned in the
            ' loop below are therefore the ones ExecuteNonQuery sends.
            sqlcmd.Parameters.AddRange(Parameters)
        End If

        Dim Props As System.Type
        Props = GetType(au.UserRecord)

        For n = 1 To xiaofei
            ' Each value is read by reflection from property ffk(n) of e, so ffk(n) must name the
            ' property that belongs to column ffj(n).
            Parameters(n - 1).Value = Props.GetProperty(au.UserRecord.ffk(n)).GetValue(e, Nothing)
        Next

        If sqlcmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function BuildUpdateParameters(ByVal e As Object, ByVal o As Object, ByVal s As Object) As Boolean
        Dim strsql As String
        Dim sqlstr As String = ""
        Dim xiaofei As Integer
        Dim v As Integer
        Dim m, n As Integer

        xiaofei = au.UserRecord.ffj.Length - 1

        For v = 1 To xiaofei
            If v = xiaofei Then
                sqlstr = sqlstr & au.UserRecord.ffj(v) & "=@" & au.UserRecord.ffj(v)
            Else
                sqlstr = sqlstr & au.UserRecord.ffj(v) & "=@" & au.UserRecord.ffj(v) & ","
            End If
        Next
        strsql = "Update xiaofeileixin SET" & " " & sqlstr & " " & "WHERE `id`=@xuhao"
        Dim Parameters() As MySql.Data.MySqlClient.MySqlParameter
        ReDim Parameters(xiaofei - 1)

        For m = 1 To xiaofei
            Select Case au.UserRecord.ffl(m)
                Case Resources2.ResourceStrings.ahak(14950)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.DateTime)
                Case Resources2.ResourceStrings.ahak(13720)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.VarChar)
                Case Resources2.ResourceStrings.ahak(14958)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.Int32)
                Case Resources2.ResourceStrings.ahak(14968)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.Decimal)
                Case Resources2.ResourceStrings.ahak(14978)
                    Parameters(m - 1) = New MySql.Data.MySqlClient.MySqlParameter("@" & au.UserRecord.ffj(m), MySql.Data.MySqlClient.MySqlDbType.MediumBlob)
            End Select
        Next

        Dim sqlcmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, CType(s, MySql.Data.MySqlClient.MySqlConnection))

        ''对数据库连接命令的参数进行优化 
        If Parameters IsNot Nothing Then
            sqlcmd.Parameters.AddRange(Parameters)
        End If
        ' @xuhao is added after the column parameters. Binding is by name, so its position in the
        ' collection does not matter.
        sqlcmd.Parameters.AddWithValue("@xuhao", o)

        Dim Props As System.Type
        Props = GetType(au.UserRecord)

        For n = 1 To xiaofei
            Parameters(n - 1).Value = Props.GetProperty(au.UserRecord.ffk(n)).GetValue(e, Nothing)
        Next

        If sqlcmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function
#End Region

    ''' <summary>
    ''' Runs a statement built from the resource text ahak(18150), then the escaped value of e, then
    ''' a closing single quote. It returns True when ExecuteNonQuery reports a count above zero.
    ''' </summary>
    Public Shared Function RecordCountExists(ByVal e As Object, ByVal selectcn As Object) As Boolean
        Dim strsql As String
        ' EscapeString escapes quotes and backslashes in the value. This matters because the value
        ' is placed inside a quoted literal instead of being bound as a parameter.
        strsql = Resources2.ResourceStrings.ahak(18150) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(e)) & "'"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, CType(selectcn, MySql.Data.MySqlClient.MySqlConnection))
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        End If
        Return False
    End Function

End Class
End Namespace
