' Shared write helpers that each build an OleDb command on the connection from
' App.AppStartup.dtz.GetOleDbConnection, run it as a non-query and return True only when at least
' one row was affected. The insert and update helpers cast their argument to State.SessionState
' and bind its Label as the single VarChar parameter. The update also appends the record's Counter
' to the SQL text. The third helper treats its argument as a string and places it between two
' resource fragments.
Imports System.Data.OleDb

Namespace App.Data3
    Partial Friend Class OleDbHelper
#Region "新增门票档案"
        Public Shared Function InsertProductRecord(ByVal objectClass As Object) As Boolean
            Dim sql As String
            Dim parameters() As OleDbParameter
            Dim connection As OleDbConnection
            Dim command As OleDbCommand
            ' OleDb binds parameters by position, so the one parameter below fills the first
            ' placeholder in this resource text.
            sql = Resources2.ResourceStrings.ahak(59172)
            parameters = New OleDbParameter() {
                New OleDbParameter(Resources2.ResourceStrings.ahak(25450), OleDbType.VarChar)
            }
            connection = App.AppStartup.dtz.GetOleDbConnection()
            command = New OleDbCommand(sql, connection)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            ' The value is set after AddRange; the array holds the same parameter objects the
            ' command now uses, so this assignment still reaches the command.
            parameters(0).Value = CType(objectClass, State.SessionState).Label
            If command.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function UpdateProductRecord(ByVal objectClass As Object) As Boolean
            Dim sql As String
            Dim parameters() As OleDbParameter
            Dim connection As OleDbConnection
            Dim command As OleDbCommand
            ' Counter goes into the SQL text itself, e.g. a Counter of 42 yields the fragment
            ' followed by 42; only Label is passed as a parameter.
            sql = Resources2.ResourceStrings.ahak(59240) & CType(objectClass, State.SessionState).Counter.ToString
            parameters = New OleDbParameter() {
                New OleDbParameter(Resources2.ResourceStrings.ahak(25450), OleDbType.VarChar)
            }
            connection = App.AppStartup.dtz.GetOleDbConnection()
            command = New OleDbCommand(sql, connection)
            If parameters IsNot Nothing Then
                command.Parameters.AddRange(parameters)
            End If
            parameters(0).Value = CType(objectClass, State.SessionState).Label
            If command.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function RunNonQueryCheck(ByVal objectClass As Object) As Boolean
            Dim sql As String
            Dim connection As OleDbConnection
            Dim command As OleDbCommand
            ' Single quotes are doubled before the value is embedded, e.g. O'Neil becomes O''Neil,
            ' so the value stays inside its quoted literal.
            sql = Resources2.ResourceStrings.ahak(59314) & Replace(CStr(objectClass), "'", "''") & Resources2.ResourceStrings.ahak(7784)
            connection = App.AppStartup.dtz.GetOleDbConnection()
            command = New OleDbCommand(sql, connection)
            If command.ExecuteNonQuery > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region
    End Class
End Namespace
