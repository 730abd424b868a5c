Imports System.Data.OleDb

Namespace DataAccess10
''' <summary>
''' Shared helpers that run commands on the connection returned by
''' App.AppStartup.dtz.GetOleDbConnection and turn the results into String arrays, a DataTable, a
''' UsageTracking.UsageRecord or a Boolean; the command text comes from
''' Resources2.ResourceStrings.ahak entries, and key values are inserted into it through SqlText.
''' </summary>
Friend Class OleDbHelper

    ''' <summary>
    ''' Fills keys and values from the first two columns of every row and returns True, or returns
    ''' False with both arrays left as the caller passed them when the query yields no rows.
    ''' </summary>
    Public Shared Function ReadColumnRows(ByRef keys As String(), ByRef values As String()) As Boolean

        Dim connection As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim index As Long
        Dim hasRows As Boolean

        connection = App.AppStartup.dtz.GetOleDbConnection()

        sql = Resources2.ResourceStrings.ahak(61520)
        command = New OleDbCommand(sql, connection)
        reader = command.ExecuteReader
        index = 0
        hasRows = reader.HasRows

        If Not hasRows Then
            Call reader.Close() : Return False
        End If

        ' Rows are stored from index 1, so slot 0 is never written here; after 3 rows both arrays
        ' have upper bound 3, and any larger array the caller passed is cut down to that size.
        Do While reader.Read

            index = index + 1

            ReDim Preserve keys(index)
            ' GetValue returns Object, so the value is converted to String when it is assigned.
            keys(index) = reader.GetValue(0)

            ReDim Preserve values(index)
            values(index) = reader.GetValue(1)

        Loop

        reader.Close()
        Return True
    End Function

    ''' <summary>
    ''' Works like ReadColumnRows, but the query is limited by the dates held in two controls that
    ''' must be DateTimePicker instances, because the casts throw for any other type.
    ''' </summary>
    Public Shared Function ReadDateRangeRows(ByRef keys As String(), ByRef values As String(), ByVal startPicker As Object, ByVal endPicker As Object) As Boolean

        Dim connection As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim index As Long
        Dim hasRows As Boolean

        connection = App.AppStartup.dtz.GetOleDbConnection()

        ' Both dates are formatted with the same resource format string before they are spliced
        ' into the command text, so the text and the format have to stay in step.
        sql = Resources2.ResourceStrings.ahak(61622) & Format(CType(startPicker, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(23744) & Format(CType(endPicker, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(19632)

        command = New OleDbCommand(sql, connection)
        reader = command.ExecuteReader
        index = 0
        hasRows = reader.HasRows
        If Not hasRows Then
            Call reader.Close() : Return False
        End If

        Do While reader.Read

            index = index + 1

            ReDim Preserve keys(index)
            keys(index) = reader.GetValue(0)

            ReDim Preserve values(index)
            values(index) = reader.GetValue(1)

        Loop

        reader.Close()
        Return True
    End Function

    ''' <summary>
    ''' Works like ReadColumnRows, but the query text is built around a single key value escaped by
    ''' SqlText.
    ''' </summary>
    Public Shared Function ReadKeyRows(ByRef keys As String(), ByRef values As String(), ByVal key As Object) As Boolean

        Dim connection As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim index As Long
        Dim hasRows As Boolean

        connection = App.AppStartup.dtz.GetOleDbConnection()

        sql = Resources2.ResourceStrings.ahak(61760) & SqlText(key) & Resources2.ResourceStrings.ahak(23868)
        command = New OleDbCommand(sql, connection)
        reader = command.ExecuteReader
        index = 0
        hasRows = reader.HasRows

        If Not hasRows Then
            Call reader.Close() : Return False
        End If

        Do While reader.Read

            index = index + 1

            ReDim Preserve keys(index)
            keys(index) = reader.GetValue(0)

            ReDim Preserve values(index)
            values(index) = reader.GetValue(1)

        Loop

        reader.Close()
        Return True
    End Function

    ''' <summary>
    ''' Builds a date-range query in the same way as ReadDateRangeRows and hands it to
    ''' FillDataTable, so the caller gets a whole table rather than two arrays.
    ''' </summary>
    Public Shared Function GetTableByDates(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable

        Dim tableName As String
        Dim sql As String
        Dim connection As OleDbConnection

        connection = App.AppStartup.dtz.GetOleDbConnection()

        sql = Resources2.ResourceStrings.ahak(61890) & Format(CType(startPicker, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(23744) & Format(CType(endPicker, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(19632)
        tableName = Resources2.ResourceStrings.ahak(13992)

        Return FillDataTable(sql, tableName, connection)
    End Function

    ''' <summary>
    ''' Runs sql through a data adapter on the given connection and returns the DataTable that Fill
    ''' created under tableName inside a new DataSet.
    ''' </summary>
    Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable

        Dim adapter As OleDbDataAdapter
        Dim tableSet As DataSet
        Dim table As DataTable
        Dim commandText As String
        Dim command As OleDbCommand

        adapter = New OleDbDataAdapter
        tableSet = New DataSet
        table = New DataTable
        commandText = sql
        command = New OleDbCommand(commandText, CType(connection, OleDbConnection))

        ' The adapter is given the command before Fill runs; Fill then adds a table named
        ' tableName to tableSet, which is read back by the same name.
        Try
            adapter.SelectCommand = command
            adapter.Fill(tableSet, CStr(tableName))
            table = tableSet.Tables(CStr(tableName))
            Return table
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, Nothing)
            Return table
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the keyed query yields at least one row; it only calls Read once and
    ''' inspects no column values.
    ''' </summary>
    Public Shared Function CheckRecordExists(ByVal key As Object) As Boolean

        Dim connection As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim found As Boolean

        connection = App.AppStartup.dtz.GetOleDbConnection()

        sql = Resources2.ResourceStrings.ahak(62058) & SqlText(key) & Resources2.ResourceStrings.ahak(7784)
        command = New OleDbCommand(sql, connection)
        reader = command.ExecuteReader
        found = reader.Read

        If Not found Then
            Call reader.Close() : Return False
        End If

        reader.Close()
        Return True
    End Function

    ''' <summary>
    ''' Returns a UsageRecord loaded from the first row of the keyed query, or a new UsageRecord
    ''' with default field values when there is no row.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal key As Object) As UsageTracking.UsageRecord

        Dim record As UsageTracking.UsageRecord
        Dim connection As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader

        record = New UsageTracking.UsageRecord

        connection = App.AppStartup.dtz.GetOleDbConnection()

        sql = Resources2.ResourceStrings.ahak(62122) & SqlText(key) & Resources2.ResourceStrings.ahak(7784)
        command = New OleDbCommand(sql, connection)
        reader = command.ExecuteReader

        Try
        ' Columns are mapped by position, 0 to Sequence through 10 to LastCheck, so the column
        ' order of the query must match these assignments; rows after the first are ignored.
        If reader.Read Then

            record.Sequence = reader.GetValue(0)
            record.StartDate = reader.GetValue(1)
            record.Prefix = reader.GetValue(2)
            record.Suffix = reader.GetValue(3)
            record.Separator = reader.GetValue(4)
            record.Footer = reader.GetValue(5)
            record.Ratio = reader.GetValue(6)
            record.Threshold = reader.GetValue(7)
            record.Label = reader.GetValue(8)
            record.Tag = reader.GetValue(9)
            record.LastCheck = reader.GetValue(10)
        Else

            reader.Close()
            Return record

        End If
        Finally
            reader.Close()
        End Try

        Return record
    End Function

    ''' <summary>
    ''' Reads only Ratio and Threshold, from the first two columns of the first row in the date
    ''' range, and leaves every other field of the new record at its default.
    ''' </summary>
    Public Shared Function ReadRecordPair(ByVal startPicker As Object, ByVal endPicker As Object) As UsageTracking.UsageRecord

        Dim record As UsageTracking.UsageRecord
        Dim connection As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader

        record = New UsageTracking.UsageRecord

        connection = App.AppStartup.dtz.GetOleDbConnection()
        sql = ""
        sql = Resources2.ResourceStrings.ahak(62270) & Format(CType(startPicker, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(23744) & Format(CType(endPicker, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(19632)

        command = New OleDbCommand(sql, connection)
        reader = command.ExecuteReader

        If reader.Read Then

            Try
                ' Each value goes through CStr and then CDbl, so text such as "3.5" is parsed
                ' under the current culture; a failed conversion is swallowed, and if Ratio fails
                ' then Threshold is never set.
                record.Ratio = CDbl(CStr(reader.GetValue(0)))
                record.Threshold = CDbl(CStr(reader.GetValue(1)))
            Catch ex As Exception
            End Try

            reader.Close()
        Else
            reader.Close()
        End If

        Return record
    End Function

    ''' <summary>
    ''' Inserts record, which must be a UsageTracking.UsageRecord, and returns True when at least
    ''' one row is affected; Sequence is not bound, so it is not supplied by this insert.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal record As Object) As Boolean

        Dim sql As String
        Dim parameters As OleDbParameter()
        Dim connection As OleDbConnection
        Dim command As OleDbCommand
        Dim hasParameters As Boolean

        sql = Resources2.ResourceStrings.ahak(62438)

        ' OleDb matches parameters by position rather than by name, so this order of ten
        ' parameters must match the placeholder order in the command text: Ratio and Threshold are
        ' Decimal and the rest are VarChar.
        parameters = {New OleDbParameter(Resources2.ResourceStrings.ahak(62678), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(24358), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62692), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62704), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(24370), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62716), OleDbType.Decimal), New OleDbParameter(Resources2.ResourceStrings.ahak(62728), OleDbType.Decimal), New OleDbParameter(Resources2.ResourceStrings.ahak(24424), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62740), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62754), OleDbType.VarChar)}

        connection = App.AppStartup.dtz.GetOleDbConnection()
        command = New OleDbCommand(sql, connection)

        hasParameters = parameters IsNot Nothing
        If hasParameters Then command.Parameters.AddRange(parameters)

        ' Values are set after AddRange, which works because the collection holds these same
        ' parameter objects.
        parameters(0).Value = DirectCast(record, UsageTracking.UsageRecord).StartDate
        parameters(1).Value = DirectCast(record, UsageTracking.UsageRecord).Prefix
        parameters(2).Value = DirectCast(record, UsageTracking.UsageRecord).Suffix
        parameters(3).Value = DirectCast(record, UsageTracking.UsageRecord).Separator
        parameters(4).Value = DirectCast(record, UsageTracking.UsageRecord).Footer
        parameters(5).Value = DirectCast(record, UsageTracking.UsageRecord).Ratio
        parameters(6).Value = DirectCast(record, UsageTracking.UsageRecord).Threshold
        parameters(7).Value = DirectCast(record, UsageTracking.UsageRecord).Label
        parameters(8).Value = DirectCast(record, UsageTracking.UsageRecord).Tag
        parameters(9).Value = DirectCast(record, UsageTracking.UsageRecord).LastCheck

        If command.ExecuteNonQuery() > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Binds the same ten fields as InsertRecord, but the row is chosen by the record's Prefix,
    ''' which is escaped and written into the command text, so the match uses the Prefix value the
    ''' record holds now.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal record As Object) As Boolean

        Dim sql As String
        Dim parameters As OleDbParameter()
        Dim connection As OleDbConnection
        Dim command As OleDbCommand
        Dim hasParameters As Boolean

        sql = Resources2.ResourceStrings.ahak(62768) & SqlText(DirectCast(record, UsageTracking.UsageRecord).Prefix) & Resources2.ResourceStrings.ahak(7784)

        parameters = {New OleDbParameter(Resources2.ResourceStrings.ahak(62678), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(24358), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62692), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62704), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(24370), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62716), OleDbType.Decimal), New OleDbParameter(Resources2.ResourceStrings.ahak(62728), OleDbType.Decimal), New OleDbParameter(Resources2.ResourceStrings.ahak(24424), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62740), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62754), OleDbType.VarChar)}

        connection = App.AppStartup.dtz.GetOleDbConnection()
        command = New OleDbCommand(sql, connection)

        hasParameters = parameters IsNot Nothing
        If hasParameters Then command.Parameters.AddRange(parameters)

        parameters(0).Value = DirectCast(record, UsageTracking.UsageRecord).StartDate
        parameters(1).Value = DirectCast(record, UsageTracking.UsageRecord).Prefix
        parameters(2).Value = DirectCast(record, UsageTracking.UsageRecord).Suffix
        parameters(3).Value = DirectCast(record, UsageTracking.UsageRecord).Separator
        parameters(4).Value = DirectCast(record, UsageTracking.UsageRecord).Footer
        parameters(5).Value = DirectCast(record, UsageTracking.UsageRecord).Ratio
        parameters(6).Value = DirectCast(record, UsageTracking.UsageRecord).Threshold
        parameters(7).Value = DirectCast(record, UsageTracking.UsageRecord).Label
        parameters(8).Value = DirectCast(record, UsageTracking.UsageRecord).Tag
        parameters(9).Value = DirectCast(record, UsageTracking.UsageRecord).LastCheck

        If command.ExecuteNonQuery() > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Chooses the rows by the record's Prefix, which is written into the text, and binds Tag and
    ''' then LastCheck positionally to the two placeholders that the command text is expected to
    ''' hold.
    ''' </summary>
    Public Shared Function DeleteRecord(ByVal record As Object) As Boolean

        Dim sql As String
        Dim parameters As OleDbParameter()
        Dim connection As OleDbConnection
        Dim command As OleDbCommand
        Dim hasParameters As Boolean

        sql = Resources2.ResourceStrings.ahak(63018) & SqlText(DirectCast(record, UsageTracking.UsageRecord).Prefix) & Resources2.ResourceStrings.ahak(7784)

        parameters = {New OleDbParameter(Resources2.ResourceStrings.ahak(62740), OleDbType.VarChar), New OleDbParameter(Resources2.ResourceStrings.ahak(62754), OleDbType.VarChar)}

        connection = App.AppStartup.dtz.GetOleDbConnection()
        command = New OleDbCommand(sql, connection)

        hasParameters = parameters IsNot Nothing
        If hasParameters Then command.Parameters.AddRange(parameters)

        parameters(0).Value = DirectCast(record, UsageTracking.UsageRecord).Tag
        parameters(1).Value = DirectCast(record, UsageTracking.UsageRecord).LastCheck

        If command.ExecuteNonQuery() > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Returns True only when ExecuteNonQuery reports a count above zero for the keyed command; no
    ''' reader is opened.
    ''' </summary>
    Public Shared Function HasAnyRows(ByVal key As Object) As Boolean

        Dim sql As String
        Dim connection As OleDbConnection
        Dim command As OleDbCommand

        sql = Resources2.ResourceStrings.ahak(63126) & SqlText(key) & Resources2.ResourceStrings.ahak(7784)
        connection = App.AppStartup.dtz.GetOleDbConnection()
        command = New OleDbCommand(sql, connection)

        If command.ExecuteNonQuery() > 0 Then Return True Else Return False

    End Function

    ''' <summary>
    ''' Doubles every single quote so the value can be embedded in a quoted SQL literal, turning
    ''' O'Brien into O''Brien.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Replace(CStr(value), "'", "''")
    End Function

End Class
End Namespace
