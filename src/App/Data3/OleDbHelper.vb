' Read helpers using the same connection source as the write helpers. One gathers the first column
' of every row into a string array, one tests whether a key-filtered query returns any row, and
' one loads a single record's Counter and Label. Each takes its SQL from resource fragments and
' reads the results through a data reader.
Imports System.Data.OleDb

Namespace App.Data3
    Partial Friend Class OleDbHelper
#Region "门票库操作"
        ''' <summary>
        ''' 从数据库中获取所有门票档案
        ''' </summary>
        Public Shared Function ReadColumnsToArray(ByRef values() As String) As Boolean
            Dim connection As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim sql As String = Resources2.ResourceStrings.ahak(58926)
            Dim command As New OleDbCommand(sql, connection)
            Dim reader As OleDbDataReader = command.ExecuteReader
            Dim index As Long = 0
            Dim hasRows As Boolean = reader.HasRows
            If hasRows Then
                While reader.Read
                    index = index + 1
                    ' Slot 0 is never filled because the index is incremented first, e.g. three
                    ' rows give bounds 0 to 3 with data in slots 1 to 3.
                    ReDim Preserve values(index)
                    values(index) = CStr(reader.GetValue(0))
                End While
                reader.Close()
                Return True
            Else
                ' With no rows, the ByRef array is left as it was passed in and False is returned.
                reader.Close()
                Return False
            End If
        End Function

        Public Shared Function RecordExists(ByVal key As Object) As Boolean
            Dim connection As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            Dim sql As String = Resources2.ResourceStrings.ahak(59040) & Replace(CStr(key), "'", "''") & Resources2.ResourceStrings.ahak(7784)
            Dim command As New OleDbCommand(sql, connection)
            Dim reader As OleDbDataReader = command.ExecuteReader
            ' Only the first row is read, so any matching row counts as found.
            Dim found As Boolean = reader.Read
            If found Then
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        End Function

        Public Shared Function LoadProductRecord(ByVal key As Object) As State.SessionState
            Dim record As New State.SessionState
            Dim connection As OleDbConnection = App.AppStartup.dtz.GetOleDbConnection()
            ' The key is bound to this trailing ? placeholder by position instead of being
            ' concatenated into the text.
            Dim sql As String = Resources2.ResourceStrings.ahak(59104) & "?"
            Dim command As New OleDbCommand(sql, connection)
            command.Parameters.AddWithValue("?", CStr(key))
            Dim reader As OleDbDataReader = command.ExecuteReader
            Try
            Dim found As Boolean = reader.Read
            If found Then
                record.Counter = CLng(reader.GetValue(0))
                record.Label = CStr(reader.GetValue(1))
                reader.Close()
                Return record
            Else
                reader.Close()
                Return record
            End If
            Finally
                reader.Close()
            End Try
        End Function
#End Region
    End Class
End Namespace
