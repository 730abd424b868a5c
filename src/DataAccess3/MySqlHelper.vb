' Provides the select, insert and delete helpers for the consumption tables. Most methods take the
' shared connection from App.AppStartup.dty, cast to App.Data2.DatabaseGateway, through
' GetMySqlConnection, while FillDataTable and GetRecordId use the connection passed in. Date-range
' selects build SQL text and hand it to FillDataTable, which fills a DataSet under a table key and
' returns that table. Lookups bind values as named parameters and close each reader before
' returning, since later commands share the same connection.
Namespace DataAccess3
Partial Class MySqlHelper
#Region "Select函数"
    ''' <summary>
    ''' Only the date part of each picker is used. The start gets " 00:00:00" appended, and the end
    ''' bound is the "yyyy-MM-dd" text of the day after the end date, compared with "<".
    ''' </summary>
    Public Shared Function GetTableBetweenDates(ByVal startTime As Object, ByVal EndTime As Object) As System.Data.DataTable
        ' The method neither opens nor closes this connection.
        Dim sqlconnection As MySql.Data.MySqlClient.MySqlConnection = CType(App.AppStartup.dty, App.Data2.DatabaseGateway).GetMySqlConnection()

        Dim str As String = "Select*from `xiaofei`Where`DateTime`>='" & Format(CType(startTime, DateTimePicker).Value, "yyyy-MM-dd") & " 00:00:00" & "' and`DateTime`<'" & Format(CType(EndTime, DateTimePicker).Value.Date.AddDays(1), "yyyy-MM-dd") & "'"

        Dim tablename As String
        ' The rows come from `xiaofei`. `vipxiaofei` is only the DataSet key that FillDataTable
        ' uses to hand the table back.
        tablename = "`vipxiaofei`"
        Dim sqldatatable As DataTable = FillDataTable(str, tablename, sqlconnection)
        Return sqldatatable
    End Function

    ''' <summary>
    ''' Runs the SQL text str on cNection and returns the DataSet table named zifu. Fill stores its
    ''' rows under that name and the same name is used to pick the table out again, so both lookups
    ''' rely on the one string.
    ''' </summary>
    Public Shared Function FillDataTable(ByVal str As Object, ByVal zifu As Object, ByVal cNection As Object) As DataTable
        Dim sqldataadapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim sqlDataset As New DataSet
        Dim sqldatatable As New DataTable

        ''声明一个新的DataAdapter数据适配器对象，为其指定SelectCommand属性值，将连接对象传入到Sql命令对象中。
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(CStr(str), CType(cNection, MySql.Data.MySqlClient.MySqlConnection))
        Try
            '核心代码：将数据读取到表推算数据的DATSet或者DataTable中。
            sqldataadapter.SelectCommand = cmd
            sqldataadapter.Fill(sqlDataset, CStr(zifu))
            ' Any error in the query or the fill is passed on to the caller.
            sqldatatable = sqlDataset.Tables(CStr(zifu))
        Catch ex As Exception
            ' Throw with no argument keeps the original stack trace for the caller.
            Throw
        End Try
        Return sqldatatable
    End Function

    ''' <summary>
    ''' Returns True when a xiaofeileixin row has `name` equal to consumetype. It follows the same
    ''' pattern as CheckRecordExists but uses the shared connection and a different table.
    ''' </summary>
    Public Shared Function RecordExists(ByVal consumetype As Object) As Boolean
        Dim strsql As String
        Dim Isistence As Boolean

        Dim sqlconnection As MySql.Data.MySqlClient.MySqlConnection = CType(App.AppStartup.dty, App.Data2.DatabaseGateway).GetMySqlConnection()
        strsql = "Select*from `xiaofeileixin`Where `name`=@name"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, sqlconnection)
        cmd.Parameters.AddWithValue("@name", consumetype)
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        reader = cmd.ExecuteReader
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
    ''' Fills a new UserRecord from the first xiaofeileixin row with this name. With no match, the
    ''' record keeps its default values.
    ''' </summary>
    Public Shared Function LoadUserRecord(ByVal name As Object) As au.UserRecord
        Dim strsql As String
        Dim xiaofei As New au.UserRecord
        Dim sqlconnection As MySql.Data.MySqlClient.MySqlConnection = CType(App.AppStartup.dty, App.Data2.DatabaseGateway).GetMySqlConnection()
        strsql = "Select*from `xiaofeileixin`Where `name`=@name"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, sqlconnection)
        cmd.Parameters.AddWithValue("@name", name)
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        reader = cmd.ExecuteReader
        Try
        If reader.Read Then
            ' Select * is read by position, so the first four columns of xiaofeileixin must hold,
            ' in order, the values for XuHao, ZhuCeRiQi, ZhangHao and ShiBieMa.
            xiaofei.XuHao = reader.GetValue(0)
            xiaofei.ZhuCeRiQi = reader.GetValue(1)
            xiaofei.ZhangHao = reader.GetValue(2)
            xiaofei.ShiBieMa = reader.GetValue(3)
            reader.Close()
        Else
            reader.Close()
        End If
        Finally
            reader.Close()
        End Try
        Return xiaofei
    End Function

#End Region

