' Shared functions here read and write one table's records over OleDb, always on the connection
' returned by App.AppStartup.Database.GetOleDbConnection, which is never opened or closed in this
' class. Each SQL text is assembled from numbered resource strings, either alone, around two
' formatted DateTimePicker values, or around a key with its single quotes doubled. Reads copy
' columns by position into string arrays, a DataTable or a Timing2.TimeStamps object. Writes copy
' TimeStamps fields into positional OleDb parameters and report success as a nonzero affected-row
' count.
Namespace Checks
Partial Friend Class OleDbRecordLoader

    ''' <summary>
    ''' Initialize runs before the new instance is handed to Register, so Register sees startup work
    ''' already done.
    ''' </summary>
    Public Sub New()
        Initialize()
        Register(Me)
    End Sub

    ''' <summary>
    ''' Fills keys and texts in parallel from columns 0 and 1 of every row, starting at index 1:
    ''' three rows give keys(1..3) and texts(1..3) with element 0 left Nothing. Returns False,
    ''' leaving both arrays unchanged, when the query yields no rows.
    ''' </summary>
    Public Shared Function ReadStringColumns(ByRef keys As String(), ByRef texts As String()) As Boolean
        Dim result As Boolean
        Dim connection As OleDb.OleDbConnection
        Dim sql As String
        Dim command As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim index As Long
        Dim hasRows, hasRow As Boolean

        ' ExecuteReader needs this connection already open; it sits before the Try, so a failing
        ' query leaves no reader to close.
        connection = App.AppStartup.Database.GetOleDbConnection()
        sql = Resources2.ResourceStrings.GetString(70308)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        Try
        index = 0
        hasRows = reader.HasRows
        If (hasRows) Then
            hasRow = reader.Read()
            While (hasRow)
                ' Index is raised before the write, which is why slot 0 is skipped.
                index = index + 1
                ' ReDim Preserve keeps earlier entries and creates the array if the caller passed
                ' Nothing; each row costs one copy of each array.
                ReDim Preserve keys(index)
                ' CStr throws on a DBNull column; the Finally block still closes the reader.
                keys(index) = CStr(reader.GetValue(0))
                ReDim Preserve texts(index)
                texts(index) = CStr(reader.GetValue(1))

                hasRow = reader.Read()
            End While
            reader.Close()
            result = True
        Else
            reader.Close()
            result = False
        End If
        Finally
            ' Runs on every path, including the exception path; the reader may already be closed
            ' here.
            reader.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Same row loop and index-1 layout as ReadStringColumns, but the query is limited to the two
    ''' picker dates. Both arguments must be DateTimePicker controls or the cast throws.
    ''' </summary>
    Public Shared Function LoadRowsByDateRange(ByRef keys As String(), ByRef texts As String(), startPicker As Object, endPicker As Object) As Boolean
        Dim result As Boolean
        Dim connection As OleDb.OleDbConnection
        Dim sql As String
        Dim command As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim index As Long
        Dim hasRows, hasRow As Boolean

        connection = App.AppStartup.Database.GetOleDbConnection()
        ' Both dates use format string 3860, with fragment 23744 between them and 19632 closing
        ' the text; LoadTableByDates and LoadRecordDetails build their date range from the same
        ' three fragments.
        sql = Resources2.ResourceStrings.GetString(70412) + Format(CType(startPicker, DateTimePicker).Value, Resources2.ResourceStrings.GetString(3860)) + Resources2.ResourceStrings.GetString(23744) + Format(CType(endPicker, DateTimePicker).Value, Resources2.ResourceStrings.GetString(3860)) + Resources2.ResourceStrings.GetString(19632)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        Try
        index = 0
        hasRows = reader.HasRows
        If (hasRows) Then
            hasRow = reader.Read()
            While (hasRow)
                index = index + 1
                ReDim Preserve keys(index)
                keys(index) = CStr(reader.GetValue(0))
                ReDim Preserve texts(index)
                texts(index) = CStr(reader.GetValue(1))

                hasRow = reader.Read()
            End While
            reader.Close()
            result = True
        Else
            reader.Close()
            result = False
        End If
        Finally
            reader.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds a date-range query like LoadRowsByDateRange but with its own leading fragment, and
    ''' returns every row as a DataTable named by resource 13992.
    ''' </summary>
    Public Shared Function LoadTableByDates(startPicker As Object, endPicker As Object) As DataTable
        Dim result As DataTable
        Dim tableName, sql As String
        Dim connection As OleDb.OleDbConnection

        connection = App.AppStartup.Database.GetOleDbConnection()
        sql = Resources2.ResourceStrings.GetString(70552) + Format(CType(startPicker, DateTimePicker).Value, Resources2.ResourceStrings.GetString(3860)) + Resources2.ResourceStrings.GetString(23744) + Format(CType(endPicker, DateTimePicker).Value, Resources2.ResourceStrings.GetString(3860)) + Resources2.ResourceStrings.GetString(19632)
        tableName = Resources2.ResourceStrings.GetString(13992)
        result = FillTableFromQuery(sql, tableName, connection)
        Return result
    End Function

    ''' <summary>
    ''' Runs sqlText through an OleDbDataAdapter into a new DataSet under tableName, then returns
    ''' that table. The adapter opens a closed connection for the fill and closes it again, so this
    ''' method also works with a closed connection.
    ''' </summary>
    Public Shared Function FillTableFromQuery(sqlText As Object, tableName As Object, connection As Object) As DataTable
        Dim adapter As OleDb.OleDbDataAdapter
        Dim data As DataSet
        Dim table As DataTable
        Dim sql As String
        Dim command As OleDb.OleDbCommand
        adapter = New OleDb.OleDbDataAdapter()
        data = New DataSet()
        table = New DataTable()
        sql = CStr(sqlText)
        ' The connection argument must be an OleDbConnection or this cast throws before the Try.
        command = New OleDb.OleDbCommand(sql, CType(connection, OleDb.OleDbConnection))
        Try
            adapter.SelectCommand = command
            adapter.Fill(data, CStr(tableName))
            ' The same name given to Fill is used for the lookup, so the table is found after a
            ' successful fill.
            table = data.Tables(CStr(tableName))
            Return table
        Catch ex As Exception
            ' Any fill error is shown to the user as a message box with the full exception text.
            MsgBox(ex.ToString())
            ' Returns the empty DataTable created above, not Nothing, so callers get zero rows
            ' rather than a null on failure.
            Return table
        End Try
    End Function

    ''' <summary>
    ''' True when the query returns at least one row; only the first Read is made.
    ''' </summary>
    Public Shared Function HasMatchingRows(key As Object) As Boolean
        Dim result As Boolean
        Dim connection As OleDb.OleDbConnection
        Dim sql As String
        Dim command As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim hasRow As Boolean

        connection = App.AppStartup.Database.GetOleDbConnection()
        ' Doubling each quote keeps the key inside the SQL literal closed by fragment 7784: the
        ' key a'b is written as a''b.
        sql = Resources2.ResourceStrings.GetString(70730) & Replace(CStr(key), "'", "''") & Resources2.ResourceStrings.GetString(7784)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        hasRow = reader.Read()
        If (hasRow) Then
            reader.Close()
            result = True
        Else
            reader.Close()
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns a new TimeStamps filled from the first row's twelve columns in fixed order, or with
    ''' all fields at their defaults when no row matches; it never returns Nothing.
    ''' </summary>
    Public Shared Function LoadRecord(key As Object) As Timing2.TimeStamps
        Dim result, record As Timing2.TimeStamps
        Dim connection As OleDb.OleDbConnection
        Dim sql As String
        Dim command As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim hasRow As Boolean

        record = New Timing2.TimeStamps()
        connection = App.AppStartup.Database.GetOleDbConnection()
        sql = Resources2.ResourceStrings.GetString(70794) & Replace(CStr(key), "'", "''") & Resources2.ResourceStrings.GetString(7784)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        Try
        hasRow = reader.Read()
        If (hasRow) Then
            ' Column positions 0 to 11 must match the select list in resource 70794; a DBNull in
            ' any column makes its conversion throw.
            record.Offset = CLng(reader.GetValue(0))
            record.EntryDate = CDate(reader.GetValue(1))
            record.Title = CStr(reader.GetValue(2))
            record.Note = CStr(reader.GetValue(3))
            record.Detail = CStr(reader.GetValue(4))
            record.Weight = CDbl(reader.GetValue(5))
            record.Scale = CDbl(reader.GetValue(6))
            record.Amount = CDbl(reader.GetValue(7))
            record.Rate = CDbl(reader.GetValue(8))
            record.Tag = CStr(reader.GetValue(9))
            record.ModifiedOn = CDate(reader.GetValue(10))
            record.Remark = CStr(reader.GetValue(11))
            reader.Close()
            result = record
        Else
            reader.Close()
            result = record
        End If
        Finally
            reader.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reads four numbers from the first row of a date-range query into an otherwise default
    ''' TimeStamps.
    ''' </summary>
    Public Shared Function LoadRecordDetails(startPicker As Object, endPicker As Object) As Timing2.TimeStamps
        Dim result, record As Timing2.TimeStamps
        Dim connection As OleDb.OleDbConnection
        Dim sql As String
        Dim command As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim hasRow As Boolean

        record = New Timing2.TimeStamps()
        connection = App.AppStartup.Database.GetOleDbConnection()
        sql = ""
        sql = Resources2.ResourceStrings.GetString(70954) + Format(CType(startPicker, DateTimePicker).Value, Resources2.ResourceStrings.GetString(3860)) + Resources2.ResourceStrings.GetString(23744) + Format(CType(endPicker, DateTimePicker).Value, Resources2.ResourceStrings.GetString(3860)) + Resources2.ResourceStrings.GetString(19632)
        command = New OleDb.OleDbCommand(sql, connection)
        reader = command.ExecuteReader()
        hasRow = reader.Read()
        If (hasRow) Then
            Try
                ' Going through CStr first lets text or numeric columns be parsed by CDbl with the
                ' current culture.
                record.Weight = CDbl(CStr(reader.GetValue(0)))
                record.Scale = CDbl(CStr(reader.GetValue(1)))
                record.Amount = CDbl(CStr(reader.GetValue(2)))
                record.Rate = CDbl(CStr(reader.GetValue(3)))
            Catch exception As Exception

            End Try
            reader.Close()
        Else
            reader.Close()
        End If
        result = record
        Return result
    End Function

    ''' <summary>
    ''' Writes eleven TimeStamps fields through parameters and returns True when at least one row is
    ''' affected. Offset is not among them.
    ''' </summary>
    Public Shared Function SaveRecord(record As Object) As Boolean
        Dim sql As String
        Dim parameters As OleDb.OleDbParameter()
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand
        Dim hasParameters As Boolean
        sql = Resources2.ResourceStrings.GetString(71186)
        ' OleDb binds text commands by position, not by name, so this array order must match the
        ' placeholder order in resource 71186; the names come from resources only as labels.
        parameters = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(71452), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24358), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(52524), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24370), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(62716), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(68894), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(71466), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(68918), OleDb.OleDbType.Decimal),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(62740), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(62754), OleDb.OleDbType.VarChar),
            New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24424), OleDb.OleDbType.VarChar)}

        connection = App.AppStartup.Database.GetOleDbConnection()
        command = New OleDb.OleDbCommand(sql, connection)
        hasParameters = (parameters IsNot Nothing)
        If (hasParameters) Then
            ' Parameters are added before their values are set; that works because the collection
            ' holds these same objects.
            command.Parameters.AddRange(parameters)
        End If
        ' EntryDate and ModifiedOn go into parameters declared VarChar, so the provider receives
        ' them as text.
        parameters(0).Value = CType(record, Timing2.TimeStamps).EntryDate
        parameters(1).Value = CType(record, Timing2.TimeStamps).Title
        parameters(2).Value = CType(record, Timing2.TimeStamps).Note
        parameters(3).Value = CType(record, Timing2.TimeStamps).Detail
        parameters(4).Value = CType(record, Timing2.TimeStamps).Weight
        parameters(5).Value = CType(record, Timing2.TimeStamps).Scale
        parameters(6).Value = CType(record, Timing2.TimeStamps).Amount
        parameters(7).Value = CType(record, Timing2.TimeStamps).Rate
        parameters(8).Value = CType(record, Timing2.TimeStamps).Tag
        parameters(9).Value = CType(record, Timing2.TimeStamps).ModifiedOn
        parameters(10).Value = CType(record, Timing2.TimeStamps).Remark

        ' Any exception from the command reaches the caller unhandled; only the affected-row count
        ' decides the result.
        If (command.ExecuteNonQuery() > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same eleven positional parameters as SaveRecord, with the record's Title also
    ''' spliced into the SQL text as the row key after quote doubling.
    ''' </summary>
    Public Shared Function UpdateRecord(record As Object) As Boolean
        Dim sql As String
        Dim parameters As OleDb.OleDbParameter()
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand
        Dim hasParameters As Boolean
        ' Title is both a parameter value and the key that picks the row, so the command matches
        ' rows by the Title the record already holds.
        sql = Resources2.ResourceStrings.GetString(71480) & Replace(CType(record, Timing2.TimeStamps).Title, "'", "''") & Resources2.ResourceStrings.GetString(7784)
        parameters = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(71452), OleDb.OleDbType.VarChar),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24358), OleDb.OleDbType.VarChar),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(52524), OleDb.OleDbType.VarChar),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24370), OleDb.OleDbType.VarChar),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(62716), OleDb.OleDbType.Decimal),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(68894), OleDb.OleDbType.Decimal),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(71466), OleDb.OleDbType.Decimal),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(68918), OleDb.OleDbType.Decimal),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(62740), OleDb.OleDbType.VarChar),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(62754), OleDb.OleDbType.VarChar),
          New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(24424), OleDb.OleDbType.VarChar)}

        connection = App.AppStartup.Database.GetOleDbConnection()
        command = New OleDb.OleDbCommand(sql, connection)
        hasParameters = (parameters IsNot Nothing)
        If (hasParameters) Then
            command.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, Timing2.TimeStamps).EntryDate
        parameters(1).Value = CType(record, Timing2.TimeStamps).Title
        parameters(2).Value = CType(record, Timing2.TimeStamps).Note
        parameters(3).Value = CType(record, Timing2.TimeStamps).Detail
        parameters(4).Value = CType(record, Timing2.TimeStamps).Weight
        parameters(5).Value = CType(record, Timing2.TimeStamps).Scale
        parameters(6).Value = CType(record, Timing2.TimeStamps).Amount
        parameters(7).Value = CType(record, Timing2.TimeStamps).Rate
        parameters(8).Value = CType(record, Timing2.TimeStamps).Tag
        parameters(9).Value = CType(record, Timing2.TimeStamps).ModifiedOn
        parameters(10).Value = CType(record, Timing2.TimeStamps).Remark

        If (command.ExecuteNonQuery() > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Binds only Tag and ModifiedOn as positional parameters and selects the row by the
    ''' quote-doubled Title in the text of resource 71756.
    ''' </summary>
    Public Shared Function RemoveRecord(record As Object) As Boolean
        Dim sql As String
        Dim parameters As OleDb.OleDbParameter()
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand
        Dim hasParameters As Boolean
        sql = Resources2.ResourceStrings.GetString(71756) & Replace(CType(record, Timing2.TimeStamps).Title, "'", "''") & Resources2.ResourceStrings.GetString(7784)
        parameters = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(62740), OleDb.OleDbType.VarChar),
           New OleDb.OleDbParameter(Resources2.ResourceStrings.GetString(62754), OleDb.OleDbType.VarChar)}

        connection = App.AppStartup.Database.GetOleDbConnection()
        command = New OleDb.OleDbCommand(sql, connection)
        hasParameters = (parameters IsNot Nothing)
        If (hasParameters) Then
            command.Parameters.AddRange(parameters)
        End If
        ' Parameter order must follow the two placeholders in resource 71756.
        parameters(0).Value = CType(record, Timing2.TimeStamps).Tag
        parameters(1).Value = CType(record, Timing2.TimeStamps).ModifiedOn

        If (command.ExecuteNonQuery() > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs a non-query built from the quote-doubled key and returns True only for a positive
    ''' affected-row count; a count of 0, or the -1 OleDb gives where no count applies, yields
    ''' False.
    ''' </summary>
    Public Shared Function RecordChanged(key As Object) As Boolean
        Dim sql As String
        Dim connection As OleDb.OleDbConnection
        Dim command As OleDb.OleDbCommand
        sql = Resources2.ResourceStrings.GetString(71864) & Replace(CStr(key), "'", "''") & Resources2.ResourceStrings.GetString(7784)

        connection = App.AppStartup.Database.GetOleDbConnection()

        command = New OleDb.OleDbCommand(sql, connection)

        If (command.ExecuteNonQuery() > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Called from every constructor, so Host.StartupHelper.Run executes once per instance created,
    ''' not once per program.
    ''' </summary>
    Friend Shared Sub Initialize()
        Host.StartupHelper.Run()
    End Sub

End Class
End Namespace
