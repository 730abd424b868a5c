Imports System.Data.OleDb

Namespace WC_DatabaseRepair
''' <summary>
''' Compacts the local database, as Jet's CompactDatabase did: the source is written compacted to
''' the target, which must not exist yet, and the source is left as it is.
''' </summary>
Friend Class WC_DatabaseRepair

    ''' <summary>
    ''' True when the compacted copy was written; False when the source does not open or the target
    ''' cannot be written.
    ''' </summary>
    Public Function CompactJetDatabase(ByVal sourcePath As String, ByVal targetPath As String, ByVal password As String) As Boolean
        Try
            Using connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sourcePath & ";Jet OLEDB:Database Password=" & password)
                connection.Open()
                Dim command As New OleDbCommand("vacuum into ?", connection)
                command.Parameters.AddWithValue("target", targetPath)
                command.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