#Region "insert函数"
    ''' <summary>
    ''' Inserts one xiaofeileixin row from a UserRecord passed as Object and returns True when a row
    ''' is written. An argument that is not a UserRecord makes the CType casts below throw.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal info As Object) As Boolean
        Dim strsql As String
        Dim Parameters As MySql.Data.MySqlClient.MySqlParameter()

        strsql = "insert into `xiaofeileixin` (`name`,`chufarq`,`bianhao`)values(@name,@chufarq,@bianhao)"

        Parameters = New MySql.Data.MySqlClient.MySqlParameter() {
                                            New MySql.Data.MySqlClient.MySqlParameter("@chufarq", MySql.Data.MySqlClient.MySqlDbType.DateTime),
                                            New MySql.Data.MySqlClient.MySqlParameter("@name", MySql.Data.MySqlClient.MySqlDbType.VarChar),
                                            New MySql.Data.MySqlClient.MySqlParameter("@bianhao", MySql.Data.MySqlClient.MySqlDbType.VarChar)
                                          }

        Dim sqlconnection As MySql.Data.MySqlClient.MySqlConnection = CType(App.AppStartup.dty, App.Data2.DatabaseGateway).GetMySqlConnection()

        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, sqlconnection)

        ''对数据库连接命令的参数进行优化 
        If Parameters IsNot Nothing Then
            cmd.Parameters.AddRange(Parameters)
        End If
        ' Values are set by array position, while the SQL binds by name. Index 0 is @chufarq from
        ' ZhuCeRiQi, 1 is @name from ZhangHao, and 2 is @bianhao from ShiBieMa. Reordering the
        ' array would shift these pairings.
        Parameters(0).Value = CType(info, au.UserRecord).ZhuCeRiQi
        Parameters(1).Value = CType(info, au.UserRecord).ZhangHao
        Parameters(2).Value = CType(info, au.UserRecord).ShiBieMa

        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Inserts one row into `vipxiaofei` from a UserRecord, rather than updating one, and returns
    ''' True when a row is written.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal info As Object) As Boolean
        Dim strsql As String
        Dim Parameters As MySql.Data.MySqlClient.MySqlParameter()

        strsql = "insert into `vipxiaofei` (`name`,`zhuceriqi`,`daquanqq`)values(@name,@zhuceriqi,@daquanqq)"

        Parameters = New MySql.Data.MySqlClient.MySqlParameter() {
                                            New MySql.Data.MySqlClient.MySqlParameter("@zhuceriqi", MySql.Data.MySqlClient.MySqlDbType.DateTime),
                                            New MySql.Data.MySqlClient.MySqlParameter("@name", MySql.Data.MySqlClient.MySqlDbType.VarChar),
                                            New MySql.Data.MySqlClient.MySqlParameter("@daquanqq", MySql.Data.MySqlClient.MySqlDbType.VarChar)
                                          }

        Dim sqlconnection As MySql.Data.MySqlClient.MySqlConnection = CType(App.AppStartup.dty, App.Data2.DatabaseGateway).GetMySqlConnection()

        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, sqlconnection)

        ''对数据库连接命令的参数进行优化 
        If Parameters IsNot Nothing Then
            cmd.Parameters.AddRange(Parameters)
        End If
        ' The pairings by index are @zhuceriqi from ZhuCeRiQi, @name from ZhangHao, and @daquanqq
        ' from ShiBieMa.
        Parameters(0).Value = CType(info, au.UserRecord).ZhuCeRiQi
        Parameters(1).Value = CType(info, au.UserRecord).ZhangHao
        Parameters(2).Value = CType(info, au.UserRecord).ShiBieMa

        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function
#End Region

#Region "delete函数"
    ''' <summary>
    ''' Deletes the xiaofeileixin row whose `id` equals e. True means a row was removed, and False
    ''' means no row had that id.
    ''' </summary>
    Public Shared Function CommandAffectsRows(ByVal e As Object) As Boolean
        Dim strsql As String
        strsql = "delete from `xiaofeileixin`Where `id`=@id"
        Dim sqlconnection As MySql.Data.MySqlClient.MySqlConnection = CType(App.AppStartup.dty, App.Data2.DatabaseGateway).GetMySqlConnection()
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, sqlconnection)
        cmd.Parameters.AddWithValue("@id", e)
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        End If
        Return False
    End Function
#End Region

#Region "检查数据"
    ''' <summary>
    ''' Returns the `id` of the first xiaofeileixin row with this name, or 0 when no row matches or
    ''' any step throws. Callers therefore can't tell a missing name from a failure.
    ''' </summary>
    Public Shared Function GetRecordId(ByVal name As Object, ByVal sqlconnection As Object) As Long
        Dim strsql As String
        Dim xuhao As Long = 0
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        Try
            strsql = "Select`id`from`xiaofeileixin`Where`name`=@name"
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, CType(sqlconnection, MySql.Data.MySqlClient.MySqlConnection))
            cmd.Parameters.AddWithValue("@name", name)
            reader = cmd.ExecuteReader
            If reader.Read Then
                ' GetInt32 reads the id as a 32-bit integer, which is widened to the Long return
                ' value.
                xuhao = reader.GetInt32(0)
                reader.Close()
                Return xuhao
            Else
                reader.Close()
                Return xuhao
            End If

        Catch ex As Exception

            ' The reader is Nothing if the failure came before ExecuteReader returned. The inner
            ' Try swallows whatever Close throws, so the method still returns 0.
            Try
                reader.Close()
            Catch eee As Exception

            End Try

            Return xuhao
        End Try
    End Function
#End Region

End Class
End Namespace
