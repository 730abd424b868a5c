' Reads and writes records in an OLE DB database for a date range or a single string key, and
' copies the results into arrays, DataTables or TimestampTracker objects. Every method gets its
' connection from App.AppStartup.dtz.GetOleDbConnection and builds its command text from
' ResourceStrings.ahak fragments. The range methods format the Value of two DateTimePicker
' controls with the same format string. The key methods double apostrophes before placing the key
' between two fragments. The reader-based methods close their reader on both the row and no-row
' paths.
Imports System.Data.OleDb
Imports Resources2
Imports Timing

Namespace DataAccess13
    Friend Class DataAccessor

        ''' <summary>
        ''' Fills t starting at index 1, not 0, growing the array by one for each row read. For
        ''' example, three rows leave t with upper bound 3 and values in t(1) to t(3). When no rows
        ''' come back, t is left untouched and the result is False.
        ''' </summary>
        Public Shared Function LoadDistinctValues(ByRef t() As String,
                    ByVal dt1 As Object,
                    ByVal dt2 As Object) As Boolean
            Dim cmd As OleDbCommand
            Dim sql As String
            Dim Rdr As OleDbDataReader
            Dim i As Int64
            Dim isrow As Boolean
            ' ExecuteReader needs an open connection, so this method relies on the shared
            ' connection already being open.
            Dim cn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection
            ' Both dates go through the same format string, which keeps the two bounds in one
            ' textual form inside the command.
            sql = ResourceStrings.ahak(68044) + Format(DirectCast(dt1, DateTimePicker).Value, ResourceStrings.ahak(3860)) + ResourceStrings.ahak(23744) +
                  Format(DirectCast(dt2, DateTimePicker).Value, ResourceStrings.ahak(3860)) + ResourceStrings.ahak(19632)
            cmd = New OleDbCommand(sql, cn)
            Rdr = cmd.ExecuteReader()
            i = 0
            isrow = Rdr.HasRows
            If isrow Then
                Do While Rdr.Read()
                    i = i + 1
                    ' Preserve keeps the values already read while the upper bound grows to the
                    ' current count.
                    ReDim Preserve t(i)
                    t(i) = Rdr.GetValue(0)
                Loop
                Rdr.Close()
                Return True
            Else
                Rdr.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns the rows for the picker range as a DataTable named by a resource string, filling
        ''' it through FillDataTable.
        ''' </summary>
        Public Shared Function QueryTable(ByVal dt1 As Object,
                    ByVal dt2 As Object) As DataTable
            Dim sql As String
            Dim tb As String
            Dim cn As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection
            sql = ResourceStrings.ahak(68148) + Format(DirectCast(dt1, DateTimePicker).Value, ResourceStrings.ahak(3860)) + ResourceStrings.ahak(23744) +
                  Format(DirectCast(dt2, DateTimePicker).Value, ResourceStrings.ahak(3860)) + ResourceStrings.ahak(19632)
            tb = ResourceStrings.ahak(13992)
            Return FillDataTable(sql, tb, cn)
        End Function

        ''' <summary>
        ''' Loads the command's rows into a new DataSet under the name tb and returns that table.
        ''' OleDbDataAdapter.Fill opens a closed connection itself and restores its state
        ''' afterwards.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sql As Object, ByVal tb As Object, ByVal cn As Object) As DataTable
            Dim d As New OleDbDataAdapter
            Dim ds As New DataSet
            Dim x As New DataTable
            Dim c As OleDbCommand
            c = New OleDbCommand(DirectCast(sql, String), DirectCast(cn, OleDbConnection))
            Try
                d.SelectCommand = c

                d.Fill(ds, DirectCast(tb, String))
                x = ds.Tables(DirectCast(tb, String))
                Return x
            Catch ex As Exception
                MsgBox(ex.ToString)
                Return x
            End Try
        End Function

        ''' <summary>
        ''' Returns True when the key query yields at least one row. Only the first row is checked.
        ''' </summary>
        Public Shared Function RecordExists(ByVal n As Object) As Boolean
            Dim sql As String
            Dim x As OleDbConnection
            Dim cmd As OleDbCommand
            Dim rdr As OleDbDataReader
            x = App.AppStartup.dtz.GetOleDbConnection
            ' Doubling each apostrophe lets a key such as O'Neil stay inside the quoted literal
            ' that the two fragments form.
            sql = ResourceStrings.ahak(68288) + Replace(DirectCast(n, String), "'", "''") + ResourceStrings.ahak(7784)
            cmd = New OleDbCommand(sql, x)
            rdr = cmd.ExecuteReader
            If rdr.Read Then
                rdr.Close()
                Return True
            Else
                rdr.Close()
                Return False
            End If
        End Function

        ''' <summary>
        ''' Maps the first row for the key onto a new TimestampTracker by column position. If no row
        ''' matches, it returns the tracker untouched, which callers cannot tell apart from a found
        ''' row by the return value alone.
        ''' </summary>
        Public Shared Function MapRecord(ByVal n As Object) As TimestampTracker
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection
            Dim rdr As OleDbDataReader
            Dim s As TimestampTracker = New TimestampTracker
            cn = App.AppStartup.dtz.GetOleDbConnection
            sql = ResourceStrings.ahak(68352) + Replace(DirectCast(n, String), "'", "''") + ResourceStrings.ahak(7784)
            cmd = New OleDbCommand(sql, cn)
            rdr = cmd.ExecuteReader()
            If rdr.Read() Then
                ' Columns 0 to 8 are assigned by position, so the select list in the resource
                ' string must keep this exact order.
                s.ElapsedTicks = rdr.GetValue(0)
                s.StartTime = rdr.GetValue(1)
                s.Label = rdr.GetValue(2)
                s.Tag = rdr.GetValue(3)
                s.MinimumValue = rdr.GetValue(4)
                s.MaximumValue = rdr.GetValue(5)
                s.AverageValue = rdr.GetValue(6)
                s.SumValue = rdr.GetValue(7)
                s.acxe = rdr.GetValue(8)
                rdr.Close()
                Return s
            Else
                rdr.Close()
                Return s
            End If
        End Function

        ''' <summary>
        ''' Reads four columns of the first row for the picker range into the Minimum, Maximum,
        ''' Average and Sum fields of a new tracker.
        ''' </summary>
        Public Shared Function FindRecord(ByVal n As Object,
                    ByVal u As Object) As TimestampTracker
            Dim sql As String
            Dim s As TimestampTracker
            Dim cn As OleDbConnection
            Dim cmd As OleDbCommand
            Dim rdr As OleDbDataReader
            s = New TimestampTracker
            cn = App.AppStartup.dtz.GetOleDbConnection
            sql = ""
            sql = ResourceStrings.ahak(68480) + Format(DirectCast(n, DateTimePicker).Value, ResourceStrings.ahak(3860)) + ResourceStrings.ahak(23744) +
                  Format(DirectCast(u, DateTimePicker).Value, ResourceStrings.ahak(3860)) + ResourceStrings.ahak(19632)
            cmd = New OleDbCommand(sql, cn)
            rdr = cmd.ExecuteReader()
            If rdr.Read() Then
                Try
                    ' Each value is turned into text and then into a Double. If, for example,
                    ' column 2 fails to convert, MinimumValue and MaximumValue keep their read
                    ' values and AverageValue and SumValue stay as the new tracker left them,
                    ' because the empty Catch swallows the error.
                    s.MinimumValue = CDbl(CStr(rdr.GetValue(0)))
                    s.MaximumValue = CDbl(CStr(rdr.GetValue(1)))
                    s.AverageValue = CDbl(CStr(rdr.GetValue(2)))
                    s.SumValue = CDbl(CStr(rdr.GetValue(3)))
                Catch ex As Exception
                End Try
                rdr.Close()
            Else
                rdr.Close()
            End If
            Return s
        End Function

        ''' <summary>
        ''' Writes eight tracker fields through parameters and returns True when at least one row
        ''' was affected. ElapsedTicks, which MapRecord reads, is not written here.
        ''' </summary>
        Public Shared Function InsertRecord(ByVal n As Object) As Boolean
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection
            Dim para(7) As OleDbParameter
            Dim ho As Boolean
            ' OLE DB binds parameters by position, not by name, so this array order must match the
            ' placeholders in the command text.
            para(0) = New OleDbParameter(ResourceStrings.ahak(68880), OleDbType.VarChar)
            para(1) = New OleDbParameter(ResourceStrings.ahak(24358), OleDbType.VarChar)
            para(2) = New OleDbParameter(ResourceStrings.ahak(24370), OleDbType.VarChar)
            para(3) = New OleDbParameter(ResourceStrings.ahak(62716), OleDbType.Decimal)
            para(4) = New OleDbParameter(ResourceStrings.ahak(68894), OleDbType.Decimal)
            para(5) = New OleDbParameter(ResourceStrings.ahak(68906), OleDbType.Decimal)
            para(6) = New OleDbParameter(ResourceStrings.ahak(68918), OleDbType.Decimal)
            para(7) = New OleDbParameter(ResourceStrings.ahak(24424), OleDbType.VarChar)
            sql = ResourceStrings.ahak(68684)
            cn = App.AppStartup.dtz.GetOleDbConnection
            cmd = New OleDbCommand(sql, cn)
            If para IsNot Nothing Then
                cmd.Parameters.AddRange(para)
            End If
            ' Values are assigned after AddRange, which works because the collection holds these
            ' same parameter objects.
            para(0).Value = DirectCast(n, TimestampTracker).StartTime
            para(1).Value = DirectCast(n, TimestampTracker).Label
            para(2).Value = DirectCast(n, TimestampTracker).Tag
            para(3).Value = DirectCast(n, TimestampTracker).MinimumValue
            para(4).Value = DirectCast(n, TimestampTracker).MaximumValue
            para(5).Value = DirectCast(n, TimestampTracker).AverageValue
            para(6).Value = DirectCast(n, TimestampTracker).SumValue
            para(7).Value = DirectCast(n, TimestampTracker).acxe

            ho = cmd.ExecuteNonQuery > 0
            Return ho
        End Function

        ''' <summary>
        ''' Binds the same eight values in the same order as InsertRecord, so a change to one list
        ''' must be mirrored in the other. A result of False means no row was changed.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal n As Object) As Boolean
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection
            Dim para(7) As OleDbParameter
            Dim hasrows As Boolean
            sql = ResourceStrings.ahak(68930)
            para(0) = New OleDbParameter(ResourceStrings.ahak(68880), OleDbType.VarChar)
            para(1) = New OleDbParameter(ResourceStrings.ahak(24358), OleDbType.VarChar)
            para(2) = New OleDbParameter(ResourceStrings.ahak(24370), OleDbType.VarChar)
            para(3) = New OleDbParameter(ResourceStrings.ahak(62716), OleDbType.Decimal)
            para(4) = New OleDbParameter(ResourceStrings.ahak(68894), OleDbType.Decimal)
            para(5) = New OleDbParameter(ResourceStrings.ahak(68906), OleDbType.Decimal)
            para(6) = New OleDbParameter(ResourceStrings.ahak(68918), OleDbType.Decimal)
            para(7) = New OleDbParameter(ResourceStrings.ahak(24424), OleDbType.VarChar)
            cn = App.AppStartup.dtz.GetOleDbConnection
            cmd = New OleDbCommand(sql, cn)
            If para IsNot Nothing Then
                cmd.Parameters.AddRange(para)
            End If
            para(0).Value = DirectCast(n, TimestampTracker).StartTime
            para(1).Value = DirectCast(n, TimestampTracker).Label
            para(2).Value = DirectCast(n, TimestampTracker).Tag
            para(3).Value = DirectCast(n, TimestampTracker).MinimumValue
            para(4).Value = DirectCast(n, TimestampTracker).MaximumValue
            para(5).Value = DirectCast(n, TimestampTracker).AverageValue
            para(6).Value = DirectCast(n, TimestampTracker).SumValue
            para(7).Value = DirectCast(n, TimestampTracker).acxe
            hasrows = cmd.ExecuteNonQuery > 0
            Return hasrows
        End Function

        ''' <summary>
        ''' Deletes by key, quoting it as RecordExists does, and returns True only when at least one
        ''' row was removed.
        ''' </summary>
        Public Shared Function DeleteRecord(ByVal n As Object) As Boolean
            Dim sql As String
            Dim cn As OleDbConnection
            Dim cmd As OleDbCommand
            Dim hasrows As Boolean
            sql = ResourceStrings.ahak(69134) + Replace(DirectCast(n, String), "'", "''") + ResourceStrings.ahak(7784)
            cn = App.AppStartup.dtz.GetOleDbConnection
            cmd = New OleDbCommand(sql, cn)
            hasrows = cmd.ExecuteNonQuery > 0
            Return hasrows
        End Function

    End Class
End Namespace
