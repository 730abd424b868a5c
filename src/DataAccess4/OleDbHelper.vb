Namespace DataAccess4
''' <summary>
''' Shared helpers that run SQL through the connection returned by
''' App.AppStartup.dtz.GetOleDbConnection. The SQL text comes from Resources2.ResourceStrings.ahak.
''' None of these methods opens or closes that connection, so it must already be open before
''' ExecuteReader or ExecuteNonQuery is called.
''' </summary>
Friend Class OleDbHelper

    ''' <summary>
    ''' Runs a fixed query and copies the first two columns of every row into the two ByRef arrays.
    ''' It returns True only when at least one row came back. On False the arrays are left exactly
    ''' as the caller passed them in.
    ''' </summary>
    Public Shared Function ReadStringColumns(ByRef arg_Data As String(), ByRef arg_Number As String()) As Boolean
        Dim Strsql As String
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        Dim DataReader As OleDb.OleDbDataReader
        Dim Cont As Long
        Dim HasRows As Boolean
        Dim HasValue As Boolean

        Conn = App.AppStartup.dtz.GetOleDbConnection()
        Strsql = Resources2.ResourceStrings.ahak(23558)
        Command = New OleDb.OleDbCommand(Strsql, Conn)
        ' The reader is created before the Try, so an exception thrown by ExecuteReader leaves the
        ' Finally block unreached.
        DataReader = Command.ExecuteReader()
        Try
        ' Cont is the upper bound of both arrays, and it rises by one for each row read.
        Cont = 0
        HasRows = DataReader.HasRows

        ' HasRows decides the return value; the loop below only fills the arrays.
        If HasRows = True Then
            HasValue = DataReader.Read()
            Do While HasValue = True
                Cont = Cont + 1
                ' ReDim Preserve grows the array by one slot per row and keeps earlier entries, so
                ' slot 0 is never written here. Example: three rows leave both arrays with upper
                ' bound 3, filled at indexes 1, 2 and 3.
                ReDim Preserve arg_Data(Cont)
                ' CStr on a DBNull column value throws InvalidCastException, so a null in column 0
                ' or 1 ends the read with an exception.
                arg_Data(Cont) = CStr(DataReader.GetValue(0))
                ReDim Preserve arg_Number(Cont)
                arg_Number(Cont) = CStr(DataReader.GetValue(1))
                HasValue = DataReader.Read()
            Loop
            DataReader.Close()
            ReadStringColumns = True
        Else
            DataReader.Close()
            ReadStringColumns = False
        End If
        Finally
            DataReader.Close()
        End Try

    End Function

    '方法二
    '下面的Function可以用在GUI中
    Public Shared Function QueryByDateRange(ByRef arg_Data As String(), ByRef arg_Number As String(), ByVal arg_StartDate As Object, ByVal arg_EndDate As Object) As Boolean
        Dim Strsql As String
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        Dim DataReader As OleDb.OleDbDataReader
        Dim Cont As Long
        Dim HasValue As Boolean
        Dim HasRows As Boolean

        Conn = App.AppStartup.dtz.GetOleDbConnection()
        ' Each picker's Value is formatted with the same resource format string and spliced
        ' between the fixed SQL fragments. The resulting text therefore depends on that format
        ' matching what the database expects for dates.
        Strsql = Resources2.ResourceStrings.ahak(23632) & Format(CType(arg_StartDate, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(23744) & Format(CType(arg_EndDate, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(19632)
        Command = New OleDb.OleDbCommand(Strsql, Conn)
        DataReader = Command.ExecuteReader()
        Try
        Cont = 0
        HasRows = DataReader.HasRows

        If HasRows = True Then
            HasValue = DataReader.Read()
            Do While HasValue = True
                Cont = Cont + 1
                ReDim Preserve arg_Data(Cont)
                arg_Data(Cont) = CStr(DataReader.GetValue(0))
                ReDim Preserve arg_Number(Cont)
                arg_Number(Cont) = CStr(DataReader.GetValue(1))
                HasValue = DataReader.Read()
            Loop
            DataReader.Close()
            QueryByDateRange = True
        Else
            DataReader.Close()
            QueryByDateRange = False
        End If
        Finally
            DataReader.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same fill-and-return logic, filtered by a single key value that is converted with CStr and
    ''' embedded in the SQL text.
    ''' </summary>
    Public Shared Function QueryByKey(ByRef arg_Data As String(), ByRef arg_Number As String(), ByVal arg_Acctname As Object) As Boolean

        Dim Strsql As String
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        Dim DataReader As OleDb.OleDbDataReader
        Dim HasRows As Boolean
        Dim HasValue As Boolean
        Dim Cont As Long

        Conn = App.AppStartup.dtz.GetOleDbConnection()
        ' Each apostrophe is doubled so the value stays inside the quoted SQL literal. For
        ' example, ab'c is embedded as ab''c.
        Strsql = Resources2.ResourceStrings.ahak(23762) & Replace(CStr(arg_Acctname), "'", "''") & Resources2.ResourceStrings.ahak(23868)
        Command = New OleDb.OleDbCommand(Strsql, Conn)
        DataReader = Command.ExecuteReader()
        Try
        Cont = 0
        HasRows = DataReader.HasRows

        If HasRows = True Then
            HasValue = DataReader.Read()
            Do While HasValue = True
                Cont = Cont + 1
                ReDim Preserve arg_Data(Cont)
                arg_Data(Cont) = CStr(DataReader.GetValue(0))
                ReDim Preserve arg_Number(Cont)
                arg_Number(Cont) = CStr(DataReader.GetValue(1))
                HasValue = DataReader.Read()
            Loop
            DataReader.Close()
            QueryByKey = True
        Else
            DataReader.Close()
            QueryByKey = False
        End If
        Finally
            DataReader.Close()
        End Try

    End Function

    '方法四
    '返回一个数据表
    Public Shared Function LoadTable(ByVal arg_StartDate As Object, ByVal arg_EndDate As Object) As DataTable

        Dim Strsql As String
        Dim TableName As String
        Dim Conn As OleDb.OleDbConnection
        Dim DT As DataTable

        Conn = App.AppStartup.dtz.GetOleDbConnection()
        Strsql = Resources2.ResourceStrings.ahak(23876) & Format(CType(arg_StartDate, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(13974) & Format(CType(arg_EndDate, DateTimePicker).Value, Resources2.ResourceStrings.ahak(3860)) & Resources2.ResourceStrings.ahak(7784)
        TableName = Resources2.ResourceStrings.ahak(13992)
        ' FillTableWithAdapter does the execution; its error handling decides what this method
        ' returns.
        DT = FillTableWithAdapter(Strsql, TableName, Conn)

        Return DT

    End Function

    ''' <summary>
    ''' Runs the given SQL text through an OleDbDataAdapter and returns the table named
    ''' arg_TableName. On any exception it shows the full exception text in a message box and
    ''' returns an empty, unnamed DataTable instead of rethrowing, so callers cannot tell a failure
    ''' from an empty result by the return type alone.
    ''' </summary>
    Public Shared Function FillTableWithAdapter(ByVal arg_DataSource As Object, ByVal arg_TableName As Object, ByVal arg_Conn As Object) As DataTable

        Dim Strsql As String
        Dim adp As OleDb.OleDbDataAdapter
        Dim dst As DataSet     '存放数据源
        Dim Command As OleDb.OleDbCommand   '执行SQL语句
        Dim DT As DataTable

        adp = New OleDb.OleDbDataAdapter
        dst = New DataSet
        DT = New DataTable
        Strsql = CStr(arg_DataSource)
        ' arg_Conn must be an OleDbConnection, otherwise CType throws before the Try is entered.
        Command = New OleDb.OleDbCommand(Strsql, CType(arg_Conn, OleDb.OleDbConnection))
        Try
            adp.SelectCommand = Command
            ' The adapter's Fill opens the connection itself if it is closed and restores that
            ' state afterwards. The filled table is stored in the DataSet under arg_TableName,
            ' which is why the same name is used to look it up on the next line.
            adp.Fill(dst, CStr(arg_TableName))
            DT = dst.Tables(CStr(arg_TableName))
            Return DT
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly)
            Return DT
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the keyed query yields at least one row. Only the first Read is used, so
    ''' how many rows match does not matter.
    ''' </summary>
    Public Shared Function CheckRecordExists(ByVal arg_Acctname As Object) As Boolean

        Dim Strsql As String
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        Dim DataReader As OleDb.OleDbDataReader
        Dim HasRows As Boolean

        Conn = App.AppStartup.dtz.GetOleDbConnection()
        Strsql = Resources2.ResourceStrings.ahak(24010) & Replace(CStr(arg_Acctname), "'", "''") & Resources2.ResourceStrings.ahak(7784)
        Command = New OleDb.OleDbCommand(Strsql, Conn)
        DataReader = Command.ExecuteReader()
        HasRows = DataReader.Read()

        If HasRows = True Then
            DataReader.Close()
            CheckRecordExists = True
        Else
            DataReader.Close()
            CheckRecordExists = False
        End If

    End Function

    ''' <summary>
    ''' Reads the first matching row into a new SessionRecord. When nothing matches it returns that
    ''' record with its fields left at their defaults, so callers cannot tell "not found" from the
    ''' return value alone; CheckRecordExists can answer that first.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal arg_Acctname As Object) As Records.SessionRecord

        Dim NewYear As Records.SessionRecord
        Dim Strsql As String
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand
        Dim DataReader As OleDb.OleDbDataReader
        Dim HasRows As Boolean

        NewYear = New Records.SessionRecord
        Conn = App.AppStartup.dtz.GetOleDbConnection()
        Strsql = Resources2.ResourceStrings.ahak(24074) & Replace(CStr(arg_Acctname), "'", "''") & Resources2.ResourceStrings.ahak(7784)
        Command = New OleDb.OleDbCommand(Strsql, Conn)
        DataReader = Command.ExecuteReader()
        ' Read is called before the Try block, so a failure here, or in ExecuteReader, skips the
        ' Finally block.
        HasRows = DataReader.Read()

        Try
        If HasRows = True Then
            ' Columns are mapped by position, 0 through 6, so the query's select order must match
            ' this list. CLng, CStr, CDbl and CDate throw on a DBNull value in any of these
            ' columns.
            NewYear.Sequence = CLng(DataReader.GetValue(0))
            NewYear.Label = CStr(DataReader.GetValue(1))
            NewYear.Note = CStr(DataReader.GetValue(2))
            NewYear.Amount = CDbl(DataReader.GetValue(3))
            NewYear.Total = CDbl(DataReader.GetValue(4))
            NewYear.OrderDate = CDate(DataReader.GetValue(5))
            NewYear.Remark = CStr(DataReader.GetValue(6))
            DataReader.Close()
            ReadRecord = NewYear
        Else
            DataReader.Close()
            ReadRecord = NewYear
        End If
        Finally
            DataReader.Close()
        End Try

    End Function

    ''' <summary>
    ''' Inserts a record from a SessionRecord passed as Object, writing six of its fields. Sequence
    ''' is not sent. Returns True when at least one row was affected.
    ''' </summary>
    Public Shared Function InsertRecord(ByVal arg_Setup As Object) As Boolean

        Dim Strsql As String
        Dim PMS() As OleDb.OleDbParameter
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand

        Strsql = Resources2.ResourceStrings.ahak(24190)
        ' OleDb binds parameters by position rather than by name, so this array's order (Label,
        ' Note, Amount, Total, OrderDate, Remark) must match the placeholder order in the SQL
        ' text.
        PMS = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24358), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24370), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24382), OleDb.OleDbType.Decimal), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24394), OleDb.OleDbType.Decimal), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24410), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24424), OleDb.OleDbType.VarChar)}
        Conn = App.AppStartup.dtz.GetOleDbConnection()
        Command = New OleDb.OleDbCommand(Strsql, Conn)

        If PMS IsNot Nothing Then
            Command.Parameters.AddRange(PMS)
        End If

        ' Values are set after AddRange; this still works because the collection holds these same
        ' parameter objects.
        PMS(0).Value = CType(arg_Setup, Records.SessionRecord).Label
        PMS(1).Value = CType(arg_Setup, Records.SessionRecord).Note
        PMS(2).Value = CType(arg_Setup, Records.SessionRecord).Amount
        PMS(3).Value = CType(arg_Setup, Records.SessionRecord).Total
        PMS(4).Value = CType(arg_Setup, Records.SessionRecord).OrderDate
        PMS(5).Value = CType(arg_Setup, Records.SessionRecord).Remark

        Return Command.ExecuteNonQuery() > 0

    End Function

    ''' <summary>
    ''' Updates the row whose key equals the record's Label, using the same six positional
    ''' parameters as InsertRecord. Returns False when no row matched, because ExecuteNonQuery then
    ''' reports 0 affected rows.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal arg_Setup As Object) As Boolean

        Dim Strsql As String
        Dim PMS() As OleDb.OleDbParameter
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand

        ' Label appears twice: embedded, with its apostrophes doubled, as the key literal in this
        ' SQL text, and bound again as parameter 0.
        Strsql = Resources2.ResourceStrings.ahak(24434) & Replace(CStr(CType(arg_Setup, Records.SessionRecord).Label), "'", "''") & Resources2.ResourceStrings.ahak(7784)
        PMS = New OleDb.OleDbParameter() {New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24358), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24370), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24382), OleDb.OleDbType.Decimal), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24394), OleDb.OleDbType.Decimal), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24410), OleDb.OleDbType.VarChar), New OleDb.OleDbParameter(Resources2.ResourceStrings.ahak(24424), OleDb.OleDbType.VarChar)}
        Conn = App.AppStartup.dtz.GetOleDbConnection()
        Command = New OleDb.OleDbCommand(Strsql, Conn)

        If PMS IsNot Nothing Then
            Command.Parameters.AddRange(PMS)
        End If

        PMS(0).Value = CType(arg_Setup, Records.SessionRecord).Label
        PMS(1).Value = CType(arg_Setup, Records.SessionRecord).Note
        PMS(2).Value = CType(arg_Setup, Records.SessionRecord).Amount
        PMS(3).Value = CType(arg_Setup, Records.SessionRecord).Total
        PMS(4).Value = CType(arg_Setup, Records.SessionRecord).OrderDate
        PMS(5).Value = CType(arg_Setup, Records.SessionRecord).Remark

        Return Command.ExecuteNonQuery() > 0

    End Function

    ''' <summary>
    ''' Runs a fixed statement keyed by the given value, escaped the same way as in the query
    ''' methods. Returns True only when ExecuteNonQuery reports at least one affected row.
    ''' </summary>
    Public Shared Function RunNonQuery(ByVal arg_Acctname As Object) As Boolean

        Dim Strsql As String
        Dim Conn As OleDb.OleDbConnection
        Dim Command As OleDb.OleDbCommand

        Strsql = Resources2.ResourceStrings.ahak(24612) & Replace(CStr(arg_Acctname), "'", "''") & Resources2.ResourceStrings.ahak(7784)
        Conn = App.AppStartup.dtz.GetOleDbConnection()
        Command = New OleDb.OleDbCommand(Strsql, Conn)

        Return Command.ExecuteNonQuery() > 0

    End Function

End Class
End Namespace
