Namespace DataAccess5
''' <summary>
''' Every member is Shared and gets its connection from App.AppStartup.dtz.GetOleDbConnection, so
''' the class keeps no state of its own. The read helpers build command text by placing the caller's
''' SQL fragment between resource strings fetched by index. The write helpers bind entity fields
''' through positional OleDb parameters.
''' </summary>
Friend Class OleDbRecordGateway
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function LoadDataTable(hSql As Object) As DataTable
        ' Returns whatever FillTable returns for the wrapped query. On a database error the caller
        ' therefore gets an empty table rather than an exception, after a message box has been
        ' shown.
        Dim hDt As DataTable
        Dim hSqlString As String
        Dim hKey As String
        Dim hSqlConnection As OleDb.OleDbConnection
        ' The Do ... Loop While 0 block runs its body exactly once, because the condition 0
        ' converts to False. The same construct appears in every method here and adds no
        ' repetition.
        Do
            hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()
            ' hSql is converted with CStr and joined as raw text. The caller must pass a fragment
            ' that forms valid command text once prefix resource 26998 and the shared suffix 7784
            ' surround it.
            hSqlString = Resources2.ResourceStrings.ahak(26998) & CStr(hSql) & Resources2.ResourceStrings.ahak(7784)
            ' The table name is a fixed resource string. FillTable uses it both as the Fill table
            ' name and as the key for the lookup that follows.
            hKey = Resources2.ResourceStrings.ahak(13992)
            hDt = FillTable(hSqlString, hKey, hSqlConnection)
        Loop While 0
        LoadDataTable = hDt
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function FillTable(hSql As Object, hKey As Object, hConnection As Object) As DataTable
        ' Runs hSql through an OleDbDataAdapter into a fresh DataSet and returns the table stored
        ' under hKey. hConnection must be an OleDbConnection, or the CType conversion throws
        ' before the Try is entered.
        Dim hSqlString As String
        Dim hDt As DataTable
        Dim hDataAdapter As OleDb.OleDbDataAdapter
        Dim hDataSet As DataSet
        Dim hSqlCommand As OleDb.OleDbCommand

        Do
            hSqlString = CStr(hSql)
            hDataAdapter = New OleDb.OleDbDataAdapter
            hDataSet = New DataSet
            ' hDt starts as an empty DataTable so that, if Fill throws, the method still returns a
            ' table object with no rows or columns.
            hDt = New DataTable

            hSqlCommand = New OleDb.OleDbCommand(hSqlString, CType(hConnection, OleDb.OleDbConnection))

            hDataAdapter.SelectCommand = hSqlCommand

            Try
                ' Fill opens a closed connection itself and closes it again afterwards. Unlike the
                ' ExecuteReader and ExecuteNonQuery paths elsewhere in this class, this path does
                ' not need an already open connection.
                hDataAdapter.Fill(hDataSet, CStr(hKey))
                With hDataSet.Tables
                    ' Fill created the table under the name hKey, so this lookup uses the same
                    ' string to retrieve it from the DataSet.
                    hDt = .Item(CStr(hKey))
                End With
            Catch cex As Exception
                ' Any failure in Fill or the lookup is reported only through a modal message box
                ' that shows the full exception text. Nothing is rethrown, so the caller receives
                ' the empty table from before the Try.
                MsgBox(cex.ToString)
            End Try

        Loop While 0
        ' If the Catch ran, this is still the empty table created before Fill.
        FillTable = hDt
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function RecordExists(hSql As Object) As Boolean
        ' Returns True when the wrapped query yields at least one row and False when it yields
        ' none. The row's contents are never examined.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hSqlString As String
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hDataReader As OleDb.OleDbDataReader
        Dim hReturn As Boolean

        Do
            ' ExecuteReader requires an open connection, so this method relies on
            ' GetOleDbConnection returning one that is already open. The same precondition holds
            ' for every reader and non-query method below.
            hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()

            ' Prefix resource 27130 belongs to this method alone. Suffix 7784 is shared with
            ' LoadDataTable, ReadEntity, both scalar readers and ExecuteCommand.
            hSqlString = Resources2.ResourceStrings.ahak(27130) & CStr(hSql) & Resources2.ResourceStrings.ahak(7784)

            hSqlCommand = New OleDb.OleDbCommand(hSqlString, hSqlConnection)
            hDataReader = hSqlCommand.ExecuteReader

            ' Only the first Read matters: a single row is enough for True. The reader is closed
            ' on both branches before the result is set.
            If hDataReader.Read Then
                hDataReader.Close()
                hReturn = True
            Else
                hDataReader.Close()
                hReturn = False
            End If

        Loop While 0
        RecordExists = hReturn
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function ReadEntity(hSql As Object) As Effects.StateMachine
        ' Maps the first row of the wrapped query onto a new Effects.StateMachine by column
        ' position. Columns 0 to 11 must be, in order, Ticks, Label, Title, Prefix, Suffix, Notes,
        ' Summary, Ratio, Caption, Weight, Scale and Footer.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hSqlString As String
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hDataReader As OleDb.OleDbDataReader
        Dim hValue As Effects.StateMachine

        Do
            ' The object is created before the query runs. When no row comes back, the caller
            ' still gets an instance whose properties hold their default values.
            hValue = New Effects.StateMachine

            hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()

            hSqlString = Resources2.ResourceStrings.ahak(27194) & CStr(hSql) & Resources2.ResourceStrings.ahak(7784)

            hSqlCommand = New OleDb.OleDbCommand(hSqlString, hSqlConnection)

            hDataReader = hSqlCommand.ExecuteReader

            ' The Finally closes the reader even when a conversion throws. Closing an already
            ' closed OleDbDataReader has no effect, so the Close in each branch and the one here
            ' may both run.
            Try
            If hDataReader.Read Then
                ' CLng, CStr and CDbl throw InvalidCastException on DBNull, so a NULL in any of
                ' these columns aborts the read. For example, a row whose column 5 is NULL stops
                ' at Notes; the exception leaves the method after the Finally runs, and no object
                ' is returned.
                hValue.Ticks = CLng(hDataReader.GetValue(0))
                hValue.Label = CStr(hDataReader.GetValue(1))
                hValue.Title = CStr(hDataReader.GetValue(2))
                hValue.Prefix = CStr(hDataReader.GetValue(3))
                hValue.Suffix = CStr(hDataReader.GetValue(4))
                hValue.Notes = CStr(hDataReader.GetValue(5))
                hValue.Summary = CStr(hDataReader.GetValue(6))
                hValue.Ratio = CDbl(hDataReader.GetValue(7))
                hValue.Caption = CStr(hDataReader.GetValue(8))
                hValue.Weight = CDbl(hDataReader.GetValue(9))
                hValue.Scale = CDbl(hDataReader.GetValue(10))
                hValue.Footer = CStr(hDataReader.GetValue(11))
                hDataReader.Close()
            Else
                hDataReader.Close()
            End If
            Finally
                hDataReader.Close()
            End Try

        Loop While 0
        ReadEntity = hValue
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function ReadScalarString(hSql As Object) As String
        ' Returns column 0 of the first row as a string. It falls back to resource string 7520
        ' both when no row comes back and when the conversion fails.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hSqlString As String
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hDataReader As OleDb.OleDbDataReader
        Dim hReturn As String

        Do
            hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()

            hSqlString = Resources2.ResourceStrings.ahak(27330) & CStr(hSql) & Resources2.ResourceStrings.ahak(7784)

            hSqlCommand = New OleDb.OleDbCommand(hSqlString, hSqlConnection)

            hDataReader = hSqlCommand.ExecuteReader

            If hDataReader.Read Then
                Try
                    ' CStr throws on DBNull, so a NULL in column 0 is caught here and turned into
                    ' the same fallback as an empty result. A numeric value such as 12.5 is
                    ' converted using the current culture's formatting.
                    hReturn = CStr(hDataReader.GetValue(0))
                Catch ex As Exception
                    hReturn = Resources2.ResourceStrings.ahak(7520)
                End Try
                hDataReader.Close()
            Else
                hReturn = Resources2.ResourceStrings.ahak(7520)
                hDataReader.Close()
            End If

        Loop While 0
        ReadScalarString = hReturn
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function ReadScalarText(hSql As Object) As String
        ' Behaves exactly like ReadScalarString and differs only in prefix resource 27422. A
        ' change to the fallback handling in one method does not reach the other.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hSqlString As String
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hDataReader As OleDb.OleDbDataReader
        Dim hReturn As String

        Do
            hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()

            hSqlString = Resources2.ResourceStrings.ahak(27422) & CStr(hSql) & Resources2.ResourceStrings.ahak(7784)

            hSqlCommand = New OleDb.OleDbCommand(hSqlString, hSqlConnection)

            hDataReader = hSqlCommand.ExecuteReader

            If hDataReader.Read Then
                Try
                    hReturn = CStr(hDataReader.GetValue(0))
                Catch ex As Exception
                    hReturn = Resources2.ResourceStrings.ahak(7520)
                End Try
                hDataReader.Close()
            Else
                hReturn = Resources2.ResourceStrings.ahak(7520)
                hDataReader.Close()
            End If

        Loop While 0
        ReadScalarText = hReturn
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function InsertEntry(hValue As Object) As Boolean
        ' Binds eleven fields of a Core.Bootstrap2 into the command text of resource 27514 and
        ' reports whether at least one row was affected. An hValue of any other type makes
        ' DirectCast throw InvalidCastException.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hSet As Boolean
        Dim hParameters() As OleDb.OleDbParameter
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hSql As String

        Do
            Do
                hSql = Resources2.ResourceStrings.ahak(27514)
                ' For text commands, OleDb ignores parameter names and binds by position to the ?
                ' markers. The array order, not the names, must therefore match the marker order
                ' in the command text. Ratio, Weight and Margin are typed Decimal; the rest are
                ' VarChar.
                hParameters = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24358), OleDb.OleDbType.VarChar), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25406), OleDb.OleDbType.VarChar), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25420), OleDb.OleDbType.VarChar), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25430), OleDb.OleDbType.VarChar), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25440), OleDb.OleDbType.VarChar), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25450), OleDb.OleDbType.VarChar), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25460), OleDb.OleDbType.Decimal), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25470), OleDb.OleDbType.VarChar), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25480), OleDb.OleDbType.Decimal), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25490), OleDb.OleDbType.Decimal), _
                                        New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24424), OleDb.OleDbType.VarChar)}
                hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()
                hSqlCommand = New OleDb.OleDbCommand(hSql, hSqlConnection)

                If hParameters IsNot Nothing Then
                    ' Values are assigned after AddRange. This works because the array and the
                    ' command's collection hold the same parameter objects, whose values are read
                    ' only at execution.
                    hSqlCommand.Parameters.AddRange(hParameters)
                End If

                With DirectCast(hValue, Core.Bootstrap2)
                    hParameters(0).Value = .Label
                    hParameters(1).Value = .Title
                    hParameters(2).Value = .Prefix
                    hParameters(3).Value = .Suffix
                    hParameters(4).Value = .Tag
                    hParameters(5).Value = .Caption
                    hParameters(6).Value = .Ratio
                    hParameters(7).Value = .Note
                    hParameters(8).Value = .Weight
                    hParameters(9).Value = .Margin
                    hParameters(10).Value = .Summary
                End With

            Loop While 0
            ' ExecuteNonQuery returns the affected row count, so True means at least one row was
            ' written. A failing statement throws instead of returning False.
            If hSqlCommand.ExecuteNonQuery > 0 Then
                hSet = True
            Else
                hSet = False
            End If
        Loop While 0

        Return hSet
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function UpdateEntry(hValue As Object) As Boolean
        ' Uses the same eleven parameters, in the same order, as InsertEntry, with command text
        ' from resource 27734. Any change to the field list or its order has to be made in both
        ' methods.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hReturn As Boolean
        Dim hParameters() As OleDb.OleDbParameter
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hSql As String

        Do
            Do
                hSql = Resources2.ResourceStrings.ahak(27734)
                hParameters = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24358), OleDb.OleDbType.VarChar), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25406), OleDb.OleDbType.VarChar), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25420), OleDb.OleDbType.VarChar), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25430), OleDb.OleDbType.VarChar), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25440), OleDb.OleDbType.VarChar), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25450), OleDb.OleDbType.VarChar), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25460), OleDb.OleDbType.Decimal), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25470), OleDb.OleDbType.VarChar), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25480), OleDb.OleDbType.Decimal), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25490), OleDb.OleDbType.Decimal), _
                    New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24424), OleDb.OleDbType.VarChar)}
                hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()
                hSqlCommand = New OleDb.OleDbCommand(hSql, hSqlConnection)

                If hParameters IsNot Nothing Then
                    hSqlCommand.Parameters.AddRange(hParameters)
                End If

                ' Only these eleven values are bound. Any condition that selects rows must
                ' therefore be written in the resource text using these markers.
                With DirectCast(hValue, Core.Bootstrap2)
                    hParameters(0).Value = .Label
                    hParameters(1).Value = .Title
                    hParameters(2).Value = .Prefix
                    hParameters(3).Value = .Suffix
                    hParameters(4).Value = .Tag
                    hParameters(5).Value = .Caption
                    hParameters(6).Value = .Ratio
                    hParameters(7).Value = .Note
                    hParameters(8).Value = .Weight
                    hParameters(9).Value = .Margin
                    hParameters(10).Value = .Summary
                End With
            Loop While 0
            ' False means the command ran and reported zero affected rows.
            If hSqlCommand.ExecuteNonQuery > 0 Then
                hReturn = True
            Else
                hReturn = False
            End If
        Loop While 0
        Return hReturn
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function SaveRecord(hValue As Object) As Boolean
        ' Writes three numeric fields of an Effects.StateMachine. Ratio, Weight and Scale are
        ' bound as Decimal parameters, while Ticks is appended to the command text.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hReturn As Boolean
        Dim hParameters() As OleDb.OleDbParameter
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hSql As String

        Do
            Do
                ' Ticks is appended as plain digits by Long.ToString, so a Ticks of 42 yields the
                ' resource 27962 text followed by "42". The three ? markers must therefore all sit
                ' in the resource part, before the appended value.
                hSql = Resources2.ResourceStrings.ahak(27962) & DirectCast(hValue, Effects.StateMachine).Ticks.ToString()
                hParameters = New OleDb.OleDbParameter() {
                                                            New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25460), OleDb.OleDbType.Decimal), _
                                                            New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25480), OleDb.OleDbType.Decimal), _
                                                            New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(25490), OleDb.OleDbType.Decimal)
                                                         }
                hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()
                hSqlCommand = New OleDb.OleDbCommand(hSql, hSqlConnection)

                If hParameters IsNot Nothing Then
                    hSqlCommand.Parameters.AddRange(hParameters)
                End If

                With DirectCast(hValue, Effects.StateMachine)
                    hParameters(0).Value = .Ratio
                    hParameters(1).Value = .Weight
                    hParameters(2).Value = .Scale
                End With
            Loop While 0
            ' True when at least one row was affected; zero affected rows yields False.
            If hSqlCommand.ExecuteNonQuery > 0 Then
                hReturn = True
            Else
                hReturn = False
            End If
        Loop While 0
        Return hReturn
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function ExecuteCommand(hSql As Object) As Boolean
        ' Wraps the caller's text in prefix 28064 and the shared suffix 7784 and runs it as a
        ' non-query. It returns True only when the provider reports a positive affected-row count.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hSqlString As String
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hReturn As Boolean

        Do
            hSqlString = Resources2.ResourceStrings.ahak(28064) & CStr(hSql) & Resources2.ResourceStrings.ahak(7784)
            hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()
            hSqlCommand = New OleDb.OleDbCommand(hSqlString, hSqlConnection)
            ' For statements other than INSERT, UPDATE and DELETE, ExecuteNonQuery returns -1, so
            ' such statements report False even when they succeed.
            If hSqlCommand.ExecuteNonQuery > 0 Then
                hReturn = True
            Else
                hReturn = False
            End If
        Loop While 0
        ExecuteCommand = hReturn
    End Function
    '======================================================================================================================
    '======================================================================================================================
    Public Shared Function ExecuteStatement(hSql As Object) As Boolean
        ' Differs from ExecuteCommand by using prefix 28124 and adding no suffix, so the caller's
        ' text forms the end of the command text.
        Dim hSqlConnection As OleDb.OleDbConnection
        Dim hSqlString As String
        Dim hSqlCommand As OleDb.OleDbCommand
        Dim hReturn As Boolean

        Do
            hSqlString = Resources2.ResourceStrings.ahak(28124) & CStr(hSql)
            hSqlConnection = App.AppStartup.dtz.GetOleDbConnection()
            hSqlCommand = New OleDb.OleDbCommand(hSqlString, hSqlConnection)
            If hSqlCommand.ExecuteNonQuery > 0 Then
                hReturn = True
            Else
                hReturn = False
            End If
        Loop While 0
        ExecuteStatement = hReturn
    End Function
    '======================================================================================================================
    '======================================================================================================================
End Class
End Namespace
