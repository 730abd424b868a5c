Imports fz
Imports Resources2

Namespace App.Data5
    Partial Friend Class DataAccess15
        ''' <summary>
        ''' Each construction calls Initialize before AttachInstance, so the startup call has
        ''' already run when this instance is passed on.
        ''' </summary>
        Public Sub New()
            Initialize()
            AttachInstance(Me)
        End Sub

        ''' <summary>
        ''' Runs a fixed query and copies the first two columns of each row into the two ByRef
        ''' arrays as text. firstValues(i) and secondValues(i) always come from the same row.
        ''' Filling starts at index 1 and index 0 is never written, so three rows give both arrays
        ''' an upper bound of 3 with elements 1 to 3 set. Returns True when rows were read.
        ''' </summary>
        Shared Function ReadColumnPairs(ByRef firstValues() As String, ByRef secondValues() As String) As Boolean
            Dim connection As OleDb.OleDbConnection
            Dim sql As String
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim rowIndex As Long
            Dim readerHasRows As Boolean
            Dim readerRead As Boolean

            ' None of these methods opens, closes or disposes the connection, so it must already
            ' be usable when ExecuteReader or ExecuteNonQuery runs on it.
            connection = AppStartup.Database.GetOleDbConnection()
            sql = ResourceStrings.GetString(64366)
            command = New OleDb.OleDbCommand(sql, connection)
            reader = command.ExecuteReader
            ' rowIndex is raised before each store, which is why the first row lands at index 1
            ' rather than 0.
            rowIndex = 0
            ' An empty result skips the loop and returns False, leaving the caller's arrays
            ' exactly as they were passed in.
            readerHasRows = reader.HasRows
            If readerHasRows = True Then
                readerRead = reader.Read
                Do While readerRead = True
                    rowIndex = rowIndex + 1
                    ' Preserve keeps the rows already copied; a plain ReDim would clear the
                    ' earlier entries each time the array grows by one.
                    ReDim Preserve firstValues(rowIndex)
                    firstValues(rowIndex) = CStr(reader.GetValue(0))
                    ReDim Preserve secondValues(rowIndex)
                    secondValues(rowIndex) = CStr(reader.GetValue(1))
                    readerRead = reader.Read
                Loop
                ' The reader is closed on both branches so it does not stay open on the shared
                ' connection after the method returns.
                reader.Close()
                ReadColumnPairs = True
            Else
                reader.Close()
                ReadColumnPairs = False
            End If
        End Function

        ''' <summary>
        ''' Uses the same row-to-array copy as ReadColumnPairs, but builds the query text around a
        ''' date range taken from two controls passed as Object. Both arguments must be
        ''' DateTimePicker instances, or the CType cast throws before any query runs.
        ''' </summary>
        Shared Function ReadRowsBetweenDates(ByRef firstValues() As String, ByRef secondValues() As String, ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim connection As OleDb.OleDbConnection
            Dim sql As String
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim rowIndex As Long
            Dim readerHasRows As Boolean
            Dim readerRead As Boolean

            connection = AppStartup.Database.GetOleDbConnection()
            ' Each picker's Value is formatted with the same resource format string and spliced
            ' between fixed fragments as prefix, start, middle, end, suffix. The start picker
            ' always fills the first slot, so swapping the arguments swaps the bounds in the
            ' command.
            sql = ResourceStrings.GetString(64468) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(23744) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(19632)
            command = New OleDb.OleDbCommand(sql, connection)
            reader = command.ExecuteReader
            rowIndex = 0
            readerHasRows = reader.HasRows
            If readerHasRows = True Then
                readerRead = reader.Read
                Do While readerRead = True
                    rowIndex = rowIndex + 1
                    ReDim Preserve firstValues(rowIndex)
                    firstValues(rowIndex) = CStr(reader.GetValue(0))
                    ReDim Preserve secondValues(rowIndex)
                    secondValues(rowIndex) = CStr(reader.GetValue(1))
                    readerRead = reader.Read
                Loop
                reader.Close()
                ReadRowsBetweenDates = True
            Else
                reader.Close()
                ReadRowsBetweenDates = False
            End If
        End Function

        ''' <summary>
        ''' Uses the same copy loop again, filtered by a text key that goes into the command text
        ''' rather than into a bound parameter.
        ''' </summary>
        Shared Function ReadColumnPairsByKey(ByRef firstValues() As String, ByRef secondValues() As String, ByVal searchKey As Object) As Boolean
            Dim connection As OleDb.OleDbConnection
            Dim sql As String
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim rowIndex As Long
            Dim readerHasRows As Boolean
            Dim readerRead As Boolean

            connection = AppStartup.Database.GetOleDbConnection()
            ' Doubling each single quote keeps the key intact inside a quoted SQL literal; for
            ' example it's becomes it''s.
            sql = ResourceStrings.GetString(64606) & Replace(CStr(searchKey), "'", "''") & ResourceStrings.GetString(23868)
            command = New OleDb.OleDbCommand(sql, connection)
            reader = command.ExecuteReader
            rowIndex = 0
            readerHasRows = reader.HasRows
            If readerHasRows = True Then
                readerRead = reader.Read
                Do While readerRead = True
                    rowIndex = rowIndex + 1
                    ReDim Preserve firstValues(rowIndex)
                    firstValues(rowIndex) = CStr(reader.GetValue(0))
                    ReDim Preserve secondValues(rowIndex)
                    secondValues(rowIndex) = CStr(reader.GetValue(1))
                    readerRead = reader.Read
                Loop
                reader.Close()
                ReadColumnPairsByKey = True
            Else
                reader.Close()
                ReadColumnPairsByKey = False
            End If
        End Function

        ''' <summary>
        ''' Returns the rows of a date-range query as a DataTable. It builds the dates the same way
        ''' as ReadRowsBetweenDates, with a different leading fragment, and hands the text to
        ''' FillDataTable under a fixed table name.
        ''' </summary>
        Shared Function GetTableBetweenDates(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim table As DataTable
            Dim tableName As String
            Dim sql As String
            Dim connection As OleDb.OleDbConnection

            connection = AppStartup.Database.GetOleDbConnection()
            sql = ResourceStrings.GetString(64736) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(23744) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(19632)
            ' The same name is passed to FillDataTable for both Fill and the lookup afterwards, so
            ' the two always agree.
            tableName = ResourceStrings.GetString(13992)
            table = FillDataTable(sql, tableName, connection)
            GetTableBetweenDates = table
        End Function

        ''' <summary>
        ''' Fills a new DataSet through an OleDbDataAdapter and returns the table stored under
        ''' tableName. On any exception it shows the exception text in a message box and returns the
        ''' empty DataTable created up front, so a failed query reaches the caller as an empty table
        ''' rather than an exception.
        ''' </summary>
        Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As OleDb.OleDbDataAdapter
            Dim dataSet As DataSet
            Dim table As DataTable
            Dim commandText As String
            Dim command As OleDb.OleDbCommand

            adapter = New OleDb.OleDbDataAdapter
            dataSet = New DataSet
            ' The table is created before the Try so the Catch branch has a table to return.
            table = New DataTable
            commandText = CStr(sql)
            command = New OleDb.OleDbCommand(commandText, CType(connection, OleDb.OleDbConnection))
            Try
                adapter.SelectCommand = command
                ' Fill stores its result under tableName, which is why the next line looks the
                ' table up by that same name.
                adapter.Fill(dataSet, CStr(tableName))
                table = dataSet.Tables(CStr(tableName))
                FillDataTable = table
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
                FillDataTable = table
            End Try
        End Function

        ''' <summary>
        ''' Reads only the first row of a date-range query and copies its first two columns into
        ''' Quantity and Amount of a new DataRecord. With no rows, the record comes back with every
        ''' field at its default.
        ''' </summary>
        Shared Function LoadRecord(ByVal startPicker As Object, ByVal endPicker As Object) As DataRecord
            Dim result As DataRecord
            Dim record As DataRecord
            Dim connection As OleDb.OleDbConnection
            Dim sql As String
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim readerRead As Boolean

            record = New DataRecord
            connection = AppStartup.Database.GetOleDbConnection()
            sql = ""
            sql = ResourceStrings.GetString(64904) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(23744) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(19632)
            command = New OleDb.OleDbCommand(sql, connection)
            reader = command.ExecuteReader
            ' Only one Read is made, so any further rows are ignored.
            readerRead = reader.Read
            If readerRead = True Then
                ' Values pass through CStr and then CDbl, so parsing follows the current culture.
                ' Any conversion error is caught and dropped. Because Quantity is set first, a
                ' failure on column 1 leaves Quantity filled and Amount at its default.
                Try
                    record.Quantity = CDbl(CStr(reader.GetValue(0)))
                    record.Amount = CDbl(CStr(reader.GetValue(1)))
                Catch ex As Exception
                End Try
                reader.Close()
            Else
                reader.Close()
            End If
            result = record
            LoadRecord = result
        End Function

        ''' <summary>
        ''' Returns True when the keyed query yields at least one row. Only the first Read is
        ''' tested, so duplicate matches still give True.
        ''' </summary>
        Shared Function RecordExists(ByVal key As Object) As Boolean
            Dim connection As OleDb.OleDbConnection
            Dim sql As String
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim readerRead As Boolean

            connection = AppStartup.Database.GetOleDbConnection()
            ' The key is quote-doubled and placed between fixed fragments. LoadRecordById,
            ' UpdateRecord, DeleteRecord and RemoveRecordByKey use the same pattern and share this
            ' closing fragment.
            sql = ResourceStrings.GetString(65072) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7784)
            command = New OleDb.OleDbCommand(sql, connection)
            reader = command.ExecuteReader
            readerRead = reader.Read
            If readerRead = True Then
                reader.Close()
                RecordExists = True
            Else
                reader.Close()
                RecordExists = False
            End If
        End Function

        ''' <summary>
        ''' Copies columns 0 to 10 of the first matching row into a new DataRecord by position, so
        ''' the query's column order must match this mapping. A DBNull column leaves its field at
        ''' the default. No match returns a record with all defaults, which RecordExists can
        ''' distinguish beforehand.
        ''' </summary>
        Shared Function LoadRecordById(ByVal key As Object) As DataRecord
            Dim result As DataRecord
            Dim record As DataRecord
            Dim connection As OleDb.OleDbConnection
            Dim sql As String
            Dim command As OleDb.OleDbCommand
            Dim reader As OleDb.OleDbDataReader
            Dim readerRead As Boolean

            record = New DataRecord
            connection = AppStartup.Database.GetOleDbConnection()
            sql = ResourceStrings.GetString(65136) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7784)
            command = New OleDb.OleDbCommand(sql, connection)
            reader = command.ExecuteReader
            readerRead = reader.Read
            If readerRead = True Then
                ' No Try surrounds these conversions, so a non-null value that CLng, CDate, CStr
                ' or CDbl cannot convert throws out of the method, with the reader still open.
                If Not IsDBNull(reader.GetValue(0)) Then record.Id = CLng(reader.GetValue(0))
                If Not IsDBNull(reader.GetValue(1)) Then record.EntryDate = CDate(reader.GetValue(1))
                If Not IsDBNull(reader.GetValue(2)) Then record.Code = CStr(reader.GetValue(2))
                If Not IsDBNull(reader.GetValue(3)) Then record.Name = CStr(reader.GetValue(3))
                If Not IsDBNull(reader.GetValue(4)) Then record.Category = CStr(reader.GetValue(4))
                If Not IsDBNull(reader.GetValue(5)) Then record.Description = CStr(reader.GetValue(5))
                If Not IsDBNull(reader.GetValue(6)) Then record.Quantity = CDbl(reader.GetValue(6))
                If Not IsDBNull(reader.GetValue(7)) Then record.Amount = CDbl(reader.GetValue(7))
                If Not IsDBNull(reader.GetValue(8)) Then record.Remark = CStr(reader.GetValue(8))
                If Not IsDBNull(reader.GetValue(9)) Then record.Status = CStr(reader.GetValue(9))
                If Not IsDBNull(reader.GetValue(10)) Then record.StatusDate = CDate(reader.GetValue(10))
                reader.Close()
                result = record
            Else
                reader.Close()
                result = record
            End If
            LoadRecordById = result
        End Function

        ''' <summary>
        ''' Binds ten DataRecord fields to parameters and runs the fixed insert text. Id is not
        ''' among them. Returns True when at least one row is affected.
        ''' </summary>
        Shared Function InsertRecord(ByVal record As Object) As Boolean
            Dim sql As String
            Dim parameters() As OleDb.OleDbParameter
            Dim connection As OleDb.OleDbConnection
            Dim command As OleDb.OleDbCommand
            Dim hasParameters As Boolean

            InsertRecord = False
            sql = ResourceStrings.GetString(65284)
            ' OleDb matches parameters to the command's placeholders by position, not by name.
            ' This list order must therefore match the command text and the index-based
            ' assignments below. Indexes 5 and 6 carry Quantity and Amount as Decimal.
            parameters = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(ResourceStrings.GetString(62678), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(24358), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62692), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62704), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(24370), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62716), OleDb.OleDbType.Decimal), New OleDb.OleDbParameter(ResourceStrings.GetString(62728), OleDb.OleDbType.Decimal), New OleDb.OleDbParameter(ResourceStrings.GetString(24424), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62740), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62754), OleDb.OleDbType.VarChar)}
            connection = AppStartup.Database.GetOleDbConnection()
            command = New OleDb.OleDbCommand(sql, connection)
            hasParameters = parameters IsNot Nothing
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If

            ' Values are set after AddRange. This works because the collection holds these same
            ' parameter objects, so each assignment changes what the command sends.
            parameters(0).Value = CType(record, DataRecord).EntryDate
            parameters(1).Value = CType(record, DataRecord).Code
            parameters(2).Value = CType(record, DataRecord).Name
            parameters(3).Value = CType(record, DataRecord).Category
            parameters(4).Value = CType(record, DataRecord).Description
            parameters(5).Value = CType(record, DataRecord).Quantity
            parameters(6).Value = CType(record, DataRecord).Amount
            parameters(7).Value = CType(record, DataRecord).Remark
            parameters(8).Value = CType(record, DataRecord).Status
            parameters(9).Value = CType(record, DataRecord).StatusDate

            ' Any affected-row count above zero counts as success; zero returns False without
            ' raising an error.
            If command.ExecuteNonQuery > 0 Then
                InsertRecord = True
            Else
                InsertRecord = False
            End If
        End Function

        ''' <summary>
        ''' Sends the same ten parameters in the same order as InsertRecord. The record's Code is
        ''' quote-doubled into the command text to pick the row, so a Code that matches nothing
        ''' returns False.
        ''' </summary>
        Shared Function UpdateRecord(ByVal record As Object) As Boolean
            Dim sql As String
            Dim parameters() As OleDb.OleDbParameter
            Dim connection As OleDb.OleDbConnection
            Dim command As OleDb.OleDbCommand
            Dim hasParameters As Boolean

            UpdateRecord = False
            sql = ResourceStrings.GetString(65524) & Replace(CType(record, DataRecord).Code, "'", "''") & ResourceStrings.GetString(7784)
            ' This list and its index assignments mirror InsertRecord's. A change to the field
            ' mapping has to be made in both methods.
            parameters = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(ResourceStrings.GetString(62678), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(24358), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62692), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62704), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(24370), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62716), OleDb.OleDbType.Decimal), New OleDb.OleDbParameter(ResourceStrings.GetString(62728), OleDb.OleDbType.Decimal), New OleDb.OleDbParameter(ResourceStrings.GetString(24424), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62740), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62754), OleDb.OleDbType.VarChar)}
            connection = AppStartup.Database.GetOleDbConnection()
            command = New OleDb.OleDbCommand(sql, connection)
            hasParameters = parameters IsNot Nothing
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If

            parameters(0).Value = CType(record, DataRecord).EntryDate
            parameters(1).Value = CType(record, DataRecord).Code
            parameters(2).Value = CType(record, DataRecord).Name
            parameters(3).Value = CType(record, DataRecord).Category
            parameters(4).Value = CType(record, DataRecord).Description
            parameters(5).Value = CType(record, DataRecord).Quantity
            parameters(6).Value = CType(record, DataRecord).Amount
            parameters(7).Value = CType(record, DataRecord).Remark
            parameters(8).Value = CType(record, DataRecord).Status
            parameters(9).Value = CType(record, DataRecord).StatusDate

            If command.ExecuteNonQuery > 0 Then
                UpdateRecord = True
            Else
                UpdateRecord = False
            End If
        End Function

        ''' <summary>
        ''' Binds only Status and StatusDate, in that order, and places the record's Code in the
        ''' command text. Returns True when at least one row is affected.
        ''' </summary>
        Shared Function DeleteRecord(ByVal record As Object) As Boolean
            Dim sql As String
            Dim parameters() As OleDb.OleDbParameter
            Dim connection As OleDb.OleDbConnection
            Dim command As OleDb.OleDbCommand
            Dim hasParameters As Boolean

            DeleteRecord = False
            sql = ResourceStrings.GetString(65774) & Replace(CType(record, DataRecord).Code, "'", "''") & ResourceStrings.GetString(7784)
            parameters = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(ResourceStrings.GetString(62740), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(ResourceStrings.GetString(62754), OleDb.OleDbType.VarChar)}
            connection = AppStartup.Database.GetOleDbConnection()
            command = New OleDb.OleDbCommand(sql, connection)
            hasParameters = parameters IsNot Nothing
            If hasParameters Then
                command.Parameters.AddRange(parameters)
            End If

            ' Indexes 0 and 1 line up with the two-element list above; no other field of the
            ' record is sent.
            parameters(0).Value = CType(record, DataRecord).Status
            parameters(1).Value = CType(record, DataRecord).StatusDate

            If command.ExecuteNonQuery > 0 Then
                DeleteRecord = True
            Else
                DeleteRecord = False
            End If
        End Function

        ''' <summary>
        ''' Executes a command built only from the quote-doubled key, with no parameters, and
        ''' returns True when any row is affected.
        ''' </summary>
        Shared Function RemoveRecordByKey(ByVal key As Object) As Boolean
            Dim sql As String
            Dim connection As OleDb.OleDbConnection
            Dim command As OleDb.OleDbCommand

            RemoveRecordByKey = False
            sql = ResourceStrings.GetString(65882) & Replace(CStr(key), "'", "''") & ResourceStrings.GetString(7784)
            connection = AppStartup.Database.GetOleDbConnection()
            command = New OleDb.OleDbCommand(sql, connection)
            If command.ExecuteNonQuery > 0 Then
                RemoveRecordByKey = True
            Else
                RemoveRecordByKey = False
            End If
        End Function

        ''' <summary>
        ''' New calls this Shared method on every construction, so Host.StartupHelper.Start runs
        ''' once for each instance created, not once for the type.
        ''' </summary>
        Friend Shared Sub Initialize()
            Host.StartupHelper.Start()
        End Sub
    End Class
End Namespace
