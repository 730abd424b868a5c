Imports MySql.Data.MySqlClient
Imports Resources2
Imports ar

Namespace DataAccess2
    Friend Class DatabaseHelper

        Public Shared Function QueryTableByPeriod(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable '返回一个DataTable
            Dim conn As MySqlConnection = App.AppStartup.dty.GetMySqlConnection()
            Dim sql As String = ResourceStrings.ahak(15504) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.ahak(3860)) & ResourceStrings.ahak(13974) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.ahak(3860)) & ResourceStrings.ahak(7784)
            Dim tableName As String = ResourceStrings.ahak(13992)
            Return FillTableFromCommand(sql, tableName, conn)
        End Function

        Public Shared Function FillTableFromCommand(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable '返回一个DataTable
            Dim adapter As New MySqlDataAdapter()
            Dim ds As New DataSet()
            Dim table As New DataTable()
            Dim sql As String = CStr(sqlText)
            Dim com As New MySqlCommand(sql, CType(connection, MySqlConnection))
            Try
                adapter.SelectCommand = com
                adapter.Fill(ds, CStr(tableName))
                table = ds.Tables(CStr(tableName))
                Return table
            Catch ex As Exception
                Return table
            End Try
        End Function

        Public Shared Function RecordExists(ByVal key As Object) As Boolean
            Dim conn As MySqlConnection = App.AppStartup.dty.GetMySqlConnection()
            Dim sql As String = ResourceStrings.ahak(15628) & CStr(key) & ResourceStrings.ahak(7784)
            Dim com As New MySqlCommand(sql, conn)
            Dim read As MySqlDataReader = com.ExecuteReader()
            If read.Read() Then
                read.Close()
                Return True
            Else
                read.Close()
                Return False
            End If
        End Function

        Public Shared Function ReadSmsRecord(ByVal key As Object) As SmsRecord
            Dim record As New SmsRecord()
            Dim conn As MySqlConnection = App.AppStartup.dty.GetMySqlConnection()
            Dim sql As String = ResourceStrings.ahak(15702) & CStr(key) & ResourceStrings.ahak(7784)
            Dim com As New MySqlCommand(sql, conn)
            Dim read As MySqlDataReader = com.ExecuteReader()
            If read.Read() Then
                record.XuHao = CInt(read.GetValue(0))
                record.TianJiaRiQi = CDate(read.GetValue(1))
                record.ShouJiHao = CStr(read.GetValue(2))
                record.YanZhengMa = CStr(read.GetValue(3))
                record.ShiBieMa = CStr(read.GetValue(4))
                read.Close()
                Return record
            Else
                read.Close()
                Return record
            End If
        End Function

        Public Shared Function InsertSmsRecord(ByVal record As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(15810)
            Dim pa As MySqlParameter() = {New MySqlParameter(ResourceStrings.ahak(15950), MySqlDbType.DateTime), New MySqlParameter(ResourceStrings.ahak(15964), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.ahak(15976), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.ahak(15988), MySqlDbType.VarChar)}
            Dim conn As MySqlConnection = App.AppStartup.dty.GetMySqlConnection()
            Dim com As New MySqlCommand(sql, conn)
            If pa IsNot Nothing Then
                com.Parameters.AddRange(pa)
            End If
            pa(0).Value = CType(record, SmsRecord).TianJiaRiQi
            pa(1).Value = CType(record, SmsRecord).ShouJiHao
            pa(2).Value = CType(record, SmsRecord).YanZhengMa
            pa(3).Value = CType(record, SmsRecord).ShiBieMa
            If com.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function UpdateSmsRecord(ByVal record As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(16000)
            Dim pa As MySqlParameter() = {New MySqlParameter(ResourceStrings.ahak(15950), MySqlDbType.DateTime), New MySqlParameter(ResourceStrings.ahak(15964), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.ahak(15976), MySqlDbType.VarChar), New MySqlParameter(ResourceStrings.ahak(15988), MySqlDbType.VarChar)}
            Dim conn As MySqlConnection = App.AppStartup.dty.GetMySqlConnection()
            Dim com As New MySqlCommand(sql, conn)
            If pa IsNot Nothing Then
                com.Parameters.AddRange(pa)
            End If
            pa(0).Value = CType(record, SmsRecord).TianJiaRiQi
            pa(1).Value = CType(record, SmsRecord).ShouJiHao
            pa(2).Value = CType(record, SmsRecord).YanZhengMa
            pa(3).Value = CType(record, SmsRecord).ShiBieMa
            If com.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function ExecuteUpdate(ByVal key As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(16148) & CStr(key) & ResourceStrings.ahak(7784)
            Dim conn As MySqlConnection = App.AppStartup.dty.GetMySqlConnection()
            Dim com As New MySqlCommand(sql, conn)
            If com.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function QueryIntValue(ByVal shouJiHao As Object, ByVal conn As Object) As Long
            Dim read As MySqlDataReader
            Dim k As Long = 0L
            Try
                Dim sql As String = ResourceStrings.ahak(16216) & CStr(shouJiHao) & ResourceStrings.ahak(16320)
                Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
                read = com.ExecuteReader()
                If read.Read() Then
                    k = read.GetInt32(0)
                    read.Close()
                    Return k
                End If
                read.Close()
                Return k
            Catch ex As Exception
                Try
                    read.Close()
                Catch f As Exception
                End Try
                Return k
            End Try
        End Function

        Public Shared Function QueryIntValueAlt(ByVal shijian As Object, ByVal conn As Object) As Long
            Dim read As MySqlDataReader
            Dim k As Long = 0L
            Try
                Dim sql As String = ResourceStrings.ahak(16328) & CStr(shijian) & ResourceStrings.ahak(16320)
                Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
                read = com.ExecuteReader()
                If read.Read() Then
                    k = read.GetInt32(0)
                    read.Close()
                    Return k
                End If
                read.Close()
                Return k
            Catch ex As Exception
                Try
                    read.Close()
                Catch f As Exception
                End Try
                Return k
            End Try
        End Function

        Public Shared Function QueryIntForDate(ByVal table As Object, ByVal sj As Object, ByVal shangci As DateTime, ByVal conn As Object) As Long
            Dim read As MySqlDataReader
            Dim k As Long = 0L
            Try
                Dim sql As String = ResourceStrings.ahak(16432) & CStr(sj) & ResourceStrings.ahak(16538) & ResourceStrings.ahak(16562) & Format(shangci, ResourceStrings.ahak(3860)) & ResourceStrings.ahak(7784)
                Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
                read = com.ExecuteReader()
                If read.Read() Then
                    k = read.GetInt32(0)
                    read.Close()
                    Return k
                End If
                read.Close()
                Return k
            Catch ex As Exception
                Try
                    read.Close()
                Catch f As Exception
                End Try
                Return k
            End Try
        End Function

        Public Shared Function QueryTableByFilters(ByVal startPicker As Object, ByVal endPicker As Object, ByVal conn As Object) As DataTable
            Dim tableName As String = ""
            Dim sql As String = ""
            Dim columns As String = ""
            Dim lastIndex As Integer = SmsRecord.fbu.Length - 1
            For i As Integer = 1 To lastIndex
                If i <> lastIndex Then
                    columns = columns & SmsRecord.fbu(i) & ResourceStrings.ahak(14678)
                Else
                    columns = columns & SmsRecord.fbu(i)
                End If
            Next
            sql = ResourceStrings.ahak(14684) & columns & ResourceStrings.ahak(16592) & Format(CType(startPicker, DateTimePicker).Value, ResourceStrings.ahak(3860)) & ResourceStrings.ahak(13974) & Format(CType(endPicker, DateTimePicker).Value, ResourceStrings.ahak(3860)) & ResourceStrings.ahak(7784)
            tableName = ResourceStrings.ahak(13992)
            Return FillTableFromCommand(sql, tableName, conn)
        End Function

        Public Shared Function HasRecordForPeriod(ByVal table As Object, ByVal sj As Object, ByVal qty As Object, ByVal shangci As DateTime, ByVal conn As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(16666) & CStr(table) & ResourceStrings.ahak(16742) & CStr(sj) & ResourceStrings.ahak(16768) & CStr(qty) & ResourceStrings.ahak(16794) & Format(shangci, ResourceStrings.ahak(3860)) & ResourceStrings.ahak(7784)
            Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
            Dim read As MySqlDataReader = com.ExecuteReader()
            If read.Read() Then
                read.Close()
                Return True
            Else
                read.Close()
                Return False
            End If
        End Function

        Public Shared Function CheckRecordExists(ByVal table As Object, ByVal sj As Object, ByVal qty As Object, ByVal conn As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(16666) & CStr(table) & ResourceStrings.ahak(16742) & CStr(sj) & ResourceStrings.ahak(16768) & CStr(qty) & ResourceStrings.ahak(7784)
            Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
            Dim read As MySqlDataReader = com.ExecuteReader()
            If read.Read() Then
                read.Close()
                Return True
            Else
                read.Close()
                Return False
            End If
        End Function

        Public Shared Function FindSmsRecord(ByVal key As Object, ByVal conn As Object) As SmsRecord
            Dim record As New SmsRecord()
            Dim recordType As Type = GetType(SmsRecord)
            Dim columns As String = ""
            Dim lastIndex As Integer = SmsRecord.fbu.Length - 1
            For i As Integer = 0 To lastIndex
                If i <> lastIndex Then
                    columns = columns & SmsRecord.fbu(i) & ResourceStrings.ahak(14678)
                Else
                    columns = columns & SmsRecord.fbu(i)
                End If
            Next
            Dim sql As String = ResourceStrings.ahak(14684) & columns & ResourceStrings.ahak(16822) & CStr(key) & ResourceStrings.ahak(7784)
            Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
            Dim read As MySqlDataReader = com.ExecuteReader()
            If read.Read() Then
                For i As Integer = 0 To lastIndex
                    recordType.GetProperty(SmsRecord.fbv(i)).SetValue(record, read.GetValue(i), Nothing)
                Next
                read.Close()
                Return record
            Else
                read.Close()
                Return record
            End If
        End Function

        Public Shared Function SaveEntityParameters(ByVal entity As Object, ByVal conn As Object) As Boolean
            Dim columns As String = ""
            Dim values As String = ""
            Dim lastIndex As Integer = SmsRecord.fbu.Length - 1
            For i As Integer = 1 To lastIndex
                If i <> lastIndex Then
                    columns = columns & SmsRecord.fbu(i) & ResourceStrings.ahak(14678)
                    values = values & ResourceStrings.ahak(14878) & SmsRecord.fbu(i) & ResourceStrings.ahak(14678)
                Else
                    columns = columns & SmsRecord.fbu(i)
                    values = values & ResourceStrings.ahak(14878) & SmsRecord.fbu(i)
                End If
            Next
            Dim sql As String = ResourceStrings.ahak(16884) & columns & ResourceStrings.ahak(14922) & values & ResourceStrings.ahak(14944)
            Dim pa(lastIndex - 1) As MySqlParameter
            For i As Integer = 1 To lastIndex
                If SmsRecord.fbw(i) = ResourceStrings.ahak(14950) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.DateTime)
                ElseIf SmsRecord.fbw(i) = ResourceStrings.ahak(13720) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.VarChar)
                ElseIf SmsRecord.fbw(i) = ResourceStrings.ahak(14958) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.Int32)
                ElseIf SmsRecord.fbw(i) = ResourceStrings.ahak(14968) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.Decimal)
                ElseIf SmsRecord.fbw(i) = ResourceStrings.ahak(14978) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.MediumBlob)
                End If
            Next
            Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
            If pa IsNot Nothing Then
                com.Parameters.AddRange(pa)
            End If
            Dim entityType As Type = GetType(SmsRecord)
            For i As Integer = 1 To lastIndex
                pa(i - 1).Value = entityType.GetProperty(SmsRecord.fbv(i)).GetValue(entity, Nothing)
            Next
            If com.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        Public Shared Function SaveEntityBatch(ByVal entity As Object, ByVal key As Object, ByVal conn As Object) As Boolean
            Dim assignments As String = ""
            Dim lastIndex As Integer = SmsRecord.fbu.Length - 1
            For i As Integer = 1 To lastIndex
                If i <> lastIndex Then
                    assignments = assignments & SmsRecord.fbu(i) & ResourceStrings.ahak(14986) & SmsRecord.fbu(i) & ResourceStrings.ahak(14678)
                Else
                    assignments = assignments & SmsRecord.fbu(i) & ResourceStrings.ahak(14986) & SmsRecord.fbu(i)
                End If
            Next
            Dim sql As String = ResourceStrings.ahak(16932) & assignments & ResourceStrings.ahak(16984) & CStr(key) & ResourceStrings.ahak(7784)
            Dim pa(lastIndex - 1) As MySqlParameter
            For i As Integer = 1 To lastIndex
                If SmsRecord.fbw(i) = ResourceStrings.ahak(14950) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.DateTime)
                ElseIf SmsRecord.fbw(i) = ResourceStrings.ahak(13720) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.VarChar)
                ElseIf SmsRecord.fbw(i) = ResourceStrings.ahak(14958) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.Int32)
                ElseIf SmsRecord.fbw(i) = ResourceStrings.ahak(14968) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.Decimal)
                ElseIf SmsRecord.fbw(i) = ResourceStrings.ahak(14978) Then
                    pa(i - 1) = New MySqlParameter(ResourceStrings.ahak(14878) & SmsRecord.fbu(i), MySqlDbType.MediumBlob)
                End If
            Next
            Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
            If pa IsNot Nothing Then
                com.Parameters.AddRange(pa)
            End If
            Dim entityType As Type = GetType(SmsRecord)
            For i As Integer = 1 To lastIndex
                pa(i - 1).Value = entityType.GetProperty(SmsRecord.fbv(i)).GetValue(entity, Nothing)
            Next
            If com.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function ExecuteDelete(ByVal key As Object, ByVal conn As Object) As Boolean
            Dim sql As String = ResourceStrings.ahak(17014) & CStr(key) & ResourceStrings.ahak(7784)
            Dim com As New MySqlCommand(sql, CType(conn, MySqlConnection))
            If com.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

    End Class
End Namespace
