' Reads and writes records through OleDb commands run on the connection from
' App.AppStartup.dtz.GetOleDbConnection, with SQL text taken from Resources2.ResourceStrings.ahak
' by numeric key. Lookups by key either double quotes into literal SQL or bind a positional
' parameter. Writes bind the record's Label as a VarChar parameter and report success when at
' least one row changes. GetDataTable hands its query to FillTable, and ReadRecord maps the first
' two columns onto an App.Session2.SessionState.
Namespace DataAccess9
Friend Class DatabaseHelper

    ''' <summary>
    ''' Copies column 0 of every row into values from index 1 on, growing the array by one per row
    ''' with ReDim Preserve. Three rows leave an upper bound of 3 with entries at 1, 2 and 3 and
    ''' index 0 untouched. Returns True only when the query yielded rows.
    ''' </summary>
    Public Shared Function LoadColumnValues(ByRef values() As String) As Boolean
        Dim conn As System.Data.OleDb.OleDbConnection
        Dim sql As String
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim i As Long
        Dim result As Boolean
        conn = CType(App.AppStartup.dtz.GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        sql = Resources2.ResourceStrings.ahak(59372)
        cmd = New System.Data.OleDb.OleDbCommand(sql, conn)
        dr = cmd.ExecuteReader()
        Try
        i = 0
        If dr.HasRows = True Then
            While dr.Read()
                i += 1
                ReDim Preserve values(CInt(i))
                values(CInt(i)) = CStr(dr.GetValue(0))
            End While
            dr.Close()
            result = True
        Else
            dr.Close()
            result = False
        End If
        Finally
            dr.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Both the query and the DataSet table name come from resource strings, and error handling is
    ''' left to FillTable.
    ''' </summary>
    Public Shared Function GetDataTable() As System.Data.DataTable
        Dim sql, tableName As String
        Dim conn As System.Data.OleDb.OleDbConnection
        conn = CType(App.AppStartup.dtz.GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        sql = Resources2.ResourceStrings.ahak(59436)
        tableName = Resources2.ResourceStrings.ahak(13992)
        Return FillTable(sql, tableName, conn)
    End Function

    ''' <summary>
    ''' sql and conn are cast before the Try, so arguments of the wrong type throw instead of
    ''' reaching the handler. Any fill error is shown in a message box, and the empty DataTable
    ''' created beforehand is returned instead of rethrowing.
    ''' </summary>
    Public Shared Function FillTable(ByVal sql As Object, ByVal tableName As Object, ByVal conn As Object) As System.Data.DataTable
        Dim query As String
        Dim adapter As System.Data.OleDb.OleDbDataAdapter
        Dim ds As System.Data.DataSet
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dt As System.Data.DataTable
        adapter = New System.Data.OleDb.OleDbDataAdapter
        ds = New System.Data.DataSet
        dt = New System.Data.DataTable
        query = DirectCast(sql, String)
        cmd = New System.Data.OleDb.OleDbCommand(query, DirectCast(conn, System.Data.OleDb.OleDbConnection))
        Try
            adapter.SelectCommand = cmd
            ' Fill creates the table under tableName inside ds, which is why the next line can
            ' fetch it by that name.
            adapter.Fill(ds, DirectCast(tableName, String))
            dt = ds.Tables(DirectCast(tableName, String))
            Return dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function

    ''' <summary>
    ''' True when the query built around key returns at least one row. Quotes in key are doubled so
    ''' that it stays one SQL string literal, for example O'Brien becomes O''Brien.
    ''' </summary>
    Public Shared Function ExistsRecord(ByVal key As Object) As Boolean
        Dim conn As System.Data.OleDb.OleDbConnection
        Dim sql As String
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        conn = CType(App.AppStartup.dtz.GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        sql = Resources2.ResourceStrings.ahak(59486) & Replace(DirectCast(key, String), "'", "''") & Resources2.ResourceStrings.ahak(7784)
        cmd = New System.Data.OleDb.OleDbCommand(sql, conn)
        dr = cmd.ExecuteReader
        If dr.Read() Then
            dr.Close()
            Return True
        Else
            dr.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Binds key to the single ? placeholder, since OleDb matches parameters by position, not by
    ''' name. If no row matches, the new SessionState is returned with its default Counter and
    ''' Label.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal key As Object) As App.Session2.SessionState
        Dim record As App.Session2.SessionState
        Dim conn As System.Data.OleDb.OleDbConnection
        Dim sql As String
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        record = New App.Session2.SessionState
        conn = CType(App.AppStartup.dtz.GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        sql = Resources2.ResourceStrings.ahak(59550) & "?"
        cmd = New System.Data.OleDb.OleDbCommand(sql, conn)
        cmd.Parameters.AddWithValue("?", DirectCast(key, String))
        dr = cmd.ExecuteReader
        Try
        If dr.Read() Then
            ' Column 0 must convert to Long and column 1 to String; a DBNull in either makes the
            ' conversion throw.
            record.Counter = CLng(dr.GetValue(0))
            record.Label = CStr(dr.GetValue(1))
        End If
        Finally
            dr.Close()
        End Try
        Return record
    End Function

    ''' <summary>
    ''' Runs a fixed statement with one VarChar parameter set to the record's Label, and record must
    ''' be a SessionState. Returns True when ExecuteNonQuery reports more than zero affected rows.
    ''' </summary>
    Public Shared Function ExecuteUpdate(ByVal record As Object) As Boolean
        Dim sql As String
        Dim params As System.Data.OleDb.OleDbParameter()
        Dim conn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        sql = Resources2.ResourceStrings.ahak(59618)
        params = New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25430), System.Data.OleDb.OleDbType.VarChar)}
        conn = CType(App.AppStartup.dtz.GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        cmd = New System.Data.OleDb.OleDbCommand(sql, conn)
        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If
        ' Setting the value after AddRange still works because the command holds this same
        ' parameter object.
        params(0).Value = CType(record, App.Session2.SessionState).Label
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function ExecuteWithIdentity(ByVal record As Object) As Boolean
        Dim sql As String
        Dim params As System.Data.OleDb.OleDbParameter()
        Dim conn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        ' Counter is appended as text, so a Counter of 42 ends the SQL with 42; only Label goes
        ' through a parameter.
        sql = Resources2.ResourceStrings.ahak(59686) & CType(record, App.Session2.SessionState).Counter.ToString()
        params = New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25430), System.Data.OleDb.OleDbType.VarChar)}
        conn = CType(App.AppStartup.dtz.GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        cmd = New System.Data.OleDb.OleDbCommand(sql, conn)
        If params IsNot Nothing Then
            cmd.Parameters.AddRange(params)
        End If
        params(0).Value = CType(record, App.Session2.SessionState).Label
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same quote doubling as ExistsRecord but runs a non-query, returning True only when
    ''' at least one row is affected.
    ''' </summary>
    Public Shared Function ExecuteCheck(ByVal key As Object) As Boolean
        Dim sql As String
        Dim conn As System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        sql = Resources2.ResourceStrings.ahak(59760) & Replace(DirectCast(key, String), "'", "''") & Resources2.ResourceStrings.ahak(7784)
        conn = CType(App.AppStartup.dtz.GetOleDbConnection(), System.Data.OleDb.OleDbConnection)
        cmd = New System.Data.OleDb.OleDbCommand(sql, conn)
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
End Namespace
