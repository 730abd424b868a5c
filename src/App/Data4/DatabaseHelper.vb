Imports System.Data.OleDb

Namespace App.Data4
    ''' <summary>
    ''' Runs OleDb queries against the connection returned by AppStartup.dtz.GetOleDbConnection,
    ''' which each method fetches for itself, and turns the results into string arrays, a DataTable,
    ''' an AppState record or a Boolean. The two array readers grow a ByRef array starting at index
    ''' 1 and return False without changing it when no row matches. LoadTable hands its query to
    ''' FillDataTableFromQuery, which shows errors in a message box instead of throwing. Some
    ''' statements bind the caller's value as a positional ? parameter, while others append it to
    ''' resource-string fragments, doubling single quotes in some cases.
    ''' </summary>
    Class DatabaseHelper

        ''' <summary>
        ''' Fills e with the classname of each kindlist row whose parentid equals o, in inputdate
        ''' order. For example, two matching rows give e(1) and e(2), and UBound(e) is 2.
        ''' </summary>
        Public Shared Function ReadColumnInto(ByRef e As String(), ByVal o As Object) As Boolean
            Dim SearchAllTypeCon As OleDbConnection = AppStartup.dtz.GetOleDbConnection()
            Dim AllTypeSQL As String = "select classname, id, parentid from kindlist where parentid=? order by inputdate"
            Dim SearchAllTypeCommand As New OleDbCommand(AllTypeSQL, SearchAllTypeCon)
            ' OleDb binds ? placeholders by position, so the name "parentid" is only a label.
            SearchAllTypeCommand.Parameters.AddWithValue("parentid", Convert.ToString(o))
            Dim SearchAllTypeReader As OleDbDataReader = SearchAllTypeCommand.ExecuteReader()
            Dim num As Long = 0
            Dim hasrowsSearchAllType As Boolean = SearchAllTypeReader.HasRows
            ' This early return leaves e exactly as the caller passed it, so only the False result
            ' signals an empty match.
            If Not hasrowsSearchAllType Then
                SearchAllTypeReader.Close()
                Return False
            End If
            Do While SearchAllTypeReader.Read()
                num += 1
                ' The array is resized on every row and its earlier elements are copied across;
                ' e(0) is never written here. If e was Nothing, ReDim Preserve creates the array.
                ReDim Preserve e(CInt(num))
                ' CStr throws InvalidCastException if the column holds DBNull.
                e(CInt(num)) = CStr(SearchAllTypeReader.GetValue(0))
            Loop
            SearchAllTypeReader.Close()
            Return True
        End Function

#Region "查找所有作者"
        ''' <summary>
        ''' Uses the same fill pattern as ReadColumnInto, collecting distinct sender values from
        ''' inbox.
        ''' </summary>
        Public Shared Function ReadAllColumnsInto(ByRef e As String()) As Boolean
            Dim SearchAllTypeCon As OleDbConnection = AppStartup.dtz.GetOleDbConnection()
            Dim AllTypeSQL As String = "select distinct sender from inbox order by receivedtime"
            Dim SearchAllTypeCommand As New OleDbCommand(AllTypeSQL, SearchAllTypeCon)
            Dim SearchAllTypeReader As OleDbDataReader = SearchAllTypeCommand.ExecuteReader()
            Dim num As Long = 0
            Dim hasrowsSearchAllType As Boolean = SearchAllTypeReader.HasRows
            If Not hasrowsSearchAllType Then
                SearchAllTypeReader.Close()
                Return False
            End If
            Do While SearchAllTypeReader.Read()
                num += 1
                ReDim Preserve e(CInt(num))
                e(CInt(num)) = CStr(SearchAllTypeReader.GetValue(0))
            Loop
            SearchAllTypeReader.Close()
            Return True
        End Function
#End Region

        Public Shared Function LoadTable() As DataTable
            Dim SearchAllTypeCon As OleDbConnection = AppStartup.dtz.GetOleDbConnection()
            Dim AllTypeSQL As String = Resources2.ResourceStrings.ahak(59978)
            Dim TableName As String = Resources2.ResourceStrings.ahak(13992)
            Return FillDataTableFromQuery(AllTypeSQL, TableName, SearchAllTypeCon)
        End Function

        ''' <summary>
        ''' con must be an OleDbConnection, or the DirectCast throws before the Try begins. Fill
        ''' opens a closed connection itself and closes it again afterwards.
        ''' </summary>
        Public Shared Function FillDataTableFromQuery(ByVal sql As Object, ByVal tableName As Object, ByVal con As Object) As DataTable
            Dim AllTypeAdapter As New OleDbDataAdapter()
            Dim AllTypeDataSet As New DataSet()
            Dim AllTypeTable As New DataTable()
            Dim AllTypeSQL As String = CStr(sql)
            Dim SearchAllTypeCommand As New OleDbCommand(AllTypeSQL, DirectCast(con, OleDbConnection))
            Try
                AllTypeAdapter.SelectCommand = SearchAllTypeCommand
                AllTypeAdapter.Fill(AllTypeDataSet, CStr(tableName))
                ' The table is looked up by the same name Fill was given for the result table.
                AllTypeTable = AllTypeDataSet.Tables(CStr(tableName))
                Return AllTypeTable
            Catch ex As Exception
                MsgBox(ex.ToString())
                Return AllTypeTable
            End Try
        End Function

        Public Shared Function HasRecordFor(ByVal e As Object) As Boolean
            Dim SearchAllTypeCon As OleDbConnection = AppStartup.dtz.GetOleDbConnection()
            ' Apostrophes in the value are doubled, so O'Neil becomes O''Neil. Only the first row
            ' is read, so the method returns True when at least one row comes back.
            Dim AllTypeSQL As String = Resources2.ResourceStrings.ahak(60028) & Replace(CStr(e), "'", "''") & Resources2.ResourceStrings.ahak(7784)
            Dim SearchAllTypeCommand As New OleDbCommand(AllTypeSQL, SearchAllTypeCon)
            Dim SearchAllTypeReader As OleDbDataReader = SearchAllTypeCommand.ExecuteReader()
            Dim hasrowsSearchAllType As Boolean = SearchAllTypeReader.Read()
            SearchAllTypeReader.Close()
            Return hasrowsSearchAllType
        End Function

        ''' <summary>
        ''' If no row is found, the caller gets a default-constructed AppState. Column 0 goes into
        ''' Position through CLng, and column 1 goes into Title.
        ''' </summary>
        Public Shared Function ReadEntry(ByVal e As Object) As Session3.AppState
            Dim AllTypeDataPr As New Session3.AppState()
            Dim SearchAllTypeCon As OleDbConnection = AppStartup.dtz.GetOleDbConnection()
            Dim AllTypeSQL As String = Resources2.ResourceStrings.ahak(60092) & CStr(e)
            Dim SearchAllTypeCommand As New OleDbCommand(AllTypeSQL, SearchAllTypeCon)
            Dim SearchAllTypeReader As OleDbDataReader = SearchAllTypeCommand.ExecuteReader()
            If SearchAllTypeReader.Read() Then
                AllTypeDataPr.Position = CLng(SearchAllTypeReader.GetValue(0))
                AllTypeDataPr.Title = CStr(SearchAllTypeReader.GetValue(1))
            End If
            SearchAllTypeReader.Close()
            Return AllTypeDataPr
        End Function

#Region "添加作者"
        ''' <summary>
        ''' Inserts the AppState's Title into [user], whose square brackets delimit the table name.
        ''' SZUser must be an AppState, or the DirectCast throws.
        ''' </summary>
        Public Shared Function SaveRecord(ByVal SZUser As Object) As Boolean
            Dim InsertAuthorCmdStr As String = "insert into " & "[" & "user" & "]" & " (Title) values (?)"
            Dim InsertAuthorParameters As OleDbParameter() = {New OleDbParameter("参数", OleDbType.VarChar)}
            Dim InsertAuthorCon As OleDbConnection = AppStartup.dtz.GetOleDbConnection()
            Dim InsertAuthorCommand As New OleDbCommand(InsertAuthorCmdStr, InsertAuthorCon)
            If InsertAuthorParameters IsNot Nothing Then
                InsertAuthorCommand.Parameters.AddRange(InsertAuthorParameters)
            End If
            ' The value is set after AddRange, and the command holds the same parameter object, so
            ' the Title set here is the one used when the command runs.
            InsertAuthorParameters(0).Value = DirectCast(SZUser, Session3.AppState).Title
            ' ExecuteNonQuery returns the number of affected rows, so True means at least one row
            ' was inserted.
            If InsertAuthorCommand.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function
#End Region

        Public Shared Function RemoveRecord(ByVal SZUser As Object) As Boolean
            ' The statement is the resource fragment followed by the record's Position, while
            ' Title is bound to the single positional parameter below.
            Dim UpdateCmdStr As String = Resources2.ResourceStrings.ahak(60228) & DirectCast(SZUser, Session3.AppState).Position.ToString()
            Dim UpdateParameters As OleDbParameter() = {New OleDbParameter("参数", OleDbType.VarChar)}
            Dim UpdateCon As OleDbConnection = AppStartup.dtz.GetOleDbConnection()
            Dim UpdateCommand As New OleDbCommand(UpdateCmdStr, UpdateCon)
            If UpdateParameters IsNot Nothing Then
                UpdateCommand.Parameters.AddRange(UpdateParameters)
            End If
            UpdateParameters(0).Value = DirectCast(SZUser, Session3.AppState).Title
            If UpdateCommand.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Returns True only when ExecuteNonQuery reports a positive affected-row count for the
        ''' quoted statement.
        ''' </summary>
        Public Shared Function RecordExists(ByVal e As Object) As Boolean
            Dim AllTypeSQL As String = Resources2.ResourceStrings.ahak(60302) & Replace(CStr(e), "'", "''") & Resources2.ResourceStrings.ahak(7784)
            Dim SearchAllTypeCon As OleDbConnection = AppStartup.dtz.GetOleDbConnection()
            Dim SearchAllTypeCommand As New OleDbCommand(AllTypeSQL, SearchAllTypeCon)
            If SearchAllTypeCommand.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

    End Class
End Namespace
