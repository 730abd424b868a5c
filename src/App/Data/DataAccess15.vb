Namespace App.Data
Partial Friend Class DataAccess15
    ''' <summary>
    ''' The constructor runs Initialize before RegisterInstance, so the instance is registered only
    ''' after Host.StartupHelper.Run has finished; if Run throws, RegisterInstance is never called.
    ''' </summary>
    Public Sub New()
        Initialize()
        RegisterInstance(Me)
    End Sub

    ''' <summary>
    ''' Builds the query by putting the id, converted with CStr, between a prefix and a suffix from
    ''' the resource table, then passes the result to FillTableFromQuery with a table name that also
    ''' comes from resources. Any single quote in the id is doubled first, so O'Neil goes into the
    ''' text as O''Neil.
    ''' </summary>
    Public Shared Function LoadTable(ByVal id As Object) As DataTable
        Dim tableName As String

        Dim sql As String

        Dim connection As System.Data.OleDb.OleDbConnection

        ' Nothing here opens the connection. FillTableFromQuery hands it to OleDbDataAdapter.Fill,
        ' which opens and closes a closed connection by itself.
        connection = App.AppStartup.Gateway.GetOleDbConnection()

        sql = Resources2.ResourceStrings.GetString(24670) & CStr(id).Replace("'", "''") & Resources2.ResourceStrings.GetString(7784)

        tableName = Resources2.ResourceStrings.GetString(13992)

        Return FillTableFromQuery(sql, tableName, connection)

    End Function

    ''' <summary>
    ''' The arguments are typed Object and converted inside. The CType on the connection runs before
    ''' the Try, so a wrong connection type throws straight to the caller.
    ''' </summary>
    Public Shared Function FillTableFromQuery(ByVal query As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        Dim adapter As System.Data.OleDb.OleDbDataAdapter

        Dim resultSet As DataSet

        Dim resultTable As DataTable

        Dim sqlText As String

        Dim command As System.Data.OleDb.OleDbCommand

        adapter = New System.Data.OleDb.OleDbDataAdapter

        resultSet = New DataSet

        ' This empty table is what the method returns if Fill fails, so callers get an empty
        ' DataTable and never Nothing.
        resultTable = New DataTable
        sqlText = CStr(query)

        command = New System.Data.OleDb.OleDbCommand(sqlText, CType(connection, System.Data.OleDb.OleDbConnection))

        Try

            adapter.SelectCommand = command
            ' Fill creates a table in the DataSet under the given name, which is why the lookup
            ' below by the same name finds it.
            adapter.Fill(resultSet, CStr(tableName))
            resultTable = resultSet.Tables(CStr(tableName))
        Catch ex As Exception
            ' The error is shown to the user in a message box and not rethrown, so a caller cannot
            ' tell a failed query from a query that returned no rows.
            MsgBox(ex.ToString)
            Return resultTable
        End Try
        Return resultTable

    End Function

    ''' <summary>
    ''' Returns True if the query yields at least one row. ExecuteReader needs an open connection,
    ''' so the gateway's connection must already be open. Errors from ExecuteReader are not caught
    ''' here and reach the caller.
    ''' </summary>
    Public Shared Function RecordExists(ByVal id As Object) As Boolean
        Dim connection As System.Data.OleDb.OleDbConnection

        Dim sql As String

        Dim command As System.Data.OleDb.OleDbCommand

        Dim reader As System.Data.OleDb.OleDbDataReader

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        sql = Resources2.ResourceStrings.GetString(24802) & CStr(id).Replace("'", "''") & Resources2.ResourceStrings.GetString(7784)

        command = New System.Data.OleDb.OleDbCommand(sql, connection)

        reader = command.ExecuteReader()
        ' Only the first Read matters. The reader is closed on both branches before returning, so
        ' it does not stay open on the shared connection.
        If reader.Read() Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If

    End Function

    ''' <summary>
    ''' If no row matches, the new StateMachine comes back with its default field values, so an
    ''' empty result looks like a default record and not like Nothing.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal id As Object) As Effects.StateMachine
        Dim record As Effects.StateMachine

        Dim connection As System.Data.OleDb.OleDbConnection

        Dim sql As String

        Dim command As System.Data.OleDb.OleDbCommand

        Dim reader As System.Data.OleDb.OleDbDataReader

        record = New Effects.StateMachine

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        sql = Resources2.ResourceStrings.GetString(24866) & CStr(id).Replace("'", "''") & Resources2.ResourceStrings.GetString(7784)

        command = New System.Data.OleDb.OleDbCommand(sql, connection)

        ' The Try starts after ExecuteReader, so the Finally protects only the reading of values.
        ' A failure in ExecuteReader leaves nothing to close.
        reader = command.ExecuteReader()

        Try
        ' Columns are read by position 0 to 11, so the SELECT text in the resource string must
        ' list them in exactly this order. Converting DBNull with CLng, CStr or CDbl throws, and
        ' that exception reaches the caller after the Finally has run.
        If reader.Read() Then
            record.Ticks = CLng(reader.GetValue(0))
            record.Label = CStr(reader.GetValue(1))
            record.Title = CStr(reader.GetValue(2))
            record.Prefix = CStr(reader.GetValue(3))
            record.Suffix = CStr(reader.GetValue(4))
            record.Notes = CStr(reader.GetValue(5))
            record.Summary = CStr(reader.GetValue(6))
            record.Ratio = CDbl(reader.GetValue(7))
            record.Caption = CStr(reader.GetValue(8))
            record.Weight = CDbl(reader.GetValue(9))
            record.Scale = CDbl(reader.GetValue(10))
            record.Footer = CStr(reader.GetValue(11))
            reader.Close()
            Return record
        Else
            reader.Close()
            Return record
        End If
        Finally
            ' Finally runs on every path, including after the Return statements above, so the
            ' reader is closed even when a conversion fails partway through the row.
            reader.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a string. The resource string 7520 is the
    ''' fallback both when there is no row and when the value cannot be converted.
    ''' </summary>
    Public Shared Function ReadFirstString(ByVal id As Object) As String
        Dim result As String

        Dim connection As System.Data.OleDb.OleDbConnection

        Dim sql As String

        Dim command As System.Data.OleDb.OleDbCommand

        Dim reader As System.Data.OleDb.OleDbDataReader

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        sql = Resources2.ResourceStrings.GetString(25002) & CStr(id).Replace("'", "''") & Resources2.ResourceStrings.GetString(7784)

        command = New System.Data.OleDb.OleDbCommand(sql, connection)

        reader = command.ExecuteReader()

        If reader.Read() Then
            Try
                ' A DBNull value makes CStr throw, so a NULL column ends up as the fallback string
                ' and does not raise an error.
                result = CStr(reader.GetValue(0))
            Catch ex As Exception
                result = Resources2.ResourceStrings.GetString(7520)
            End Try
            reader.Close()
        Else
            result = Resources2.ResourceStrings.GetString(7520)
            reader.Close()
        End If

        Return result

    End Function

    ''' <summary>
    ''' Works the same way as ReadFirstString and uses the same fallback. Only the query prefix is
    ''' different.
    ''' </summary>
    Public Shared Function ReadFirstText(ByVal id As Object) As String
        Dim result As String

        Dim connection As System.Data.OleDb.OleDbConnection

        Dim sql As String

        Dim command As System.Data.OleDb.OleDbCommand

        Dim reader As System.Data.OleDb.OleDbDataReader

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        sql = Resources2.ResourceStrings.GetString(25094) & CStr(id).Replace("'", "''") & Resources2.ResourceStrings.GetString(7784)

        command = New System.Data.OleDb.OleDbCommand(sql, connection)

        reader = command.ExecuteReader()

        If reader.Read() Then
            Try
                result = CStr(reader.GetValue(0))
            Catch ex As Exception
                result = Resources2.ResourceStrings.GetString(7520)
            End Try
            reader.Close()
        Else
            result = Resources2.ResourceStrings.GetString(7520)
            reader.Close()
        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns True when the insert affects at least one row. A database error from ExecuteNonQuery
    ''' is not caught and reaches the caller.
    ''' </summary>
    Public Shared Function InsertKyRecord(ByVal row As Object) As Boolean
        Dim sql As String

        Dim parameters As System.Data.OleDb.OleDbParameter()

        Dim connection As System.Data.OleDb.OleDbConnection

        Dim command As System.Data.OleDb.OleDbCommand

        sql = Resources2.ResourceStrings.GetString(25186)

        ' OleDb binds parameters by position, not by name, so this array has to keep the order of
        ' the ? placeholders in the SQL text. Entries 6, 8 and 9 are Decimal because they carry
        ' the Ratio, Weight and Scale values.
        parameters = {
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24358), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25406), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25420), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25430), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25440), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25450), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25460), System.Data.OleDb.OleDbType.Decimal),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25470), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25480), System.Data.OleDb.OleDbType.Decimal),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25490), System.Data.OleDb.OleDbType.Decimal),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24424), System.Data.OleDb.OleDbType.VarChar)
        }

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        command = New System.Data.OleDb.OleDbCommand(sql, connection)

        If parameters IsNot Nothing Then
            ' AddRange adds these same parameter objects to the command, so the values set on the
            ' array elements afterwards are the ones sent when the command runs.
            command.Parameters.AddRange(parameters)
        End If

        ' Each value is read from the row through a fresh CType, so an argument that is not a
        ' bg.GridRow throws an InvalidCastException here, before any SQL runs.
        parameters(0).Value = CType(row, bg.GridRow).Label
        parameters(1).Value = CType(row, bg.GridRow).Title
        parameters(2).Value = CType(row, bg.GridRow).Prefix
        parameters(3).Value = CType(row, bg.GridRow).Suffix
        parameters(4).Value = CType(row, bg.GridRow).Notes
        parameters(5).Value = CType(row, bg.GridRow).Summary
        parameters(6).Value = CType(row, bg.GridRow).Ratio
        parameters(7).Value = CType(row, bg.GridRow).Caption

        parameters(8).Value = CType(row, bg.GridRow).Weight
        parameters(9).Value = CType(row, bg.GridRow).Scale

        parameters(10).Value = CType(row, bg.GridRow).Footer

        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Uses the same eleven parameters in the same order as InsertKyRecord; only the SQL text is
    ''' different. If no row matches the update condition, zero rows are affected and the method
    ''' returns False.
    ''' </summary>
    Public Shared Function UpdateKyRecord(ByVal row As Object) As Boolean
        Dim sql As String

        Dim parameters As System.Data.OleDb.OleDbParameter()

        Dim connection As System.Data.OleDb.OleDbConnection

        Dim command As System.Data.OleDb.OleDbCommand

        sql = Resources2.ResourceStrings.GetString(25500)

        parameters = {
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24358), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25406), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25420), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25430), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25440), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25450), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25460), System.Data.OleDb.OleDbType.Decimal),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25470), System.Data.OleDb.OleDbType.VarChar),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25480), System.Data.OleDb.OleDbType.Decimal),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25490), System.Data.OleDb.OleDbType.Decimal),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24424), System.Data.OleDb.OleDbType.VarChar)
        }

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        command = New System.Data.OleDb.OleDbCommand(sql, connection)

        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If

        ' Values are assigned positionally, exactly as in InsertKyRecord, so if a field is added
        ' or reordered it must be changed in both methods and in both SQL resource strings.
        parameters(0).Value = CType(row, bg.GridRow).Label
        parameters(1).Value = CType(row, bg.GridRow).Title
        parameters(2).Value = CType(row, bg.GridRow).Prefix
        parameters(3).Value = CType(row, bg.GridRow).Suffix
        parameters(4).Value = CType(row, bg.GridRow).Notes

        parameters(5).Value = CType(row, bg.GridRow).Summary

        parameters(6).Value = CType(row, bg.GridRow).Ratio
        parameters(7).Value = CType(row, bg.GridRow).Caption

        parameters(8).Value = CType(row, bg.GridRow).Weight

        parameters(9).Value = CType(row, bg.GridRow).Scale
        parameters(10).Value = CType(row, bg.GridRow).Footer

        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Only Ratio, Weight and Scale are bound as parameters. Ticks is added to the SQL text itself.
    ''' </summary>
    Public Shared Function InsertQiRecord(ByVal record As Object) As Boolean
        Dim sql As String

        Dim parameters As System.Data.OleDb.OleDbParameter()

        Dim connection As System.Data.OleDb.OleDbConnection

        Dim command As System.Data.OleDb.OleDbCommand

        ' Ticks is appended with ToString and no quoting. As a Long it produces only digits and an
        ' optional minus sign, for example 12345 becomes the text 12345.
        sql = Resources2.ResourceStrings.GetString(25728) & CType(record, Effects.StateMachine).Ticks.ToString

        parameters = {
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25460), System.Data.OleDb.OleDbType.Decimal),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25480), System.Data.OleDb.OleDbType.Decimal),
            New System.Data.OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(25490), System.Data.OleDb.OleDbType.Decimal)
        }

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        command = New System.Data.OleDb.OleDbCommand(sql, connection)

        If parameters IsNot Nothing Then
            command.Parameters.AddRange(parameters)
        End If

        ' These three assignments must follow the order of the three placeholders in the resource
        ' string 25728.
        parameters(0).Value = CType(record, Effects.StateMachine).Ratio
        parameters(1).Value = CType(record, Effects.StateMachine).Weight
        parameters(2).Value = CType(record, Effects.StateMachine).Scale

        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Doubles single quotes in the id and places it between a resource prefix and a suffix, as the
    ''' read methods do. Returns True when at least one row is affected.
    ''' </summary>
    Public Shared Function ExecuteStatement(ByVal id As Object) As Boolean
        Dim sql As String

        Dim connection As System.Data.OleDb.OleDbConnection

        Dim command As System.Data.OleDb.OleDbCommand

        sql = Resources2.ResourceStrings.GetString(25830) & CStr(id).Replace("'", "''") & Resources2.ResourceStrings.GetString(7784)

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        command = New System.Data.OleDb.OleDbCommand(sql, connection)

        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If

        Return False

    End Function

    Public Shared Function ExecuteCommandText(ByVal id As Object) As Boolean
        Dim sql As String

        Dim connection As System.Data.OleDb.OleDbConnection

        Dim command As System.Data.OleDb.OleDbCommand

        ' The id is not added to the text. A positional ? placeholder is added instead, and the
        ' value is bound below.
        sql = Resources2.ResourceStrings.GetString(25890) & "?"

        connection = App.AppStartup.Gateway.GetOleDbConnection()

        command = New System.Data.OleDb.OleDbCommand(sql, connection)
        ' AddWithValue works out the OleDb type from the runtime type of id, so the id goes to the
        ' database unconverted; for example an Integer 5 is sent as an integer, not as the text 5.
        command.Parameters.AddWithValue("?", id)

        If command.ExecuteNonQuery() > 0 Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Called from the constructor before RegisterInstance. It is Friend Shared, so other code in
    ''' the assembly can also call it without creating an instance.
    ''' </summary>
    Friend Shared Sub Initialize()

        Host.StartupHelper.Run()

    End Sub

End Class
End Namespace
