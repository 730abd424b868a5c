' Shared data-access routines for supplier rows over OLE DB: listing one column into an array,
' filling DataTables, checking whether rows exist, loading one record, and inserting, updating or
' deleting rows. SQL text is built by joining ResourceStrings.ahak fragments, and every
' caller-supplied code or condition first goes through EscapeText, which doubles single quotes.
' Some methods fetch their connection from App.AppStartup.dtz.GetOleDbConnection, while the rest
' use the connection the caller passes in. No method here calls Open or Close on a connection. The
' reflection-based methods walk SupplierRecord.DisplayHeaders, SheetTitles and ExportColumns in
' step by index, so those arrays must stay aligned.
Imports System.Data.OleDb
Imports App.Supplier
Imports Resources2

Namespace SupplierLedger
    Partial Friend Class SupplierDatabase

        ''' <summary>
        ''' Shared setup in InitializeEnvironment runs before the new instance is handed to ssw.
        ''' </summary>
        Public Sub New()
            InitializeEnvironment()
            ssw(Me)
        End Sub

        ''' <summary>
        ''' Copies the first column of every returned row into the ByRef array and returns True if
        ''' there was at least one row. The first value lands at index 1, not 0, so index 0 keeps
        ''' whatever it held before, or Nothing if the array is newly created. For example, three
        ''' rows give an upper bound of 3 with values at 1, 2 and 3. With no rows the array is left
        ''' untouched and False is returned.
        ''' </summary>
        Public Shared Function FillRecordArray(ByRef values As String()) As Boolean
            Dim conn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim sql As String = ResourceStrings.ahak(50006)
            Dim command As New OleDbCommand(sql, conn)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Try
            Dim count As Long = 0
            If reader.HasRows Then
                While reader.Read()
                    count += 1
                    ' ReDim Preserve grows the array by one slot per row and copies it each time.
                    ' CStr throws InvalidCastException if a row holds DBNull in the first column.
                    ReDim Preserve values(CInt(count))
                    values(CInt(count)) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
            Finally
                ' Calling Close on an already closed reader has no further effect, so this repeat
                ' after either Return does no extra work.
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' Both arguments must be DateTimePicker instances, or DirectCast throws
        ''' InvalidCastException. Each Value is formatted with the same ahak(3860) pattern and
        ''' placed between fixed SQL fragments. The result is loaded under the table name from
        ''' ahak(13992), the same name QuerySupplierColumns uses.
        ''' </summary>
        Public Shared Function QueryByDateRange(startPicker As Object, endPicker As Object) As DataTable
            Dim conn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim sql As String = ResourceStrings.ahak(50078) &
                Format(DirectCast(startPicker, DateTimePicker).Value, ResourceStrings.ahak(3860)) &
                ResourceStrings.ahak(13974) &
                Format(DirectCast(endPicker, DateTimePicker).Value, ResourceStrings.ahak(3860)) &
                ResourceStrings.ahak(7784)
            Dim tableName As String = ResourceStrings.ahak(13992)
            Return FillDataTable(sql, tableName, conn)
        End Function

        ''' <summary>
        ''' Runs the select through an OleDbDataAdapter into a fresh DataSet and returns the table
        ''' Fill created under tableName. The DataTable allocated at the start is replaced by that
        ''' table. Fill opens a closed connection itself and closes it again afterwards. If the
        ''' query fails, the exception is rethrown with its original stack trace.
        ''' </summary>
        Public Shared Function FillDataTable(sql As Object, tableName As Object, connection As Object) As DataTable
            Dim adapter As New OleDbDataAdapter()
            Dim data As New DataSet()
            Dim table As New DataTable()
            Dim commandText As String = CStr(sql)
            Dim command As New OleDbCommand(commandText, CType(connection, OleDbConnection))
            Try
                adapter.SelectCommand = command
                adapter.Fill(data, CStr(tableName))
                table = data.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Reader.Read is True as soon as one row exists, so only the presence of a first row
        ''' decides the result. The connection comes from the shared source rather than the caller.
        ''' </summary>
        Public Shared Function HasSupplierRecord(code As Object) As Boolean
            Dim conn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim sql As String = ResourceStrings.ahak(50256) & EscapeText(code) & ResourceStrings.ahak(7784)
            Dim command As New OleDbCommand(sql, conn)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Dim hasRows As Boolean = reader.Read()
            If hasRows Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Maps reader columns 0 to 9 by position onto the record, so the column order of the
        ''' ahak(50322) query must match these assignments. When no row matches, a default
        ''' SupplierRecord is still returned, never Nothing, so callers cannot detect a miss from
        ''' the return value alone. A DBNull in any column makes the CStr, CInt, CDate or CDbl
        ''' conversion throw.
        ''' </summary>
        Public Shared Function LoadSupplier(code As Object) As SupplierRecord
            Dim info As New SupplierRecord()
            Dim conn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim sql As String = ResourceStrings.ahak(50322) & EscapeText(code) & ResourceStrings.ahak(7784)
            Dim command As New OleDbCommand(sql, conn)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Try
            Dim hasRows As Boolean = reader.Read()
            If hasRows Then
                info.SerialNumber = CInt(reader.GetValue(0))
                info.GongHuoShangMingCheng = CStr(reader.GetValue(1))
                info.GongHuoShangBianMa = CStr(reader.GetValue(2))
                info.LianXiRenXingMing = CStr(reader.GetValue(3))
                info.LianXiRenDianHua = CStr(reader.GetValue(4))
                info.GongHuoShangDiZhi = CStr(reader.GetValue(5))
                info.QiTaLianXiFangShi = CStr(reader.GetValue(6))
                info.OpeningDate = CDate(reader.GetValue(7))
                info.Balance = CDbl(reader.GetValue(8))
                info.Remarks = CStr(reader.GetValue(9))
                reader.Close()
                Return info
            Else
                reader.Close()
                Return info
            End If
            Finally
                reader.Close()
            End Try
        End Function

        ''' <summary>
        ''' The OLE DB provider binds parameters by position rather than by name, so the order of
        ''' this array must match the placeholder order in the ahak(50484) text. Returns True when
        ''' at least one row was inserted.
        ''' </summary>
        Public Shared Function InsertSupplier(record As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(50484)
            Dim parameters As OleDbParameter() = {
                New OleDbParameter(ResourceStrings.ahak(50750), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50766), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50782), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50798), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50814), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50830), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50848), OleDbType.DBTimeStamp),
                New OleDbParameter(ResourceStrings.ahak(50862), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.ahak(24424), OleDbType.VarChar)
            }
            Dim conn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim command As New OleDbCommand(sql, conn)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            Dim info As SupplierRecord = DirectCast(record, SupplierRecord)
            ' The values are set after AddRange, which still reaches the command because the
            ' collection holds these same parameter objects. Balance is bound as Decimal and
            ' OpeningDate as DBTimeStamp.
            parameters(0).Value = info.GongHuoShangMingCheng
            parameters(1).Value = info.GongHuoShangBianMa
            parameters(2).Value = info.LianXiRenXingMing
            parameters(3).Value = info.LianXiRenDianHua
            parameters(4).Value = info.GongHuoShangDiZhi
            parameters(5).Value = info.QiTaLianXiFangShi
            parameters(6).Value = info.OpeningDate
            parameters(7).Value = info.Balance
            parameters(8).Value = info.Remarks
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Uses the same nine parameter definitions and the same order as InsertSupplier; only the
        ''' SQL text from ahak(50872) differs. No tenth parameter is added, so which rows change is
        ''' settled by that text and these nine values. Returns True if at least one row was
        ''' affected.
        ''' </summary>
        Public Shared Function UpdateSupplier(record As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(50872)
            Dim parameters As OleDbParameter() = {
                New OleDbParameter(ResourceStrings.ahak(50750), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50766), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50782), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50798), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50814), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50830), OleDbType.VarChar),
                New OleDbParameter(ResourceStrings.ahak(50848), OleDbType.DBTimeStamp),
                New OleDbParameter(ResourceStrings.ahak(50862), OleDbType.Decimal),
                New OleDbParameter(ResourceStrings.ahak(24424), OleDbType.VarChar)
            }
            Dim conn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim command As New OleDbCommand(sql, conn)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            Dim info As SupplierRecord = DirectCast(record, SupplierRecord)
            parameters(0).Value = info.GongHuoShangMingCheng
            parameters(1).Value = info.GongHuoShangBianMa
            parameters(2).Value = info.LianXiRenXingMing
            parameters(3).Value = info.LianXiRenDianHua
            parameters(4).Value = info.GongHuoShangDiZhi
            parameters(5).Value = info.QiTaLianXiFangShi
            parameters(6).Value = info.OpeningDate
            parameters(7).Value = info.Balance
            parameters(8).Value = info.Remarks
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' The escaped code is spliced straight into the statement text. Returns True only when the
        ''' provider reports at least one deleted row.
        ''' </summary>
        Public Shared Function DeleteSupplier(code As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(51146) & EscapeText(code) & ResourceStrings.ahak(7784)
            Dim conn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim command As New OleDbCommand(sql, conn)
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Joins DisplayHeaders from index 1 to the last index, putting the ahak(14678) fragment
        ''' between names, so entry 0 is left out of the select list. For example, four headers give
        ''' lastIndex 3 and produce H1, separator, H2, separator, H3. With a single header the loop
        ''' never runs and the list is empty.
        ''' </summary>
        Public Shared Function QuerySupplierColumns(connection As Object) As DataTable
            Dim tableName As String = ""
            Dim sql As String = ""
            Dim columns As String = ""
            Dim lastIndex As Integer = SupplierRecord.DisplayHeaders.Length - 1
            For i As Integer = 1 To lastIndex
                If i <> lastIndex Then
                    columns = columns & CStr(SupplierRecord.DisplayHeaders(i)) & ResourceStrings.ahak(14678)
                Else
                    columns = columns & CStr(SupplierRecord.DisplayHeaders(i))
                End If
            Next
            sql = ResourceStrings.ahak(14684) & columns & ResourceStrings.ahak(51206)
            tableName = ResourceStrings.ahak(13992)
            Dim result As DataTable = FillDataTable(sql, tableName, connection)
            Return result
        End Function

        ''' <summary>
        ''' Works like HasSupplierRecord, but runs on the caller's connection with the ahak(51236)
        ''' query. It reports True as soon as a first row exists.
        ''' </summary>
        Public Shared Function ExistsInTable(code As Object, connection As Object) As Boolean
            Dim exists As Boolean
            Dim sql As String = ResourceStrings.ahak(51236) & EscapeText(code) & ResourceStrings.ahak(7784)
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Dim hasRows As Boolean = reader.Read()
            If hasRows Then
                reader.Close()
                exists = True
            Else
                reader.Close()
                exists = False
            End If
            Return exists
        End Function

        ''' <summary>
        ''' Unlike QuerySupplierColumns, this select list starts at index 0, so every header becomes
        ''' a column. Column j of the first row is written through reflection to the property named
        ''' ExportColumns(j), which must therefore name the property matching DisplayHeaders(j). A
        ''' name GetProperty cannot find gives Nothing, and the SetValue call then throws. A DBNull
        ''' or mismatched value makes SetValue throw. When no row matches, an empty SupplierRecord
        ''' is returned.
        ''' </summary>
        Public Shared Function LoadSupplierByProperties(condition As Object, connection As Object) As SupplierRecord
            Dim info As New SupplierRecord()
            Dim recordType As Type = GetType(SupplierRecord)
            Dim columns As String = ""
            Dim lastIndex As Integer = SupplierRecord.DisplayHeaders.Length - 1
            For i As Integer = 0 To lastIndex
                If i <> lastIndex Then
                    columns = columns & CStr(SupplierRecord.DisplayHeaders(i)) & ResourceStrings.ahak(14678)
                Else
                    columns = columns & CStr(SupplierRecord.DisplayHeaders(i))
                End If
            Next
            Dim sql As String = ResourceStrings.ahak(14684) & columns & ResourceStrings.ahak(51308) & EscapeText(condition) & ResourceStrings.ahak(7784)
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            Dim reader As OleDbDataReader = command.ExecuteReader()
            Dim hasRows As Boolean = reader.Read()
            If hasRows Then
                For j As Integer = 0 To lastIndex
                    recordType.GetProperty(CStr(SupplierRecord.ExportColumns(j))).SetValue(info, reader.GetValue(j), Nothing)
                Next
                reader.Close()
                Return info
            Else
                reader.Close()
                Return info
            End If
        End Function

        ''' <summary>
        ''' Builds an insert for headers 1 to count, where count is DisplayHeaders.Length - 1. Each
        ''' placeholder is the ahak(14878) prefix followed by the header name. For example, five
        ''' headers give count 4, so four columns, four placeholders and parameters at indices 0 to
        ''' 3, each filled from slot i - 1. Returns True when at least one row is inserted.
        ''' </summary>
        Public Shared Function BuildInsertParameters(record As Object, connection As Object) As Boolean
            Dim columns As String = ""
            Dim values As String = ""
            Dim count As Integer = SupplierRecord.DisplayHeaders.Length - 1
            For i As Integer = 1 To count
                If i <> count Then
                    columns = columns & CStr(SupplierRecord.DisplayHeaders(i)) & ResourceStrings.ahak(14678)
                    values = values & ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)) & ResourceStrings.ahak(14678)
                Else
                    columns = columns & CStr(SupplierRecord.DisplayHeaders(i))
                    values = values & ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i))
                End If
            Next
            Dim sql As String = ResourceStrings.ahak(51364) & columns & ResourceStrings.ahak(14922) & values & ResourceStrings.ahak(14944)
            ' Declaring the upper bound count - 1 gives exactly count slots. This matches the
            ' 1-based loops that write to i - 1.
            Dim parameters(count - 1) As OleDbParameter
            For i As Integer = 1 To count
                ' The OleDbType is chosen from the SheetTitles entry at the same index: VarChar
                ' for either of two titles, then BigInt, Double or Binary. A title matching none
                ' of the five fragments leaves that slot as Nothing. Every SheetTitles entry from
                ' 1 to count must therefore match one of them.
                If SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(14950) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.VarChar)
                ElseIf SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(13720) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.VarChar)
                ElseIf SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(14958) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.BigInt)
                ElseIf SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(14968) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.Double)
                ElseIf SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(14978) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.Binary)
                End If
            Next
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            Dim recordType As Type = GetType(SupplierRecord)
            ' Values are read by reflection from the record's properties named in
            ' ExportColumns(i), in the same order as the placeholders. Because binding is
            ' positional, this order is what ties each value to its column.
            For i As Integer = 1 To count
                parameters(i - 1).Value = recordType.GetProperty(CStr(SupplierRecord.ExportColumns(i))).GetValue(record, Nothing)
            Next
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Builds one assignment per header from 1 to count, each being the name, the ahak(14986)
        ''' fragment and the name again, joined by the ahak(14678) separator. The escaped condition
        ''' is appended after ahak(51448) to choose which rows change. Parameter types and values
        ''' follow the same index rules as BuildInsertParameters.
        ''' </summary>
        Public Shared Function BuildUpdateParameters(record As Object, condition As Object, connection As Object) As Boolean
            Dim assignments As String = ""
            Dim count As Integer = SupplierRecord.DisplayHeaders.Length - 1
            For i As Integer = 1 To count
                If i <> count Then
                    assignments = assignments & CStr(SupplierRecord.DisplayHeaders(i)) & ResourceStrings.ahak(14986) & CStr(SupplierRecord.DisplayHeaders(i)) & ResourceStrings.ahak(14678)
                Else
                    assignments = assignments & CStr(SupplierRecord.DisplayHeaders(i)) & ResourceStrings.ahak(14986) & CStr(SupplierRecord.DisplayHeaders(i))
                End If
            Next
            Dim sql As String = ResourceStrings.ahak(51404) & assignments & ResourceStrings.ahak(51448) & EscapeText(condition) & ResourceStrings.ahak(7784)
            Dim parameters(count - 1) As OleDbParameter
            For i As Integer = 1 To count
                If SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(14950) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.VarChar)
                ElseIf SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(13720) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.VarChar)
                ElseIf SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(14958) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.BigInt)
                ElseIf SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(14968) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.Double)
                ElseIf SupplierRecord.SheetTitles(i) = ResourceStrings.ahak(14978) Then
                    parameters(i - 1) = New OleDbParameter(ResourceStrings.ahak(14878) & CStr(SupplierRecord.DisplayHeaders(i)), OleDbType.Binary)
                End If
            Next
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            Dim recordType As Type = GetType(SupplierRecord)
            For i As Integer = 1 To count
                parameters(i - 1).Value = recordType.GetProperty(CStr(SupplierRecord.ExportColumns(i))).GetValue(record, Nothing)
            Next
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' The result depends only on the affected-row count that ExecuteNonQuery reports for the
        ''' ahak(51480) text. No rows are read.
        ''' </summary>
        Public Shared Function HasMatchingRecord(code As Object, connection As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(51480) & EscapeText(code) & ResourceStrings.ahak(7784)
            Dim command As New OleDbCommand(sql, CType(connection, OleDbConnection))
            If command.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Friend Shared, so it runs from the constructor and can also be called without an
        ''' instance.
        ''' </summary>
        Friend Shared Sub InitializeEnvironment()
            hi.StartupHelper.ahcu()
        End Sub

        ''' <summary>
        ''' Doubles every single quote so the value can sit inside a quoted SQL literal. For
        ''' example, O'Brien becomes O''Brien. No other characters are changed.
        ''' </summary>
        Private Shared Function EscapeText(value As Object) As String
            Return Replace(CStr(value), "'", "''")
        End Function

    End Class
End Namespace
