Imports App
Imports Resources2
Imports Workflow

Namespace DataAccess7
Friend Class DatabaseHelper

#Region "大数据量时的数据读取操作"
    Public Shared Function ReadColumnValues(ByRef arr() As String) As Boolean
        Dim conn As OleDb.OleDbConnection = AppStartup.Database.GetOleDbConnection()
        Dim sql As String
        Dim com As OleDb.OleDbCommand
        Dim rea As OleDb.OleDbDataReader

        sql = ResourceStrings.GetString(58034)
        com = New OleDb.OleDbCommand(sql, conn)
        rea = com.ExecuteReader

        Dim count As Long = 0

        If rea.HasRows = False Then
            rea.Close()
            Return False

        End If

        Do While rea.Read

            count = count + 1
            ReDim Preserve arr(count)
            arr(count) = rea.GetValue(0)

        Loop

        rea.Close()
        Return True
    End Function


#End Region


#Region "小数量时的数据显示操作"
    Public Shared Function GetDataTable() As DataTable
        Dim sql As String
        Dim conn As OleDb.OleDbConnection = AppStartup.Database.GetOleDbConnection()
        sql = ResourceStrings.GetString(58098)

        Return FillDataTable(sql, ResourceStrings.GetString(13992), conn)

    End Function

    Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal conn As Object) As DataTable
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As DataTable
        Dim sqlText As String
        Dim com As OleDb.OleDbCommand

        da = New OleDb.OleDbDataAdapter
        ds = New DataSet
        dt = New DataTable
        sqlText = DirectCast(sql, String)
        com = New OleDb.OleDbCommand(sqlText, DirectCast(conn, OleDb.OleDbConnection))

        Try
            da.SelectCommand = com
            da.Fill(ds, DirectCast(tableName, String))
            dt = ds.Tables(DirectCast(tableName, String))
            Return dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function


#End Region

#Region "数据库单个数据操作"


    Public Shared Function HasMatchingRecord(ByVal id As Object) As Boolean
        Dim conn As OleDb.OleDbConnection
        Dim sql As String
        Dim com As OleDb.OleDbCommand
        Dim rea As OleDb.OleDbDataReader
        Dim hav As Boolean

        conn = AppStartup.Database.GetOleDbConnection()
        sql = ResourceStrings.GetString(58148) + DirectCast(id, String) + ResourceStrings.GetString(7784)
        com = New OleDb.OleDbCommand(sql, conn)
        rea = com.ExecuteReader
        hav = rea.Read

        If hav = True Then
            rea.Close()
            Return True

        Else
            rea.Close()
            Return False

        End If
    End Function

    Public Shared Function LoadRecord(ByVal id As Object) As StartupRunner
        Dim conn As OleDb.OleDbConnection
        Dim sql As String
        Dim com As OleDb.OleDbCommand
        Dim rea As OleDb.OleDbDataReader
        Dim ent As StartupRunner

        ent = New StartupRunner
        conn = AppStartup.Database.GetOleDbConnection()
        sql = ResourceStrings.GetString(58212) + DirectCast(id, String)
        com = New OleDb.OleDbCommand(sql, conn)
        rea = com.ExecuteReader

        If rea.Read Then
            ent.Ticks = CLng(rea.GetValue(0))
            ent.Payload = CStr(rea.GetValue(1))
            rea.Close()
            Return ent
        Else
            rea.Close()
            Return ent
        End If
    End Function

    Public Shared Function SaveRecord(ByVal obj As Object) As Boolean
        Dim conn As OleDb.OleDbConnection
        Dim sql As String
        Dim com As OleDb.OleDbCommand
        Dim par() As OleDb.OleDbParameter

        sql = ResourceStrings.GetString(58280)
        par = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(ResourceStrings.GetString(25470), OleDb.OleDbType.VarChar)}
        conn = AppStartup.Database.GetOleDbConnection()
        com = New OleDb.OleDbCommand(sql, conn)

        If par IsNot Nothing Then
            com.Parameters.AddRange(par)
        End If
        par(0).Value = CType(obj, StartupRunner).Payload

        If com.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False

        End If
    End Function

    Public Shared Function DeleteRecord(ByVal obj As Object) As Boolean
        Dim conn As OleDb.OleDbConnection
        Dim sql As String
        Dim com As OleDb.OleDbCommand
        Dim par() As OleDb.OleDbParameter

        sql = ResourceStrings.GetString(58348) + CType(obj, StartupRunner).Ticks.ToString()
        par = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(ResourceStrings.GetString(25470), OleDb.OleDbType.VarChar)}
        conn = AppStartup.Database.GetOleDbConnection()
        com = New OleDb.OleDbCommand(sql, conn)

        If par IsNot Nothing Then
            com.Parameters.AddRange(par)
        End If
        par(0).Value = CType(obj, StartupRunner).Payload

        If com.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False

        End If
    End Function

    Public Shared Function TryExecuteUpdate(ByVal id As Object) As Boolean
        Dim conn As OleDb.OleDbConnection
        Dim sql As String
        Dim com As OleDb.OleDbCommand

        sql = ResourceStrings.GetString(58422) + DirectCast(id, String) + ResourceStrings.GetString(7784)
        conn = AppStartup.Database.GetOleDbConnection()
        com = New OleDb.OleDbCommand(sql, conn)

        If com.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False

        End If

    End Function

#End Region
End Class
End Namespace
