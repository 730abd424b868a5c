Imports App.Session

Namespace App.Reporting
    ''' <summary>
    ''' Shared helpers that run SQL text from the resource table against the connection from
    ''' AppStartup.dtz.GetOleDbConnection. They copy the results into caller arrays, a DataTable or
    ''' a SessionInfo, or report a true/false outcome. None of them opens or closes that connection,
    ''' so callers must hand over an already open one.
    ''' </summary>
    Friend Class ReportDataReader

        ''' <summary>
        ''' Runs a fixed query and copies column 0 into bjm and column 1 into dizhi, in step,
        ''' starting at index 1. It returns True only when at least one row came back. With no rows,
        ''' both arrays are left exactly as the caller passed them.
        ''' </summary>
        Public Shared Function ReadColumnsIntoArrays(ByRef bjm As String(), ByRef dizhi As String()) As Boolean
            Dim conn As OleDb.OleDbConnection
            Dim sql1 As String
            Dim cmd1 As OleDb.OleDbCommand
            Dim dr1 As OleDb.OleDbDataReader
            Dim vi As Long

            ' ExecuteReader below needs this connection to be open already, and it must not have
            ' another reader still open on it.
            conn = AppStartup.dtz.GetOleDbConnection()
            sql1 = Resources2.ResourceStrings.ahak(25946)
            cmd1 = New OleDb.OleDbCommand(sql1, conn)
            dr1 = cmd1.ExecuteReader()
            vi = 0
            If dr1.HasRows Then
                While dr1.Read()
                    vi = vi + 1
                    ' ReDim Preserve grows the array by one slot per row, so index 0 is never
                    ' written here. For three rows: vi goes 1, 2, 3, each array ends with upper
                    ' bound 3, and slot 0 keeps whatever it held before (Nothing for a fresh
                    ' array). A longer array passed in is cut down to the row count.
                    ReDim Preserve bjm(vi)
                    ' A NULL in either column makes CStr throw, which leaves the reader open.
                    bjm(vi) = CStr(dr1.GetValue(0))
                    ReDim Preserve dizhi(vi)
                    dizhi(vi) = CStr(dr1.GetValue(1))
                End While
                dr1.Close()
                ReadColumnsIntoArrays = True
            Else
                dr1.Close()
                ReadColumnsIntoArrays = False
            End If
        End Function

        ''' <summary>
        ''' Same array filling as ReadColumnsIntoArrays, but the query is built from a date range.
        ''' begdate and enddate must be DateTimePicker controls, or the CType casts throw
        ''' InvalidCastException.
        ''' </summary>
        Public Shared Function TryLoadRangeRows(ByRef bjm As String(), ByRef dizhi As String(), ByVal begdate As Object, ByVal enddate As Object) As Boolean
            Dim con As OleDb.OleDbConnection
            Dim qr_muban As String
            Dim cmd As OleDb.OleDbCommand
            Dim dr As OleDb.OleDbDataReader
            Dim i As Long

            con = AppStartup.dtz.GetOleDbConnection()
            ' Both dates are formatted with the same resource format string and placed between
            ' fixed SQL fragments. The query text therefore changes with the picked dates and is
            ' not passed as parameters.
            qr_muban = Resources2.ResourceStrings.ahak(26020) & Format(CType(begdate, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(23744) & Format(CType(enddate, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(19632)
            cmd = New OleDb.OleDbCommand(qr_muban, con)
            dr = cmd.ExecuteReader()
            i = 0
            If dr.HasRows Then
                While dr.Read()
                    i = i + 1
                    ReDim Preserve bjm(i)
                    bjm(i) = CStr(dr.GetValue(0))
                    ReDim Preserve dizhi(i)
                    dizhi(i) = CStr(dr.GetValue(1))
                End While
                dr.Close()
                TryLoadRangeRows = True
            Else
                dr.Close()
                TryLoadRangeRows = False
            End If
        End Function

        ''' <summary>
        ''' Same array filling again, restricted by a caller-supplied filter value that is placed
        ''' inside the SQL text.
        ''' </summary>
        Public Shared Function ReadRecordsByFilter(ByRef bjm As String(), ByRef dizhi As String(), ByVal filter As Object) As Boolean
            Dim conn As OleDb.OleDbConnection
            Dim sql1 As String
            Dim cmd1 As OleDb.OleDbCommand
            Dim dr1 As OleDb.OleDbDataReader
            Dim vi As Long

            conn = AppStartup.dtz.GetOleDbConnection()
            ' Single quotes are doubled so the value stays within one quoted SQL literal. For
            ' example, O'Neil becomes O''Neil.
            sql1 = Resources2.ResourceStrings.ahak(26132) & Replace(CStr(filter), "'", "''") & Resources2.ResourceStrings.ahak(23868)
            cmd1 = New OleDb.OleDbCommand(sql1, conn)
            dr1 = cmd1.ExecuteReader()
            vi = 0
            If dr1.HasRows Then
                While dr1.Read()
                    vi = vi + 1
                    ReDim Preserve bjm(vi)
                    bjm(vi) = CStr(dr1.GetValue(0))
                    ReDim Preserve dizhi(vi)
                    dizhi(vi) = CStr(dr1.GetValue(1))
                End While
                dr1.Close()
                ReadRecordsByFilter = True
            Else
                dr1.Close()
                ReadRecordsByFilter = False
            End If
        End Function

        ''' <summary>
        ''' Builds a date-range query from two DateTimePicker controls and returns the filled table.
        ''' Any database error is shown to the user by FillDataTableSafely instead of being thrown.
        ''' </summary>
        Public Shared Function QueryDataTable(ByVal begdate As Object, ByVal enddate As Object) As DataTable
            Dim k As String
            Dim tableName As String
            Dim con As OleDb.OleDbConnection

            con = AppStartup.dtz.GetOleDbConnection()
            k = Resources2.ResourceStrings.ahak(26238) & Format(CType(begdate, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(13974) & Format(CType(enddate, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(7784)
            tableName = Resources2.ResourceStrings.ahak(13992)
            ' The table name comes from the resources and is the key FillDataTableSafely uses to
            ' pick the result out of its DataSet.
            QueryDataTable = FillDataTableSafely(k, tableName, con)
        End Function

        ''' <summary>
        ''' Runs sql on the connection passed as db and returns the table named tableName. db must
        ''' be an OleDbConnection or the cast throws outside the Try.
        ''' </summary>
        Public Shared Function FillDataTableSafely(ByVal sql As Object, ByVal tableName As Object, ByVal db As Object) As DataTable
            Dim da As OleDb.OleDbDataAdapter
            Dim ds As System.Data.DataSet
            Dim dt As System.Data.DataTable
            Dim commandText As String
            Dim cm As OleDb.OleDbCommand

            da = New OleDb.OleDbDataAdapter
            ds = New System.Data.DataSet
            dt = New System.Data.DataTable
            commandText = CStr(sql)
            cm = New OleDb.OleDbCommand(commandText, CType(db, OleDb.OleDbConnection))
            Try
                da.SelectCommand = cm
                ' Fill opens and closes the connection itself if it is closed, so this path does
                ' not require an open connection.
                da.Fill(ds, CStr(tableName))
                dt = ds.Tables(CStr(tableName))
                FillDataTableSafely = dt
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
                FillDataTableSafely = dt
            End Try
        End Function

        ''' <summary>
        ''' Returns True when the keyed query yields at least one row; only the first row is read.
        ''' </summary>
        Public Shared Function HasMatchingRecord(ByVal key As Object) As Boolean
            Dim k As String
            Dim conn As OleDb.OleDbConnection
            Dim cmd As System.Data.OleDb.OleDbCommand
            Dim dr As OleDb.OleDbDataReader

            conn = AppStartup.dtz.GetOleDbConnection()
            k = Resources2.ResourceStrings.ahak(26372) & Replace(CStr(key), "'", "''") & Resources2.ResourceStrings.ahak(7784)
            cmd = New OleDb.OleDbCommand(k, conn)
            dr = cmd.ExecuteReader()
            If dr.Read() Then
                dr.Close()
                HasMatchingRecord = True
            Else
                dr.Close()
                HasMatchingRecord = False
            End If
        End Function

        ''' <summary>
        ''' Reads the first row of the keyed query into a new SessionInfo, mapping columns 0 to 6 in
        ''' order onto Sequence, Label, Token, Rate, Offset, Created and Owner.
        ''' </summary>
        Public Shared Function ReadInvoiceRecord(ByVal key As Object) As SessionInfo
            Dim k As String
            Dim conn As OleDb.OleDbConnection
            Dim da As System.Data.OleDb.OleDbCommand
            Dim DR As System.Data.OleDb.OleDbDataReader
            Dim one As SessionInfo

            one = New SessionInfo
            conn = AppStartup.dtz.GetOleDbConnection()
            k = Resources2.ResourceStrings.ahak(26436) & Replace(CStr(key), "'", "''") & Resources2.ResourceStrings.ahak(7784)
            da = New OleDb.OleDbCommand(k, conn)
            DR = da.ExecuteReader()
            ' When no row matches, the SessionInfo comes back with default field values. Callers
            ' cannot tell "not found" from the result alone, and HasMatchingRecord can answer that
            ' first.
            If DR.Read() Then
                one.Sequence = CLng(DR.GetValue(0))
                one.Label = CStr(DR.GetValue(1))
                one.Token = CStr(DR.GetValue(2))
                ' CLng, CDbl and CDate throw on NULL columns, so every mapped column must hold a
                ' value.
                one.Rate = CDbl(DR.GetValue(3))
                one.Offset = CDbl(DR.GetValue(4))
                one.Created = CDate(DR.GetValue(5))
                one.Owner = CStr(DR.GetValue(6))
                DR.Close()
                ReadInvoiceRecord = one
            Else
                DR.Close()
                ReadInvoiceRecord = one
            End If
        End Function

        ''' <summary>
        ''' Inserts Label, Token, Rate, Offset, Created and Owner from a SessionInfo. Sequence is
        ''' not sent. It returns True when at least one row was affected.
        ''' </summary>
        Public Shared Function InsertInvoiceRecord(ByVal model As Object) As Boolean
            Dim sql As String
            Dim myparam As OleDb.OleDbParameter()
            Dim con As OleDb.OleDbConnection
            Dim cmd1 As OleDb.OleDbCommand

            sql = Resources2.ResourceStrings.ahak(26552)
            ' OleDb binds parameters by position, not by name, so this array order must match the
            ' placeholder order in the SQL text.
            myparam = New OleDb.OleDbParameter() {
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24358), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24370), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(26720), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(26732), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(26748), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24424), OleDb.OleDbType.VarChar)}
            con = AppStartup.dtz.GetOleDbConnection()
            cmd1 = New OleDb.OleDbCommand(sql, con)
            If myparam IsNot Nothing Then
                cmd1.Parameters.AddRange(myparam)
            End If
            ' The values are set after AddRange, which works because the collection holds these
            ' same parameter objects.
            myparam(0).Value = CType(model, SessionInfo).Label
            myparam(1).Value = CType(model, SessionInfo).Token
            myparam(2).Value = CType(model, SessionInfo).Rate
            myparam(3).Value = CType(model, SessionInfo).Offset
            myparam(4).Value = CType(model, SessionInfo).Created
            myparam(5).Value = CType(model, SessionInfo).Owner
            InsertInvoiceRecord = cmd1.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Updates the row whose Label matches the model's Label, using the same six parameters in
        ''' the same order as InsertInvoiceRecord. It returns True when any row was affected.
        ''' </summary>
        Public Shared Function UpdateInvoiceRecord(ByVal model As Object) As Boolean
            Dim sql As String
            Dim con As OleDb.OleDbConnection
            Dim cmd1 As OleDb.OleDbCommand
            Dim myparam As OleDb.OleDbParameter()

            ' Label is used twice: quoted inside the SQL text to select the row, and again as the
            ' first parameter value.
            sql = Resources2.ResourceStrings.ahak(26762) & Replace(CType(model, SessionInfo).Label, "'", "''") & Resources2.ResourceStrings.ahak(7784)
            myparam = New OleDb.OleDbParameter() {
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24358), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24370), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(26720), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(26732), OleDb.OleDbType.Decimal),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(26748), OleDb.OleDbType.VarChar),
                New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24424), OleDb.OleDbType.VarChar)}
            con = AppStartup.dtz.GetOleDbConnection()
            cmd1 = New OleDb.OleDbCommand(sql, con)
            If myparam IsNot Nothing Then
                cmd1.Parameters.AddRange(myparam)
            End If
            myparam(0).Value = CType(model, SessionInfo).Label
            myparam(1).Value = CType(model, SessionInfo).Token
            myparam(2).Value = CType(model, SessionInfo).Rate
            myparam(3).Value = CType(model, SessionInfo).Offset
            myparam(4).Value = CType(model, SessionInfo).Created
            myparam(5).Value = CType(model, SessionInfo).Owner
            UpdateInvoiceRecord = cmd1.ExecuteNonQuery > 0
        End Function

        ''' <summary>
        ''' Runs the keyed SQL with ExecuteNonQuery and returns True only when the reported
        ''' affected-row count is positive.
        ''' </summary>
        Public Shared Function CommandHasRows(ByVal key As Object) As Boolean
            Dim sql As String
            Dim con As OleDb.OleDbConnection
            Dim cmd1 As OleDb.OleDbCommand

            sql = Resources2.ResourceStrings.ahak(26940) & Replace(CStr(key), "'", "''") & Resources2.ResourceStrings.ahak(7784)
            con = AppStartup.dtz.GetOleDbConnection()
            cmd1 = New OleDb.OleDbCommand(sql, con)
            CommandHasRows = cmd1.ExecuteNonQuery > 0
        End Function

    End Class
End Namespace
