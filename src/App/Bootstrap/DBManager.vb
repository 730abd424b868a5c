' Two classes whose constructors run the shared Initialize step (the host startup helper) and then
' Attach the new instance: one fills its text fields with empty strings and its counters with
' zero, and the other checks whether a MySQL query built around a table name returns any row.
Namespace App.Bootstrap
    Partial Friend Class Bootstrapper
        Public Total As Long
        Public Name As Object
        Public Offset As Long
        Public Prefix As Object
        Public Suffix As Object
        Public Description As Object

        Public Sub New()
            Initialize()
            Attach(Me)
            Total = 0L
            Name = ""
            Offset = 0L
            Prefix = ""
            Description = ""
        End Sub

        Friend Shared Sub Initialize()
            Host.StartupHelper.Run()
        End Sub
    End Class
End Namespace

Namespace App.Database
    Partial Friend Class RowChecker
        Public Sub New()
            Initialize()
            Attach(Me)
        End Sub

        Public Shared Function RowExists(ByVal tableName As Object, ByVal Connection As Object) As Boolean
            ' The table name is escaped with MySqlHelper and placed between two resource strings,
            ' and a Nothing name becomes an empty string.
            Dim sql As String = Resources2.ResourceStrings.GetString(38166) & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(CStr(tableName), "")) & Resources2.ResourceStrings.GetString(7784)
            Dim command As New MySql.Data.MySqlClient.MySqlCommand(sql, Connection)
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader = command.ExecuteReader
            Dim result As Boolean
            ' Only the first Read matters: a row sets True and jumps past the False assignment, so
            ' the reader is closed on either path.
            Do While reader.Read
                result = True
                GoTo out
            Loop
            result = False
out:
            reader.Close()
            Return result
        End Function

        Friend Shared Sub Initialize()
            Host.StartupHelper.Run()
        End Sub
    End Class
End Namespace
