Imports System.Data.OleDb

Namespace DataAccess14
Class RecordRepository


    ''' <summary>
    ''' Fills the caller's array through ByRef, growing it by one slot per row read. Slot 0 is never
    ''' assigned, so the first row lands at index 1 and three rows give an upper bound of 3. Returns
    ''' False with the array untouched when the query yields no rows.
    ''' </summary>
    Public Shared Function LoadRecords(ByRef o_Model As gq.ColumnRecord(), condition As Object) As Boolean

        Dim result As Boolean

        Dim ocn As OleDbConnection = CType(App.AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection


        ' The condition text is appended straight after the table name, so it must supply its own
        ' leading space and clause.
        Dim sql As String = "select * from db_user" & Replace(CStr(condition), "'", "''") & "'"

        Dim cmd As OleDbCommand = New OleDbCommand(sql, ocn)

        Dim reader As OleDbDataReader = cmd.ExecuteReader
        Try

        ' Long counter; each ReDim Preserve copies the array, so a large result set costs one copy
        ' per row.
        Dim i As Long = 0
        If reader.HasRows Then
            While reader.Read

                i = i + 1

                ReDim Preserve o_Model(i)
                o_Model(i) = New gq.ColumnRecord

                ' Read by ordinal, so the first four columns of db_user must be in this order:
                ' name, discount, phone number, birth month.
                o_Model(i).MemberName = reader.GetValue(0)
                o_Model(i).Discount = reader.GetValue(1)
                o_Model(i).PhoneNo = reader.GetValue(2)
                o_Model(i).BirthMonth = reader.GetValue(3)

            End While

            reader.Close()
            result = True
        Else
            reader.Close()
            result = False
        End If
        Finally
            reader.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Both arguments must be DateTimePicker controls, or the CType casts throw
    ''' InvalidCastException before any query runs.
    ''' </summary>
    Public Shared Function QueryByDateRange(d1 As Object, d2 As Object) As DataTable

        Dim cn As OleDbConnection
        cn = CType(App.AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection

        ' The two bounds are inclusive and bind to the ? markers in order: d1 first, then d2.
        Dim sql As String = "select a1.*,a2.item_name " & _
                            "from db_sales_retail a1,cost_item a2 " & _
                            "where a1.item_id=a2.item_id and timestamp >=? and timestamp <=?"

        Dim C1 As String = "a1"

        ' Value.Date drops the time of day, so each bound is that date at 00:00:00.
        Dim dt As DataTable = FillTable(sql, C1, cn, CType(d1, DateTimePicker).Value.Date, CType(d2, DateTimePicker).Value.Date)

        Return dt
    End Function

    ''' <summary>
    ''' Looks up the sales lines of one invoice, joined to their item names, as a table named a1.
    ''' </summary>
    Public Shared Function QueryTable(d1 As Object) As DataTable

        Dim C1 As String = "a1"
        Dim cn As OleDbConnection

        Dim dt As DataTable

        cn = CType(App.AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection

        Dim sql As String = "select a1.*,a2.item_name " & _
                            "from db_sales_retail a1,cost_item a2 " & _
                            "where a1.item_id=a2.item_id and invoice_no=?"


        dt = FillTable(sql, C1, cn, d1)

        Return dt
    End Function

    ''' <summary>
    ''' Runs the SQL unparameterised on the given connection and returns the result table named by
    ''' C1.
    ''' </summary>
    Public Shared Function FillTable(sql As Object, C1 As Object, C2 As Object) As DataTable

        Dim tuser As String
        ' sql is converted to String by implicit conversion, so a non-string argument that cannot
        ' convert throws before the Try.
        tuser = sql

        Dim adp = New OleDb.OleDbDataAdapter()
        Dim cmd = New OleDb.OleDbCommand(tuser, C2)
        Dim dt As New System.Data.DataTable
        Dim ds As New DataSet

        adp.SelectCommand = cmd

        Try
            adp.Fill(ds, CStr(C1))

            dt = ds.Tables(CStr(C1))

            ' On success this is the table Fill created under the name C1 inside ds.
            Return dt
        Catch ex As Exception

            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly)
            ' dt is still the fresh empty DataTable from the declaration, so callers get an empty
            ' table, not Nothing, after the error box.
            Return dt
        End Try

    End Function

    ''' <summary>
    ''' Parameterised overload used by the query methods here; values are bound in the order given.
    ''' </summary>
    Private Shared Function FillTable(sql As Object, C1 As Object, C2 As Object, ParamArray values() As Object) As DataTable

        Dim adp = New OleDb.OleDbDataAdapter()
        Dim cmd = New OleDb.OleDbCommand(CStr(sql), CType(C2, OleDbConnection))
        For Each value As Object In values
            ' OleDb binds parameters by position, not name, so the n-th value fills the n-th ? in
            ' the SQL.
            cmd.Parameters.AddWithValue("?", value)
        Next
        Dim dt As New System.Data.DataTable
        Dim ds As New DataSet

        adp.SelectCommand = cmd

        Try
            adp.Fill(ds, CStr(C1))

            dt = ds.Tables(CStr(C1))

            Return dt
        Catch ex As Exception

            MsgBox(ex.ToString(), MsgBoxStyle.OkOnly)
            Return dt
        End Try

    End Function

    ''' <summary>
    ''' Returns True when at least one row in db_problem_reason has exactly this reason; only the
    ''' first row is read.
    ''' </summary>
    Public Shared Function RecordExists(reason As Object) As Boolean

        Dim cn As OleDbConnection

        cn = CType(App.AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection

        Dim sql As String = "select * from db_problem_reason where reason=?"

        Dim cmd As OleDbCommand = New OleDbCommand(sql, cn)
        cmd.Parameters.AddWithValue("@reason", reason)
        Dim reader As OleDbDataReader = cmd.ExecuteReader

        If reader.Read Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns a blank ColumnRecord, never Nothing, when no card matches, so callers must check its
    ''' fields to tell a miss from a hit.
    ''' </summary>
    Public Shared Function LoadRecord(VIPcarno As Object) As gq.ColumnRecord

        Dim result As New gq.ColumnRecord

        Dim cn As OleDbConnection

        cn = CType(App.AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection

        Dim sql As String = "select * from db_vipcard_info where vipcardno=?"

        Dim cmd As OleDbCommand = New OleDbCommand(sql, cn)
        cmd.Parameters.AddWithValue("@vipcardno", VIPcarno)
        Dim reader As OleDbDataReader = cmd.ExecuteReader

        If reader.Read Then

            ' select * is read by ordinal, so these 13 assignments depend on the table's column
            ' order staying as listed here.
            result.Id = reader.GetValue(0)
            result.CardNo = reader.GetValue(1)
            result.MemberName = reader.GetValue(2)
            result.IdCardNumber = reader.GetValue(3)
            result.Telephone = reader.GetValue(4)
            result.BornDay = reader.GetValue(5)
            result.Memo = reader.GetValue(6)
            result.Discount = reader.GetValue(7)
            result.DatabaseId = reader.GetValue(8)
            result.PhoneNo = reader.GetValue(9)
            result.BirthMonth = reader.GetValue(10)
            result.BirthYear = reader.GetValue(11)
            result.Balance = reader.GetValue(12)
            reader.Close()


        Else
            reader.Close()

        End If

        Return result
    End Function

    ''' <summary>
    ''' Inserts one card row from a ColumnRecord; Id is not in the column list, so it is never
    ''' written here.
    ''' </summary>
    Public Shared Function SaveNewRecord(sj As Object) As Boolean

        Dim sql As String = "insert into db_vipcard_info (vipcardno,vipname,idcardnumber,telephone,bornday,vipmemo,vipdiscount,database_id,phoneno,birthmonth,birthyear,balance) "
        sql = sql & "values(@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8,@v9,@v10,@v11,@v12)"

        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection = CType(App.AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection

        ' The array is sized 0 to 11 for the twelve placeholders.
        Dim tk(11) As OleDb.OleDbParameter
        tk(0) = New OleDb.OleDbParameter("@v1", OleDb.OleDbType.VarChar)
        tk(1) = New OleDb.OleDbParameter("@v2", OleDb.OleDbType.VarChar)
        tk(2) = New System.Data.OleDb.OleDbParameter("@v3", OleDb.OleDbType.VarChar)
        tk(3) = New System.Data.OleDb.OleDbParameter("@v4", OleDb.OleDbType.VarChar)

        tk(4) = New System.Data.OleDb.OleDbParameter("@v5", OleDb.OleDbType.VarChar)
        tk(5) = New System.Data.OleDb.OleDbParameter("@v6", OleDb.OleDbType.VarChar)
        tk(6) = New System.Data.OleDb.OleDbParameter("@v7", OleDb.OleDbType.Decimal)
        tk(7) = New System.Data.OleDb.OleDbParameter("@v8", OleDb.OleDbType.VarChar)
        tk(8) = New System.Data.OleDb.OleDbParameter("@v9", OleDb.OleDbType.Decimal)
        tk(9) = New System.Data.OleDb.OleDbParameter("@v10", OleDb.OleDbType.Decimal)
        tk(10) = New System.Data.OleDb.OleDbParameter("@v11", OleDb.OleDbType.Decimal)
        tk(11) = New System.Data.OleDb.OleDbParameter("@v12", OleDb.OleDbType.Decimal)


        ' The value order must follow the column list, because OleDb ignores the @v names and
        ' binds by position: tk(0) fills vipcardno and tk(11) fills balance.
        tk(0).Value = CType(sj, gq.ColumnRecord).CardNo
        tk(1).Value = CType(sj, gq.ColumnRecord).MemberName
        tk(2).Value = CType(sj, gq.ColumnRecord).IdCardNumber
        tk(3).Value = CType(sj, gq.ColumnRecord).Telephone

        tk(4).Value = CType(sj, gq.ColumnRecord).BornDay
        tk(5).Value = CType(sj, gq.ColumnRecord).Memo
        tk(6).Value = CType(sj, gq.ColumnRecord).Discount
        tk(7).Value = CType(sj, gq.ColumnRecord).DatabaseId
        tk(8).Value = CType(sj, gq.ColumnRecord).PhoneNo
        tk(9).Value = CType(sj, gq.ColumnRecord).BirthMonth
        tk(10).Value = CType(sj, gq.ColumnRecord).BirthYear
        tk(11).Value = CType(sj, gq.ColumnRecord).Balance

        cmd = New OleDbCommand(sql, cn)
        If tk IsNot Nothing Then
            cmd.Parameters.AddRange(tk)
        End If
        Dim rownum As Integer = cmd.ExecuteNonQuery

        ' True once ExecuteNonQuery reports a row inserted.
        If rownum > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Updates every stored field of the card whose vipcardno equals CardNo; the card number itself
    ''' is only the key and is not changed.
    ''' </summary>
    Public Shared Function SaveExistingRecord(sj As Object) As Boolean

        Dim sql As String = "update db_vipcard_info set vipname=@v2,idcardnumber=@v3,telephone=@v4,bornday=@v5,vipmemo=@v6,vipdiscount=@v7,database_id=@v8,phoneno=@v9,birthmonth=@v10,birthyear=@v11,balance=@v12 where vipcardno=@v1"

        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection


        ' Ordered to match the placeholders as they appear in the statement, not by their numbers:
        ' @v2 to @v12 come first in the SET list and @v1 last in the WHERE clause.
        Dim tk(11) As OleDb.OleDbParameter
        tk(0) = New OleDb.OleDbParameter("@v2", OleDb.OleDbType.VarChar)
        tk(1) = New System.Data.OleDb.OleDbParameter("@v3", OleDb.OleDbType.VarChar)
        tk(2) = New System.Data.OleDb.OleDbParameter("@v4", OleDb.OleDbType.VarChar)
        tk(3) = New System.Data.OleDb.OleDbParameter("@v5", OleDb.OleDbType.VarChar)

        tk(4) = New System.Data.OleDb.OleDbParameter("@v6", OleDb.OleDbType.VarChar)
        tk(5) = New System.Data.OleDb.OleDbParameter("@v7", OleDb.OleDbType.Decimal)
        tk(6) = New System.Data.OleDb.OleDbParameter("@v8", OleDb.OleDbType.VarChar)
        tk(7) = New System.Data.OleDb.OleDbParameter("@v9", OleDb.OleDbType.Decimal)
        tk(8) = New System.Data.OleDb.OleDbParameter("@v10", OleDb.OleDbType.Decimal)
        tk(9) = New System.Data.OleDb.OleDbParameter("@v11", OleDb.OleDbType.Decimal)
        tk(10) = New System.Data.OleDb.OleDbParameter("@v12", OleDb.OleDbType.Decimal)
        tk(11) = New OleDb.OleDbParameter("@v1", OleDb.OleDbType.VarChar)


        tk(0).Value = CType(sj, gq.ColumnRecord).MemberName
        tk(1).Value = CType(sj, gq.ColumnRecord).IdCardNumber
        tk(2).Value = CType(sj, gq.ColumnRecord).Telephone
        tk(3).Value = CType(sj, gq.ColumnRecord).BornDay

        tk(4).Value = CType(sj, gq.ColumnRecord).Memo
        tk(5).Value = CType(sj, gq.ColumnRecord).Discount
        tk(6).Value = CType(sj, gq.ColumnRecord).DatabaseId
        tk(7).Value = CType(sj, gq.ColumnRecord).PhoneNo
        tk(8).Value = CType(sj, gq.ColumnRecord).BirthMonth
        tk(9).Value = CType(sj, gq.ColumnRecord).BirthYear
        tk(10).Value = CType(sj, gq.ColumnRecord).Balance
        ' CardNo goes last because the WHERE placeholder is the twelfth marker; putting it first
        ' would shift every value into the wrong column.
        tk(11).Value = CType(sj, gq.ColumnRecord).CardNo

        cn = CType(App.AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection

        cmd = New OleDbCommand(sql, cn)
        If tk IsNot Nothing Then
            cmd.Parameters.AddRange(tk)
        End If
        Dim rownum As Integer = cmd.ExecuteNonQuery

        ' False when no card has that number, since zero rows are affected.
        Return rownum > 0

    End Function

    ''' <summary>
    ''' Marks the row inactive by setting isactive to 0 rather than removing it, and matches on the
    ''' id column, not the card number.
    ''' </summary>
    Public Shared Function DeleteRecord(ByVal vipno As Object) As Boolean

        Dim cn As OleDbConnection

        cn = CType(App.AppStartup.Database, App.Data2.DatabaseGateway).GetOleDbConnection

        Dim sql As String = "update db_vipcard_info set isactive=0 where id=?"

        Dim cmd As OleDbCommand = New OleDbCommand(sql, cn)
        cmd.Parameters.AddWithValue("@id", vipno)
        Dim rownum As Integer = cmd.ExecuteNonQuery

        ' True when some row had that id.
        Return rownum > 0

    End Function


End Class
End Namespace
