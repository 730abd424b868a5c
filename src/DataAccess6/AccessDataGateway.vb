Imports System.Data.OleDb
Imports App
Imports Resources2

Namespace DataAccess6
    ''' <summary>
    ''' Data gateway made only of Shared functions, with no instance state. Most methods take a
    ''' connection from AppStartup.Database.GetOleDbConnection and build their SQL from numbered
    ''' resource strings. Caller values are either passed through SqlText and spliced into the text
    ''' as quoted literals, or bound as positional OleDb parameters. Connections are never closed or
    ''' disposed in this class, so their lifetime belongs to whatever GetOleDbConnection hands out.
    ''' </summary>
    Friend Class AccessDataGateway

        ''' <summary>
        ''' Runs the fixed query in resource 28180 and returns its rows as a DataTable. The table is
        ''' named by resource 13992, which every LoadTable* method shares.
        ''' </summary>
        Public Shared Function LoadTable() As DataTable
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim querySCode As String = ResourceStrings.GetString(28180)
            Dim tableName As String = ResourceStrings.GetString(13992)
            ' FillTable catches its own errors, so this call returns an empty DataTable rather
            ' than throwing when the query fails.
            Return FillTable(querySCode, tableName, connect)
        End Function

        ''' <summary>
        ''' Same flow as LoadTable, but the caller's value is escaped and placed between a leading
        ''' fragment and the closing fragment 7784. The caller's value becomes part of the SQL text
        ''' instead of a bound parameter.
        ''' </summary>
        Public Shared Function LoadTableByCriteria(ByVal criteria As Object) As DataTable
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            ' The closing fragment differs between sibling methods: 7784 here and in
            ' LoadTableByIdentity, 23868 in LoadTableByFilter and LoadTableByValue. Keep each
            ' opening fragment paired with its own closing fragment, or the statement will not
            ' parse.
            Dim querySCode As String = ResourceStrings.GetString(28324) & SqlText(criteria) & ResourceStrings.GetString(7784)
            Dim tableName As String = ResourceStrings.GetString(13992)
            Return FillTable(querySCode, tableName, connect)
        End Function

        ''' <summary>
        ''' Same pattern as LoadTableByCriteria, but with opening fragment 28488 and closing
        ''' fragment 23868.
        ''' </summary>
        Public Shared Function LoadTableByFilter(ByVal filter As Object) As DataTable
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim querySCode As String = ResourceStrings.GetString(28488) & SqlText(filter) & ResourceStrings.GetString(23868)
            Dim tableName As String = ResourceStrings.GetString(13992)
            Return FillTable(querySCode, tableName, connect)
        End Function

        ''' <summary>
        ''' Same pattern as LoadTableByFilter, but with opening fragment 28666.
        ''' </summary>
        Public Shared Function LoadTableByValue(ByVal value As Object) As DataTable
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim querySCode As String = ResourceStrings.GetString(28666) & SqlText(value) & ResourceStrings.GetString(23868)
            Dim tableName As String = ResourceStrings.GetString(13992)
            Return FillTable(querySCode, tableName, connect)
        End Function

        ''' <summary>
        ''' Same pattern as LoadTableByCriteria, but with opening fragment 28842 and closing
        ''' fragment 7784.
        ''' </summary>
        Public Shared Function LoadTableByIdentity(ByVal identity As Object) As DataTable
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim querySCode As String = ResourceStrings.GetString(28842) & SqlText(identity) & ResourceStrings.GetString(7784)
            Dim tableName As String = ResourceStrings.GetString(13992)
            Return FillTable(querySCode, tableName, connect)
        End Function

        ''' <summary>
        ''' Parameterless query like LoadTable, but taken from resource 29006.
        ''' </summary>
        Public Shared Function LoadTableDefault() As DataTable
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim querySCode As String = ResourceStrings.GetString(29006)
            Dim tableName As String = ResourceStrings.GetString(13992)
            Return FillTable(querySCode, tableName, connect)
        End Function

        ''' <summary>
        ''' Picks one of three query heads by mode and appends the numeric id plus an optional extra
        ''' condition. The Long id is added through ToString with no quoting. The result is filled
        ''' into the shared table name.
        ''' </summary>
        Public Shared Function LoadTableByIdRange(ByVal id As Long, ByVal mode As Long, ByVal condition As Object) As DataTable
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim querySCode As String
            ' Both Nothing and "" compare equal to "" in VB, so either one skips the wrap and adds
            ' no text to the query. A non-empty condition is escaped and framed by 29176 and 7784.
            ' For example, a condition of "A'B" becomes the 29176 fragment, then A''B, then the
            ' 7784 fragment.
            If CStr(condition) <> "" Then
                condition = ResourceStrings.GetString(29176) & SqlText(condition) & ResourceStrings.GetString(7784)
            End If
            ' Only 1 and 2 are distinct modes. Any other value, including 0 or negatives, falls to
            ' Case Else and uses 29530. For example, mode 7 runs the same query as mode 3.
            Select Case mode
                Case 1
                    querySCode = ResourceStrings.GetString(29198) & id.ToString() & CStr(condition)
                Case 2
                    querySCode = ResourceStrings.GetString(29364) & id.ToString() & CStr(condition)
                Case Else
                    querySCode = ResourceStrings.GetString(29530) & id.ToString() & CStr(condition)
            End Select
            Dim tableName As String = ResourceStrings.GetString(13992)
            Return FillTable(querySCode, tableName, connect)
        End Function

        ''' <summary>
        ''' Same mode and condition handling as LoadTableByIdRange, but with query heads 29694,
        ''' 29894 and 30094. It reads only the first returned row into Amount1 to Amount4 of a new
        ''' WorkerResult.
        ''' </summary>
        Public Shared Function LoadRecordByIdRange(ByVal id As Long, ByVal mode As Long, ByVal condition As Object) As bm.WorkerResult
            Dim result As New bm.WorkerResult
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim selectSCode As String = ""
            If CStr(condition) <> "" Then
                condition = ResourceStrings.GetString(29176) & SqlText(condition) & ResourceStrings.GetString(7784)
            End If
            Select Case mode
                Case 1
                    selectSCode = ResourceStrings.GetString(29694) & id.ToString() & CStr(condition)
                Case 2
                    selectSCode = ResourceStrings.GetString(29894) & id.ToString() & CStr(condition)
                Case Else
                    selectSCode = ResourceStrings.GetString(30094) & id.ToString() & CStr(condition)
            End Select
            Dim command As New OleDbCommand(selectSCode, connect)
            ' ExecuteReader needs an open connection, unlike adapter.Fill in FillTable, so
            ' GetOleDbConnection must return one that is already open.
            Dim reader As OleDbDataReader = command.ExecuteReader()
            ' With no row, the fresh WorkerResult comes back untouched, so callers cannot tell "no
            ' row" apart from a row that failed to convert.
            If reader.Read() Then
                Try
                    ' Each value goes through CStr and then CDbl, so numbers are parsed as text in
                    ' the current culture. The empty Catch stops at the first failure. For
                    ' example, if the columns are "12.5", "x", "3", "4", then Amount1 = 12.5 and
                    ' Amount2 to Amount4 keep the values a new WorkerResult starts with.
                    result.Amount1 = CDbl(CStr(reader.GetValue(0)))
                    result.Amount2 = CDbl(CStr(reader.GetValue(1)))
                    result.Amount3 = CDbl(CStr(reader.GetValue(2)))
                    result.Amount4 = CDbl(CStr(reader.GetValue(3)))
                Catch ex As Exception
                End Try
                ' The reader is closed on both branches before returning. A throw from
                ' ExecuteReader or Read skips these Close calls.
                reader.Close()
            Else
                reader.Close()
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same row-to-amounts mapping as LoadRecordByIdRange, but run against the fixed query in
        ''' resource 30292.
        ''' </summary>
        Public Shared Function LoadRecord() As bm.WorkerResult
            Dim result As New bm.WorkerResult
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim selectSCode As String = ResourceStrings.GetString(30292)
            Dim command As New OleDbCommand(selectSCode, connect)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                Try
                    result.Amount1 = CDbl(CStr(reader.GetValue(0)))
                    result.Amount2 = CDbl(CStr(reader.GetValue(1)))
                    result.Amount3 = CDbl(CStr(reader.GetValue(2)))
                    result.Amount4 = CDbl(CStr(reader.GetValue(3)))
                Catch ex As Exception
                End Try
                reader.Close()
            Else
                reader.Close()
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same amounts mapping, with the key escaped between fragment 30472 and closing fragment
        ''' 7784.
        ''' </summary>
        Public Shared Function LoadRecordByKey(ByVal key As Object) As bm.WorkerResult
            Dim result As New bm.WorkerResult
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim selectSCode As String = ResourceStrings.GetString(30472) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(selectSCode, connect)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                Try
                    result.Amount1 = CDbl(CStr(reader.GetValue(0)))
                    result.Amount2 = CDbl(CStr(reader.GetValue(1)))
                    result.Amount3 = CDbl(CStr(reader.GetValue(2)))
                    result.Amount4 = CDbl(CStr(reader.GetValue(3)))
                Catch ex As Exception
                End Try
                reader.Close()
            Else
                reader.Close()
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same amounts mapping, with the name escaped between fragment 30672 and closing fragment
        ''' 23868.
        ''' </summary>
        Public Shared Function LoadRecordByName(ByVal name As Object) As bm.WorkerResult
            Dim result As New bm.WorkerResult
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim selectSCode As String = ResourceStrings.GetString(30672) & SqlText(name) & ResourceStrings.GetString(23868)
            Dim command As New OleDbCommand(selectSCode, connect)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                Try
                    result.Amount1 = CDbl(CStr(reader.GetValue(0)))
                    result.Amount2 = CDbl(CStr(reader.GetValue(1)))
                    result.Amount3 = CDbl(CStr(reader.GetValue(2)))
                    result.Amount4 = CDbl(CStr(reader.GetValue(3)))
                Catch ex As Exception
                End Try
                reader.Close()
            Else
                reader.Close()
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same amounts mapping, with the code escaped between fragment 30886 and closing fragment
        ''' 23868.
        ''' </summary>
        Public Shared Function LoadRecordByCode(ByVal code As Object) As bm.WorkerResult
            Dim result As New bm.WorkerResult
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim selectSCode As String = ResourceStrings.GetString(30886) & SqlText(code) & ResourceStrings.GetString(23868)
            Dim command As New OleDbCommand(selectSCode, connect)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                Try
                    result.Amount1 = CDbl(CStr(reader.GetValue(0)))
                    result.Amount2 = CDbl(CStr(reader.GetValue(1)))
                    result.Amount3 = CDbl(CStr(reader.GetValue(2)))
                    result.Amount4 = CDbl(CStr(reader.GetValue(3)))
                Catch ex As Exception
                End Try
                reader.Close()
            Else
                reader.Close()
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same amounts mapping, with the tag escaped between fragment 31098 and closing fragment
        ''' 7784.
        ''' </summary>
        Public Shared Function LoadRecordByTag(ByVal tag As Object) As bm.WorkerResult
            Dim result As New bm.WorkerResult
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim selectSCode As String = ResourceStrings.GetString(31098) & SqlText(tag) & ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(selectSCode, connect)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.Read() Then
                Try
                    result.Amount1 = CDbl(CStr(reader.GetValue(0)))
                    result.Amount2 = CDbl(CStr(reader.GetValue(1)))
                    result.Amount3 = CDbl(CStr(reader.GetValue(2)))
                    result.Amount4 = CDbl(CStr(reader.GetValue(3)))
                Catch ex As Exception
                End Try
                reader.Close()
            Else
                reader.Close()
            End If
            Return result
        End Function

        ''' <summary>
        ''' Shared fill step for every LoadTable* method. It runs the SQL through a data adapter
        ''' into a DataSet and returns the table under the given name. Parameters are typed Object,
        ''' so connect must hold an OleDbConnection or the CType throws before the Try begins.
        ''' </summary>
        Public Shared Function FillTable(ByVal sql As Object, ByVal tableName As Object, ByVal connect As Object) As DataTable
            Dim adapter As New OleDbDataAdapter
            Dim ds As New DataSet
            Dim table As New DataTable
            Dim sqlText As String = CStr(sql)
            ' The command is built outside the Try, so a bad connect argument throws to the caller
            ' instead of showing a message box.
            Dim command As New OleDbCommand(sqlText, CType(connect, OleDbConnection))
            Try
                adapter.SelectCommand = command
                ' Fill opens a closed connection itself and closes it again, and it leaves an
                ' already open connection open. The rows land in a DataSet table named after
                ' tableName.
                adapter.Fill(ds, CStr(tableName))
                ' The lookup uses the same name passed to Fill, so both strings must stay
                ' identical.
                table = ds.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                ' On any error the full exception text is shown in a modal box, which blocks the
                ' calling thread. The method then returns the column-less DataTable created at the
                ' start, never Nothing.
                MsgBox(ex.ToString())
                Return table
            End Try
        End Function

        ''' <summary>
        ''' Returns True when the query built from 31298, the escaped key and 7784 yields at least
        ''' one row. Only the first Read is attempted, so the row count beyond one is irrelevant.
        ''' </summary>
        Public Shared Function RecordExists(ByVal key As Object) As Boolean
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim selectSCode As String = ResourceStrings.GetString(31298) & SqlText(key) & ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(selectSCode, connect)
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
        ''' Existence test keyed on six values. Like RecordExists, it returns True only when the
        ''' first Read succeeds.
        ''' </summary>
        Public Shared Function ProbeRecordByFields(ByVal value1 As Object, ByVal value2 As Object, ByVal value3 As Object, ByVal value4 As Object, ByVal value5 As Object, ByVal value6 As Object) As Boolean
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            ' The separators 31430, 31456, 31480, 31504 and 31528, plus closing fragment 7784, are
            ' shared with LoadRecordFromFields, SaveProfile, SaveProfileWithTarget and
            ' SaveRecordAmount. Only the leading fragment differs, so editing one separator
            ' changes all of those statements.
            Dim selectSCode As String = ResourceStrings.GetString(31362) & SqlText(value1) & _
                                        ResourceStrings.GetString(31430) & SqlText(value2) & _
                                        ResourceStrings.GetString(31456) & SqlText(value3) & _
                                        ResourceStrings.GetString(31480) & SqlText(value4) & _
                                        ResourceStrings.GetString(31504) & SqlText(value5) & _
                                        ResourceStrings.GetString(31528) & SqlText(value6) & _
                                        ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(selectSCode, connect)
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
        ''' Loads the full first matching row, selected by the same six-value pattern as
        ''' ProbeRecordByFields with leading fragment 31552. Columns 0 to 15 are copied into a new
        ''' WorkerResult.
        ''' </summary>
        Public Shared Function LoadRecordFromFields(ByVal value1 As Object, ByVal value2 As Object, ByVal value3 As Object, ByVal value4 As Object, ByVal value5 As Object, ByVal value6 As Object) As bm.WorkerResult
            Dim result As New bm.WorkerResult
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim selectSCode As String = ResourceStrings.GetString(31552) & SqlText(value1) & _
                                        ResourceStrings.GetString(31430) & SqlText(value2) & _
                                        ResourceStrings.GetString(31456) & SqlText(value3) & _
                                        ResourceStrings.GetString(31480) & SqlText(value4) & _
                                        ResourceStrings.GetString(31504) & SqlText(value5) & _
                                        ResourceStrings.GetString(31528) & SqlText(value6) & _
                                        ResourceStrings.GetString(7784)
            Dim command As New OleDbCommand(selectSCode, connect)
            Dim reader As OleDbDataReader = command.ExecuteReader()
            ' This Try has no Catch. A failed CLng, CStr or CDbl stops the copy partway and the
            ' exception reaches the caller, unlike the amount loaders, which swallow conversion
            ' errors.
            Try
            If reader.Read() Then
                ' Column 0 goes to Id. Columns 1 to 15 follow exactly the order InsertRecord and
                ' UpdateRecord bind their fifteen parameters, so a row read here maps back onto
                ' those statements field for field.
                result.Id = CLng(reader.GetValue(0))
                result.Key1 = CStr(reader.GetValue(1))
                result.Key2 = CStr(reader.GetValue(2))
                result.Key3 = CStr(reader.GetValue(3))
                result.Key4 = CStr(reader.GetValue(4))
                result.Key5 = CStr(reader.GetValue(5))
                ' Here CDbl converts the column value directly, without the CStr step used by the
                ' amount loaders. A DBNull in a numeric or text column throws
                ' InvalidCastException.
                result.Amount1 = CDbl(reader.GetValue(6))
                result.Key6 = CStr(reader.GetValue(7))
                result.Amount2 = CDbl(reader.GetValue(8))
                result.Amount3 = CDbl(reader.GetValue(9))
                result.Amount4 = CDbl(reader.GetValue(10))
                result.Text1 = CStr(reader.GetValue(11))
                result.Text2 = CStr(reader.GetValue(12))
                result.Text3 = CStr(reader.GetValue(13))
                result.Amount5 = CDbl(reader.GetValue(14))
                result.Text4 = CStr(reader.GetValue(15))
                reader.Close()
            Else
                reader.Close()
            End If
            Finally
                ' Finally closes the reader even when a conversion throws. Calling Close on an
                ' already closed reader has no further effect.
                reader.Close()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Inserts one WorkerResult using fifteen bound parameters against the statement in
        ''' resource 31720. It returns True when at least one row is affected. Id is not bound, so
        ''' the statement must supply or generate that column itself.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal record As Object) As Boolean
            Dim addSCode As String = ResourceStrings.GetString(31720)
            ' OleDb binds parameters by position, not by name. This array's order and types must
            ' match the placeholder order in the statement text. Ids 25460, 25480, 32004, 32014
            ' and 32058 are Decimal; the rest are VarChar.
            Dim parameters As OleDbParameter() = New OleDbParameter() { _
                New OleDbParameter(ResourceStrings.GetString(25406), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25420), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25430), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25440), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25450), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25460), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(25470), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25480), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32004), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32014), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32026), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32038), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32048), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32058), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(24424), OleDbType.VarChar)}
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(addSCode, connect)
            If parameters IsNot Nothing Then
                ' AddRange stores these same parameter objects, which is why assigning .Value
                ' afterwards through the array still reaches the command.
                command.Parameters.AddRange(parameters)
            End If
            ' record must be a bm.WorkerResult, or each CType throws InvalidCastException before
            ' anything executes.
            parameters(0).Value = CType(record, bm.WorkerResult).Key1
            parameters(1).Value = CType(record, bm.WorkerResult).Key2
            parameters(2).Value = CType(record, bm.WorkerResult).Key3
            parameters(3).Value = CType(record, bm.WorkerResult).Key4
            parameters(4).Value = CType(record, bm.WorkerResult).Key5
            parameters(5).Value = CType(record, bm.WorkerResult).Amount1
            parameters(6).Value = CType(record, bm.WorkerResult).Key6
            parameters(7).Value = CType(record, bm.WorkerResult).Amount2
            parameters(8).Value = CType(record, bm.WorkerResult).Amount3
            parameters(9).Value = CType(record, bm.WorkerResult).Amount4
            parameters(10).Value = CType(record, bm.WorkerResult).Text1
            parameters(11).Value = CType(record, bm.WorkerResult).Text2
            parameters(12).Value = CType(record, bm.WorkerResult).Text3
            parameters(13).Value = CType(record, bm.WorkerResult).Amount5
            parameters(14).Value = CType(record, bm.WorkerResult).Text4
            ' Failures throw out of ExecuteNonQuery. A zero count, for example from a conditional
            ' insert, returns False.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Same fifteen positional parameters and value mapping as InsertRecord, but run against
        ''' statement 32070. No Id or key is bound, so which rows change is decided entirely by that
        ''' statement's text.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
            Dim updateSCode As String = ResourceStrings.GetString(32070)
            Dim parameters As OleDbParameter() = New OleDbParameter() { _
                New OleDbParameter(ResourceStrings.GetString(25406), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25420), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25430), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25440), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25450), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25460), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(25470), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25480), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32004), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32014), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32026), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32038), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32048), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32058), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(24424), OleDbType.VarChar)}
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(updateSCode, connect)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            ' The assignment order must stay aligned with the array above and with InsertRecord,
            ' because position decides which placeholder each value fills.
            parameters(0).Value = CType(record, bm.WorkerResult).Key1
            parameters(1).Value = CType(record, bm.WorkerResult).Key2
            parameters(2).Value = CType(record, bm.WorkerResult).Key3
            parameters(3).Value = CType(record, bm.WorkerResult).Key4
            parameters(4).Value = CType(record, bm.WorkerResult).Key5
            parameters(5).Value = CType(record, bm.WorkerResult).Amount1
            parameters(6).Value = CType(record, bm.WorkerResult).Key6
            parameters(7).Value = CType(record, bm.WorkerResult).Amount2
            parameters(8).Value = CType(record, bm.WorkerResult).Amount3
            parameters(9).Value = CType(record, bm.WorkerResult).Amount4
            parameters(10).Value = CType(record, bm.WorkerResult).Text1
            parameters(11).Value = CType(record, bm.WorkerResult).Text2
            parameters(12).Value = CType(record, bm.WorkerResult).Text3
            parameters(13).Value = CType(record, bm.WorkerResult).Amount5
            parameters(14).Value = CType(record, bm.WorkerResult).Text4
            ' Returns True only when at least one row was updated. A statement that matches
            ' nothing yields False.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Updates the row chosen by a profile's six identity fields (Locale through Culture),
        ''' which are spliced in as escaped literals. It then writes seven other profile fields
        ''' through positional parameters. profile must be App.Settings.SessionDefaults, or the
        ''' CType calls throw.
        ''' </summary>
        Public Shared Function SaveProfile(ByVal profile As Object) As Boolean
            ' The literals sit between the same shared separators that ProbeRecordByFields uses,
            ' with the leading fragment 32362.
            Dim updateSCode As String = ResourceStrings.GetString(32362) & SqlText(CType(profile, App.Settings.SessionDefaults).Locale) & _
                                        ResourceStrings.GetString(31430) & SqlText(CType(profile, App.Settings.SessionDefaults).Currency) & _
                                        ResourceStrings.GetString(31456) & SqlText(CType(profile, App.Settings.SessionDefaults).TimeZone) & _
                                        ResourceStrings.GetString(31480) & SqlText(CType(profile, App.Settings.SessionDefaults).Language) & _
                                        ResourceStrings.GetString(31504) & SqlText(CType(profile, App.Settings.SessionDefaults).Encoding) & _
                                        ResourceStrings.GetString(31528) & SqlText(CType(profile, App.Settings.SessionDefaults).Culture) & _
                                        ResourceStrings.GetString(7784)
            ' Parameter names reuse the record methods' resource entries. With OleDb only position
            ' and type matter, so Opacity, Scale and Volume bind as Decimal, Theme and Region as
            ' VarChar, Brightness as Decimal and Remark as VarChar.
            Dim parameters As OleDbParameter() = New OleDbParameter() { _
                New OleDbParameter(ResourceStrings.GetString(25480), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32004), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32014), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32026), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32038), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32058), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(24424), OleDbType.VarChar)}
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(updateSCode, connect)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            ' The parameter values must be assigned in the same order as the array above, which
            ' must in turn follow the placeholder order in statement 32362.
            parameters(0).Value = CType(profile, App.Settings.SessionDefaults).Opacity
            parameters(1).Value = CType(profile, App.Settings.SessionDefaults).Scale
            parameters(2).Value = CType(profile, App.Settings.SessionDefaults).Volume
            parameters(3).Value = CType(profile, App.Settings.SessionDefaults).Theme
            parameters(4).Value = CType(profile, App.Settings.SessionDefaults).Region
            parameters(5).Value = CType(profile, App.Settings.SessionDefaults).Brightness
            parameters(6).Value = CType(profile, App.Settings.SessionDefaults).Remark
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' keyProfile's six identity fields select the row as literals. All thirteen values bound
        ''' below come from profile, including its own identity fields. Passing two different
        ''' objects therefore lets the identity fields themselves be changed.
        ''' </summary>
        Public Shared Function SaveProfileWithTarget(ByVal keyProfile As Object, ByVal profile As Object) As Boolean
            Dim updateSCode As String = ResourceStrings.GetString(32538) & SqlText(CType(keyProfile, App.Settings.SessionDefaults).Locale) & _
                                        ResourceStrings.GetString(31430) & SqlText(CType(keyProfile, App.Settings.SessionDefaults).Currency) & _
                                        ResourceStrings.GetString(31456) & SqlText(CType(keyProfile, App.Settings.SessionDefaults).TimeZone) & _
                                        ResourceStrings.GetString(31480) & SqlText(CType(keyProfile, App.Settings.SessionDefaults).Language) & _
                                        ResourceStrings.GetString(31504) & SqlText(CType(keyProfile, App.Settings.SessionDefaults).Encoding) & _
                                        ResourceStrings.GetString(31528) & SqlText(CType(keyProfile, App.Settings.SessionDefaults).Culture) & _
                                        ResourceStrings.GetString(7784)
            ' Thirteen positional parameters: six VarChar identity fields followed by the seven
            ' SaveProfile fields with the same types. Names again come from the record resources
            ' and are ignored by OleDb.
            Dim parameters As OleDbParameter() = New OleDbParameter() { _
                New OleDbParameter(ResourceStrings.GetString(25406), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25420), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25430), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25440), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25450), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25470), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(25480), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32004), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32014), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(32026), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32038), OleDbType.VarChar), _
                New OleDbParameter(ResourceStrings.GetString(32058), OleDbType.Decimal), _
                New OleDbParameter(ResourceStrings.GetString(24424), OleDbType.VarChar)}
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(updateSCode, connect)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            ' Indices 0 to 5 take the new identity values and 6 to 12 the settings. This order
            ' must match the placeholders in statement 32538.
            parameters(0).Value = CType(profile, App.Settings.SessionDefaults).Locale
            parameters(1).Value = CType(profile, App.Settings.SessionDefaults).Currency
            parameters(2).Value = CType(profile, App.Settings.SessionDefaults).TimeZone
            parameters(3).Value = CType(profile, App.Settings.SessionDefaults).Language
            parameters(4).Value = CType(profile, App.Settings.SessionDefaults).Encoding
            parameters(5).Value = CType(profile, App.Settings.SessionDefaults).Culture
            parameters(6).Value = CType(profile, App.Settings.SessionDefaults).Opacity
            parameters(7).Value = CType(profile, App.Settings.SessionDefaults).Scale
            parameters(8).Value = CType(profile, App.Settings.SessionDefaults).Volume
            parameters(9).Value = CType(profile, App.Settings.SessionDefaults).Theme
            parameters(10).Value = CType(profile, App.Settings.SessionDefaults).Region
            parameters(11).Value = CType(profile, App.Settings.SessionDefaults).Brightness
            parameters(12).Value = CType(profile, App.Settings.SessionDefaults).Remark
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Updates only Amount1 for the row chosen by Key1 to Key6. The six keys are spliced in as
        ''' escaped literals after fragment 32806, using the shared separators. Amount1 is bound as
        ''' a single Decimal parameter.
        ''' </summary>
        Public Shared Function SaveRecordAmount(ByVal record As Object) As Boolean
            Dim updateSCode As String = ResourceStrings.GetString(32806) & SqlText(CType(record, bm.WorkerResult).Key1) & _
                                        ResourceStrings.GetString(31430) & SqlText(CType(record, bm.WorkerResult).Key2) & _
                                        ResourceStrings.GetString(31456) & SqlText(CType(record, bm.WorkerResult).Key3) & _
                                        ResourceStrings.GetString(31480) & SqlText(CType(record, bm.WorkerResult).Key4) & _
                                        ResourceStrings.GetString(31504) & SqlText(CType(record, bm.WorkerResult).Key5) & _
                                        ResourceStrings.GetString(31528) & SqlText(CType(record, bm.WorkerResult).Key6) & _
                                        ResourceStrings.GetString(7784)
            Dim parameters As OleDbParameter() = New OleDbParameter() { _
                New OleDbParameter(ResourceStrings.GetString(25460), OleDbType.Decimal)}
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(updateSCode, connect)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            ' The sole parameter takes Amount1, so statement 32806 must contain exactly one
            ' placeholder ahead of the literals.
            parameters(0).Value = CType(record, bm.WorkerResult).Amount1
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Prefixes resource 32890 to the caller's text and executes it as-is. Unlike the other
        ''' methods, no SqlText escaping is applied, so the caller must supply finished SQL.
        ''' </summary>
        Public Shared Function ExecuteStatement(ByVal statement As Object) As Boolean
            Dim sCode As String = ResourceStrings.GetString(32890) & CStr(statement)
            Dim connect As OleDbConnection = AppStartup.Database.GetOleDbConnection()
            Dim command As New OleDbCommand(sCode, connect)
            ' ExecuteNonQuery reports -1 for statements that change no rows by count, such as DDL,
            ' and 0 when nothing matched. Both yield False here, the same as any other no-change
            ' result.
            If command.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        '文本值放入单引号之间前，把单引号加倍
        Private Shared Function SqlText(ByVal value As Object) As String
            ' Turns the value into text and doubles each single quote so it can sit inside a
            ' quoted SQL literal. For example, O'Neil becomes O''Neil. Most callers above rely on
            ' this function for every spliced value, while ExecuteStatement and the numeric ids do
            ' not pass through it.
            Return Replace(CStr(value), "'", "''")
        End Function

    End Class
End Namespace
