' Reads and writes customer account rows through OLE DB, with every SQL statement assembled from
' numbered resource strings. There are two families of methods. The first takes its connection
' from App.AppStartup.Database and maps a fixed ten-column row onto CustomerAccount. The second
' takes a caller-supplied connection and builds its column lists, parameters and property bindings
' by walking CustomerAccount.ColumnKeysPrimary, ColumnKeys and ColumnTitles in parallel. Key
' values are spliced into the SQL text after passing through SqlText, while record fields go in as
' positional OleDbParameter values; no method opens a connection, so each one needs it already
' open.
Imports System.Data.OleDb
Imports Accounts
Imports Resources2

Namespace CustomerData

    ''' <summary>
    ''' Holds only Shared members and no fields, so every call stands alone and shares nothing but
    ''' the connection it is given or fetches.
    ''' </summary>
    Friend Class CustomerRepository

        ''' <summary>
        ''' Fills keys with the first column of every returned row and reports whether any row came
        ''' back. Filling starts at index 1: ReDim Preserve grows the array by one slot per row, so
        ''' three rows leave keys with upper bound 3, entries 1 to 3 filled and entry 0 untouched.
        ''' With no rows, keys is left as passed in and False is returned.
        ''' </summary>
        Public Shared Function LoadRecordKeys(ByRef keys As String()) As Boolean
            Dim connection As OleDbConnection = App.AppStartup.Database.GetOleDbConnection()
            Dim sql As String = ResourceStrings.GetString(51712)
            Dim command As New OleDbCommand(sql, connection)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Try
            Dim index As Long = 0
            Dim hasRows As Boolean = reader.HasRows
            If hasRows Then
                While reader.Read()
                    index += 1
                    ReDim Preserve keys(index)
                    ' CStr on a DBNull first column throws; the Finally block still closes the
                    ' reader.
                    keys(index) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Works like LoadRecordKeys but narrows the query with filter, placed between two resource
        ''' strings. It uses the same 1-based filling of keys and the same meaning of True and
        ''' False.
        ''' </summary>
        Public Shared Function LoadFilteredKeys(ByRef keys As String(), ByVal filter As Object) As Boolean
            Dim connection As OleDbConnection = App.AppStartup.Database.GetOleDbConnection()
            ' The filter passes through SqlText first, so a value such as it's is embedded as
            ' it''s.
            Dim sql As String = ResourceStrings.GetString(51780) & SqlText(filter) & ResourceStrings.GetString(23868)
            Dim command As New OleDbCommand(sql, connection)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Dim index As Long = 0
            Dim hasRows As Boolean = reader.HasRows
            If hasRows Then
                While reader.Read()
                    index += 1
                    ReDim Preserve keys(index)
                    keys(index) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns the rows between the two picker dates. Both arguments must be DateTimePicker
        ''' controls, or CType throws InvalidCastException. Each Value is formatted with the same
        ''' format string and embedded as text, so the database receives the dates only in that
        ''' textual form.
        ''' </summary>
        Public Shared Function QueryByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim connection As OleDbConnection = App.AppStartup.Database.GetOleDbConnection()
            Dim sql As String = ResourceStrings.GetString(51884) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(13974) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.GetString(3860)) & ResourceStrings.GetString(7784)
            Dim tableName As String = ResourceStrings.GetString(13992)
            ' Errors during the fill surface as an empty table rather than an exception, because
            ' FetchTable catches them.
            Return FetchTable(sql, tableName, connection)
        End Function

        ''' <summary>
        ''' Runs sqlText as a select on connection and returns the table that Fill creates under
        ''' tableName. Any exception inside the Try, such as malformed SQL, is caught, and the empty
        ''' DataTable created up front is returned instead, with no columns and no rows.
        ''' </summary>
        Public Shared Function FetchTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
            Dim adapter As New OleDbDataAdapter()
            Dim dataSet As New DataSet()
            Dim table As New DataTable()
            Dim sql As String = CStr(sqlText)
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            Try
                adapter.SelectCommand = command
                adapter.Fill(dataSet, CStr(tableName))
                ' Fill names the new table after tableName, so looking it up by the same name
                ' retrieves the filled table.
                table = dataSet.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                Return table
            End Try
        End Function

        ''' <summary>
        ''' Returns True when the query for key yields at least one row; only the first row is read.
        ''' </summary>
        Public Shared Function CheckRecordExists(ByVal key As Object) As Boolean
            Dim connection As OleDbConnection = App.AppStartup.Database.GetOleDbConnection()
            Dim sql As String = ResourceStrings.GetString(52054) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(sql, connection)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Maps the first matching row onto a new CustomerAccount by column position 0 to 9, so the
        ''' statement's select list must keep this exact order. When no row matches, a default
        ''' CustomerAccount is returned rather than Nothing.
        ''' </summary>
        Public Shared Function ReadCustomerRecord(ByVal key As Object) As CustomerAccount
            Dim record As New CustomerAccount()
            Dim connection As OleDbConnection = App.AppStartup.Database.GetOleDbConnection()
            Dim sql As String = ResourceStrings.GetString(52118) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(sql, connection)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Try
            If reader.Read() Then
                ' CInt, CDate and CDbl convert the provider values as they are read; a DBNull in
                ' any column throws, and the Finally block still closes the reader.
                record.SerialNumber = CInt(reader.GetValue(0))
                record.KeHuMingCheng = CStr(reader.GetValue(1))
                record.KeHuBianMa = CStr(reader.GetValue(2))
                record.LianXiRenXingMing = CStr(reader.GetValue(3))
                record.LianXiRenDianHua = CStr(reader.GetValue(4))
                record.Address = CStr(reader.GetValue(5))
                record.QiTaLianXiFangShi = CStr(reader.GetValue(6))
                record.OpenDate = CDate(reader.GetValue(7))
                record.Balance = CDbl(reader.GetValue(8))
                record.Remarks = CStr(reader.GetValue(9))
                reader.Close()
                Return record
            Else
                reader.Close()
                Return record
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Inserts customer, which must be a CustomerAccount, binding nine fields as parameters;
        ''' SerialNumber is not bound. The OLE DB provider matches parameters by position, not by
        ''' name, so the order of this array must follow the placeholder order in the resource SQL.
        ''' </summary>
        Public Shared Function InsertCustomer(ByVal customer As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(52272)
            Dim parameters As OleDbParameter() = {
                New OleDbParameter(ResourceStrings.GetString(52524), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(52538), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(50782), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(50798), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(52552), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(50830), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(50848), OleDbType.DBTimeStamp),
                New OleDbParameter(ResourceStrings.GetString(50862), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(24424), OleDbType.VarChar)}
            Dim connection As OleDbConnection = App.AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(sql, connection)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            ' Values are set after AddRange; the collection holds these same parameter objects, so
            ' the assignments still reach the command.
            parameters(0).Value = CType(customer, CustomerAccount).KeHuMingCheng
            parameters(1).Value = CType(customer, CustomerAccount).KeHuBianMa
            parameters(2).Value = CType(customer, CustomerAccount).LianXiRenXingMing
            parameters(3).Value = CType(customer, CustomerAccount).LianXiRenDianHua
            parameters(4).Value = CType(customer, CustomerAccount).Address
            parameters(5).Value = CType(customer, CustomerAccount).QiTaLianXiFangShi
            parameters(6).Value = CType(customer, CustomerAccount).OpenDate
            parameters(7).Value = CType(customer, CustomerAccount).Balance
            parameters(8).Value = CType(customer, CustomerAccount).Remarks
            ' Returns True when at least one row was affected and False when none was; provider
            ' errors propagate as exceptions.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Binds the same nine parameters, in the same order, as InsertCustomer but against a
        ''' different statement. No key value is bound or concatenated, so which rows change is
        ''' decided by the statement text and these nine values alone.
        ''' </summary>
        Public Shared Function UpdateCustomer(ByVal customer As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(52566)
            Dim parameters As OleDbParameter() = {
                New OleDbParameter(ResourceStrings.GetString(52524), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(52538), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(50782), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(50798), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(52552), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(50830), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.GetString(50848), OleDbType.DBTimeStamp),
                New OleDbParameter(ResourceStrings.GetString(50862), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.GetString(24424), OleDbType.VarChar)}
            Dim connection As OleDbConnection = App.AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(sql, connection)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = CType(customer, CustomerAccount).KeHuMingCheng
            parameters(1).Value = CType(customer, CustomerAccount).KeHuBianMa
            parameters(2).Value = CType(customer, CustomerAccount).LianXiRenXingMing
            parameters(3).Value = CType(customer, CustomerAccount).LianXiRenDianHua
            parameters(4).Value = CType(customer, CustomerAccount).Address
            parameters(5).Value = CType(customer, CustomerAccount).QiTaLianXiFangShi
            parameters(6).Value = CType(customer, CustomerAccount).OpenDate
            parameters(7).Value = CType(customer, CustomerAccount).Balance
            parameters(8).Value = CType(customer, CustomerAccount).Remarks
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Deletes by key, placed quote-escaped between the prefix and the shared suffix string,
        ''' and reports whether any row was affected.
        ''' </summary>
        Public Shared Function DeleteCustomer(ByVal key As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(52826) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim connection As OleDbConnection = App.AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(sql, connection)
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Builds the select list from ColumnKeysPrimary starting at index 1, so the entry at index
        ''' 0 is left out; names are joined by the separator string, with none after the last. With
        ''' four entries, last is 3 and the list is entry 1, separator, entry 2, separator, entry 3;
        ''' with a single entry the list is empty.
        ''' </summary>
        Public Shared Function SearchCustomers(ByVal connection As Object) As DataTable
            Dim tableName As String = ""
            Dim sql As String = ""
            Dim columns As String = ""
            Dim last As Integer = CustomerAccount.ColumnKeysPrimary.Length - 1
            For i As Integer = 1 To last
                If i <> last Then
                    columns = columns & CustomerAccount.ColumnKeysPrimary(i) & ResourceStrings.GetString(14678)
                Else
                    columns = columns & CustomerAccount.ColumnKeysPrimary(i)
                End If
            Next
            sql = ResourceStrings.GetString(14684) & columns & ResourceStrings.GetString(52884)
            tableName = ResourceStrings.GetString(13992)
            ' connection is passed through as Object; FetchTable casts it to OleDbConnection.
            Return FetchTable(sql, tableName, connection)
        End Function

        ''' <summary>
        ''' Performs the same row-exists test as CheckRecordExists, but with its own statement and
        ''' the caller's connection.
        ''' </summary>
        Public Shared Function ReadFirstFlag(ByVal key As Object, ByVal connection As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(52912) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Unlike SearchCustomers, the column list here starts at index 0. Column j of the row is
        ''' written by reflection to the property named ColumnKeys(j), so ColumnKeys must line up
        ''' with ColumnKeysPrimary position for position. PropertyInfo.SetValue does not convert
        ''' types, so each provider value must be assignable to its property. With no matching row,
        ''' a default CustomerAccount is returned.
        ''' </summary>
        Public Shared Function BindCustomerRecord(ByVal key As Object, ByVal connection As Object) As CustomerAccount
            Dim record As New CustomerAccount()
            Dim accountType As Type = GetType(CustomerAccount)
            Dim columns As String = ""
            Dim last As Integer = CustomerAccount.ColumnKeysPrimary.Length - 1
            For i As Integer = 0 To last
                If i <> last Then
                    columns = columns & CustomerAccount.ColumnKeysPrimary(i) & ResourceStrings.GetString(14678)
                Else
                    columns = columns & CustomerAccount.ColumnKeysPrimary(i)
                End If
            Next
            Dim sql As String = ResourceStrings.GetString(14684) & columns & ResourceStrings.GetString(52980) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                For j As Integer = 0 To last
                    accountType.GetProperty(CustomerAccount.ColumnKeys(j)).SetValue(record, reader.GetValue(j), Nothing)
                Next
                reader.Close()
                Return record
            Else
                reader.Close()
                Return record
            End If
        End Function

        ''' <summary>
        ''' Despite its name, this method executes an insert. It lists columns 1 to last, skipping
        ''' column 0, and writes for each one a placeholder made of the prefix string plus the
        ''' column name, which is the same text later used as the parameter name.
        ''' </summary>
        Public Shared Function BuildInsertParameters(ByVal record As Object, ByVal connection As Object) As Boolean
            Dim columns As String = ""
            Dim values As String = ""
            Dim last As Integer = CustomerAccount.ColumnKeysPrimary.Length - 1
            For i As Integer = 1 To last
                If i <> last Then
                    columns = columns & CustomerAccount.ColumnKeysPrimary(i) & ResourceStrings.GetString(14678)
                    values = values & ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(i) & ResourceStrings.GetString(14678)
                Else
                    columns = columns & CustomerAccount.ColumnKeysPrimary(i)
                    values = values & ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(i)
                End If
            Next
            Dim sql As String = ResourceStrings.GetString(53032) & columns & ResourceStrings.GetString(14922) & values & ResourceStrings.GetString(14944)
            ' Declaring parameters(last - 1) gives slots 0 to last-1, one per column from 1 to
            ' last, with column j in slot j-1; with last = 3, slots 0, 1 and 2 hold columns 1, 2
            ' and 3.
            Dim parameters(last - 1) As OleDbParameter
            For j As Integer = 1 To last
                ' The OleDbType is chosen from ColumnTitles(j): two titles map to VarChar and the
                ' others to BigInt, Double and Binary. A title that matches none of the five
                ' leaves its slot Nothing, so every title must match one of these branches.
                If CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(14950) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.VarChar)
                ElseIf CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(13720) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.VarChar)
                ElseIf CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(14958) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.BigInt)
                ElseIf CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(14968) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.Double)
                ElseIf CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(14978) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.Binary)
                End If
            Next
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            Dim accountType As Type = GetType(CustomerAccount)
            ' Each value is read by reflection from the CustomerAccount property named
            ' ColumnKeys(k) and bound positionally, in the same column order as the placeholders.
            For k As Integer = 1 To last
                parameters(k - 1).Value = accountType.GetProperty(CustomerAccount.ColumnKeys(k)).GetValue(record, Nothing)
            Next
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Builds a SET list for columns 1 to last, where each entry is the column name, the
        ''' assignment string and the column name again, then appends the quote-escaped key after
        ''' the condition string. The key is text inside the statement, not a parameter.
        ''' </summary>
        Public Shared Function BuildUpdateParameters(ByVal record As Object, ByVal key As Object, ByVal connection As Object) As Boolean
            Dim assignments As String = ""
            Dim last As Integer = CustomerAccount.ColumnKeysPrimary.Length - 1
            For i As Integer = 1 To last
                If i <> last Then
                    assignments = assignments & CStr(CustomerAccount.ColumnKeysPrimary(i)) & ResourceStrings.GetString(14986) & CStr(CustomerAccount.ColumnKeysPrimary(i)) & ResourceStrings.GetString(14678)
                Else
                    assignments = assignments & CustomerAccount.ColumnKeysPrimary(i) & ResourceStrings.GetString(14986) & CustomerAccount.ColumnKeysPrimary(i)
                End If
            Next
            Dim sql As String = ResourceStrings.GetString(53070) & assignments & ResourceStrings.GetString(53112) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim parameters(last - 1) As OleDbParameter
            ' Parameters are created and filled exactly as in BuildInsertParameters, so their
            ' positional order follows the order of the SET list.
            For j As Integer = 1 To last
                If CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(14950) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.VarChar)
                ElseIf CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(13720) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.VarChar)
                ElseIf CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(14958) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.BigInt)
                ElseIf CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(14968) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.Double)
                ElseIf CustomerAccount.ColumnTitles(j) = ResourceStrings.GetString(14978) Then
                    parameters(j - 1) = New OleDbParameter(ResourceStrings.GetString(14878) & CustomerAccount.ColumnKeysPrimary(j), OleDbType.Binary)
                End If
            Next
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            Dim accountType As Type = GetType(CustomerAccount)
            For k As Integer = 1 To last
                parameters(k - 1).Value = accountType.GetProperty(CustomerAccount.ColumnKeys(k)).GetValue(record, Nothing)
            Next
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Executes its statement for key immediately and returns whether any row was affected; the
        ''' command is not kept for later execution.
        ''' </summary>
        Public Shared Function PrepareCommand(ByVal key As Object, ByVal connection As Object) As Boolean
            Dim sql As String = ResourceStrings.GetString(53142) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
        ''' it's becomes it''s.
        ''' </summary>
        Private Shared Function SqlText(ByVal value As Object) As String
            Return Replace(CStr(value), "'", "''")
        End Function

    End Class

End Namespace
