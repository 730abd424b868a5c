Imports System.Data.OleDb

Namespace App.Data3
    Partial Friend Class OleDbHelper
#Region "门票"
        ''' <summary>
        ''' Reads a query and a table name from the resource strings, then hands them with the
        ''' connection from AppStartup to FillDataTable.
        ''' </summary>
        Public Shared Function GetDataTable() As System.Data.DataTable
            Dim sql As String
            Dim tableName As String
            Dim connection As OleDbConnection
            connection = App.AppStartup.dtz.GetOleDbConnection()
            sql = Resources2.ResourceStrings.ahak(58990)
            tableName = Resources2.ResourceStrings.ahak(13992)
            GetDataTable = FillDataTable(sql, tableName, connection)
        End Function

        Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As System.Data.DataTable
            Dim adapter As New OleDbDataAdapter
            Dim resultSet As New DataSet
            Dim table As New DataTable
            Dim commandText As String = CStr(sql)
            ' The DirectCast runs before the Try, so a connection that is not an OleDbConnection
            ' throws to the caller instead of reaching the message box.
            Dim command As New OleDbCommand(commandText, DirectCast(connection, OleDbConnection))
            Try
                adapter.SelectCommand = command
                ' Fill stores the rows under tableName in the DataSet, and the next line reads
                ' them back by that same name.
                adapter.Fill(resultSet, CStr(tableName))
                table = resultSet.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                ' Any failure during Fill is shown in a message box, and the empty DataTable
                ' created at the start is returned, so callers get no rows rather than an
                ' exception.
                MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
                Return table
            End Try
        End Function
#End Region
    End Class
End Namespace
