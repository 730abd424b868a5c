Imports System.Data.OleDb

Namespace DataAccess11
''' <summary>
''' Shared helpers for the elite, eliteCase, InspectNumber and Customsetup tables. Each method gets
''' its connection from App.AppStartup.Database.GetOleDbConnection and runs a single command on it.
''' No method here opens or closes that connection, and the class keeps no state of its own.
''' </summary>
Friend Class OleDbQueries


    '主题色 4个属性
    Public Shared Function QueryTable(ByVal sign As Object) As DataTable
        Dim result As DataTable
        Dim sql As String
        Dim tableName As String
        Dim conn As OleDbConnection
        conn = App.AppStartup.Database.GetOleDbConnection
        ' Single quotes in sign are doubled so the value stays inside the SQL literal; for
        ' example, O'Neil is sent as 'O''Neil'.
        sql = "select main_ys,ys1,ys2,ys3 from elite where sign='" & Replace(CStr(sign), "'", "''") & "'"
        ' The same empty name is used both to fill the DataSet and to look the table up again in
        ' FillDataTable.
        tableName = ""
        ' Any error is handled inside FillDataTable, so this method shows a message box and
        ' returns an empty table rather than throwing.
        result = FillDataTable(sql, tableName, conn)
        Return result
    End Function

    ''' <summary>
    ''' The connection cast happens before the Try, so a connection argument that is not an
    ''' OleDbConnection throws to the caller. Errors during the fill are shown with MsgBox and
    ''' answered with the new empty table. A failure therefore looks like a result with no columns,
    ''' and a query with no matches returns columns but zero rows.
    ''' </summary>
    Public Shared Function FillDataTable(ByVal sqlText As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        Dim adapter As OleDbDataAdapter
        Dim resultSet As New DataSet()
        Dim table As DataTable
        Dim sql As String
        Dim command As OleDbCommand
        table = New DataTable
        sql = CStr(sqlText)
        command = New OleDbCommand(sql, CType(connection, OleDbConnection))

        Try
            adapter = New OleDbDataAdapter()
            adapter.SelectCommand = command
            adapter.Fill(resultSet, CStr(tableName))
            ' The table is fetched by the same name that was passed to Fill, so both lookups must
            ' use one name.
            table = resultSet.Tables(CStr(tableName))
            Return table
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return table
        End Try
    End Function


    ''' <summary>
    ''' This checks eliteCase, not elite. Only whether a first row can be read matters; the row's
    ''' contents are never read.
    ''' </summary>
    Public Shared Function ExistsRecord(ByVal sign As Object) As Boolean
        Dim conn As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim found As Boolean

        conn = App.AppStartup.Database.GetOleDbConnection
        sql = "select * from eliteCase where sign='" & Replace(CStr(sign), "'", "''") & "'"

        command = New OleDbCommand(sql, conn)
        reader = command.ExecuteReader
        ' Both branches close the reader before returning. An exception from ExecuteReader or Read
        ' still propagates to the caller.
        found = reader.Read
        If found Then
            reader.Close()
            Return True
        End If

        reader.Close()
        Return False

    End Function
    ''' <summary>
    ''' Columns are read by ordinal from select *, so fields 0 to 11 depend on the physical column
    ''' order of elite. With no matching row, the caller gets a freshly constructed StateMachine
    ''' holding default values.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal sign As Object) As Effects.StateMachine
        Dim conn As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim found As Boolean

        '新建 StateMachine 变量
        Dim record As New Effects.StateMachine
        conn = App.AppStartup.Database.GetOleDbConnection
        sql = "select * from elite where sign='" & Replace(CStr(sign), "'", "''") & "'"
        command = New OleDbCommand(sql, conn)
        reader = command.ExecuteReader
        Try
        found = reader.Read
        If found Then
            ' CLng, CStr and CDbl throw on a DBNull column. The Finally block still closes the
            ' reader, and the exception then reaches the caller.
            record.Ticks = CLng(reader.GetValue(0))
            record.Label = CStr(reader.GetValue(1))
            record.Title = CStr(reader.GetValue(2))
            record.Prefix = CStr(reader.GetValue(3))
            record.Suffix = CStr(reader.GetValue(4))
            record.Notes = CStr(reader.GetValue(5))
            record.Summary = CStr(reader.GetValue(6))
            record.Ratio = CDbl(reader.GetValue(7))
            record.Caption = CStr(reader.GetValue(8))
            record.Weight = CDbl(reader.GetValue(9))
            record.Scale = CDbl(reader.GetValue(10))
            record.Footer = CStr(reader.GetValue(11))
        End If
        Finally
            reader.Close()
        End Try
        Return record

    End Function
    ''' <summary>
    ''' Only the first matching InspectNumber row is used. Both a missing row and a failed
    ''' conversion, such as a DBNull kzjs, yield the text "0".
    ''' </summary>
    Public Shared Function ReadStringValue(ByVal sign As Object) As String
        Dim conn As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim found As Boolean
        Dim value As String

        conn = App.AppStartup.Database.GetOleDbConnection
        sql = "select kzjs from InspectNumber where sign='" & Replace(CStr(sign), "'", "''") & "'"
        command = New OleDbCommand(sql, conn)
        reader = command.ExecuteReader
        found = reader.Read
        If found Then
            Try
                value = CStr(reader.GetValue(0))
            Catch
                value = "0"
            End Try
            reader.Close()
        Else
            value = "0"
            reader.Close()
        End If
        Return value
    End Function
    ''' <summary>
    ''' This works like ReadStringValue, but with select * it returns whatever column comes first in
    ''' InspectNumber. That is not necessarily kzjs.
    ''' </summary>
    Public Shared Function ReadFirstString(ByVal sign As Object) As String
        Dim conn As OleDbConnection
        Dim sql As String
        Dim command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim found As Boolean
        Dim value As String
        conn = App.AppStartup.Database.GetOleDbConnection
        sql = "select * from InspectNumber where sign='" & Replace(CStr(sign), "'", "''") & "'"
        command = New OleDbCommand(sql, conn)
        reader = command.ExecuteReader
        found = reader.Read
        If found Then
            Try
                value = CStr(reader.GetValue(0))
            Catch
                value = "0"
            End Try
            reader.Close()
        Else
            value = "0"
            reader.Close()
        End If
        Return value

    End Function

    '主题色添加
    Public Shared Function InsertRecord(ByVal record As Object) As Boolean
        ' OleDb binds ? placeholders by position, not by parameter name. The names in this array
        ' are only labels, and the first six entries meet the six placeholders in main_ys, ys1,
        ' ys2, ys3, sign, spub order.
        Dim parameters As OleDbParameter()

        Dim sql As String
        Dim conn As OleDbConnection
        Dim command As OleDbCommand
        sql = "insert into elite (main_ys,ys1,ys2,ys3,sign,spub) values(?,?,?,?,?,?)"
        parameters = {New OleDbParameter("ys0", OleDbType.VarChar),
              New OleDbParameter("ys1", OleDbType.VarChar),
              New OleDbParameter("ys2", OleDbType.VarChar),
              New OleDbParameter("ys3", OleDbType.VarChar),
              New OleDbParameter("sign", OleDbType.VarChar),
              New OleDbParameter("spub", OleDbType.VarChar),
              New OleDbParameter("deviProportion", OleDbType.Decimal),
              New OleDbParameter("AugmentedServers", OleDbType.VarChar),
              New OleDbParameter("addSurcharge", OleDbType.Decimal),
              New OleDbParameter("fullCut", OleDbType.Decimal),
              New OleDbParameter("signature", OleDbType.VarChar)}
        conn = App.AppStartup.Database.GetOleDbConnection
        command = New OleDbCommand(sql, conn)

        ' parameters was just assigned an array literal, so this branch always runs.
        Dim hasParameters As Boolean = (parameters IsNot Nothing)
        If hasParameters Then
            command.Parameters.AddRange(parameters)
        End If
        ' Each CType recasts record. A record that is not a StateMachine throws
        ' InvalidCastException here, before any SQL runs.
        parameters(0).Value = CType(record, Effects.StateMachine).Label
        parameters(1).Value = CType(record, Effects.StateMachine).Title
        parameters(2).Value = CType(record, Effects.StateMachine).Prefix
        parameters(3).Value = CType(record, Effects.StateMachine).Suffix
        parameters(4).Value = CType(record, Effects.StateMachine).Notes
        parameters(5).Value = CType(record, Effects.StateMachine).Summary
        parameters(6).Value = CType(record, Effects.StateMachine).Ratio
        parameters(7).Value = CType(record, Effects.StateMachine).Caption
        parameters(8).Value = CType(record, Effects.StateMachine).Weight
        parameters(9).Value = CType(record, Effects.StateMachine).Scale
        parameters(10).Value = CType(record, Effects.StateMachine).Footer

        ' ExecuteNonQuery reports affected rows. The Integer 1 or 0 is converted to True or False
        ' for the Boolean return type, and exceptions propagate.
        If command.ExecuteNonQuery > 0 Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Values must follow the placeholder order in the SQL text, not the property order used
    ''' elsewhere. Here Caption, Weight, Scale and Ratio fill AugmentedServers, addSurcharge,
    ''' fullCut and deviProportion. The last placeholder, which matches the row by sign, is filled
    ''' from Notes.
    ''' </summary>
    Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
        Dim parameters As OleDbParameter()
        Dim sql As String
        Dim conn As OleDbConnection
        Dim command As OleDbCommand

        Dim hasParameters As Boolean

        sql = "update elite set ys0=?,ys1=?,ys2=?,ys3=?,AugmentedServers=?,addSurcharge=?,fullCut=?,deviProportion=?,signature=? where sign=?"
        parameters = {New OleDbParameter("ys0", OleDbType.VarChar),
              New OleDbParameter("ys1", OleDbType.VarChar),
              New OleDbParameter("ys2", OleDbType.VarChar),
              New OleDbParameter("ys3", OleDbType.VarChar),
              New OleDbParameter("AugmentedServers", OleDbType.VarChar),
              New OleDbParameter("addSurcharge", OleDbType.Decimal),
              New OleDbParameter("fullCut", OleDbType.Decimal),
              New OleDbParameter("deviProportion", OleDbType.Decimal),
              New OleDbParameter("signature", OleDbType.VarChar),
              New OleDbParameter("sign", OleDbType.VarChar)}
        conn = App.AppStartup.Database.GetOleDbConnection
        command = New OleDbCommand(sql, conn)

        hasParameters = (parameters IsNot Nothing)
        If hasParameters Then
            command.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = CType(record, Effects.StateMachine).Label
        parameters(1).Value = CType(record, Effects.StateMachine).Title
        parameters(2).Value = CType(record, Effects.StateMachine).Prefix
        parameters(3).Value = CType(record, Effects.StateMachine).Suffix
        parameters(4).Value = CType(record, Effects.StateMachine).Caption
        parameters(5).Value = CType(record, Effects.StateMachine).Weight
        parameters(6).Value = CType(record, Effects.StateMachine).Scale
        parameters(7).Value = CType(record, Effects.StateMachine).Ratio
        parameters(8).Value = CType(record, Effects.StateMachine).Footer
        parameters(9).Value = CType(record, Effects.StateMachine).Notes

        If command.ExecuteNonQuery > 0 Then
            Return 1
        Else
            Return 0
        End If


    End Function


    Public Shared Function UpdateAmounts(ByVal record As Object) As Boolean
        Dim parameters As OleDbParameter()
        Dim sql As String
        Dim conn As OleDbConnection
        Dim command As OleDbCommand

        ' Ticks is appended directly after the last placeholder. With Ticks = 42, the text becomes
        ' "update elite set header=?,islivehtm=? where sign=?42".
        Dim sqlText = "update elite set header=?,islivehtm=? where sign=?" & CType(record, Effects.StateMachine).Ticks.ToString()
        ' A string concatenation never yields Nothing, so this line leaves sqlText unchanged.
        If sqlText Is Nothing Then sqlText = ""
        sql = sqlText
        parameters = {New OleDbParameter("deviProportion", OleDbType.Decimal),
      New OleDbParameter("addSurcharge", OleDbType.Decimal),
      New OleDbParameter("fullCut", OleDbType.Decimal)}
        conn = App.AppStartup.Database.GetOleDbConnection
        command = New OleDbCommand(sql, conn)

        Dim hasParameters As Boolean = (parameters IsNot Nothing)
        If hasParameters Then
            command.Parameters.AddRange(parameters)
        End If

        ' Binding is positional, so Ratio fills header, Weight fills islivehtm and Scale fills the
        ' sign placeholder. The Decimal labels on the parameters do not change that.
        parameters(0).Value = CType(record, Effects.StateMachine).Ratio
        parameters(1).Value = CType(record, Effects.StateMachine).Weight
        parameters(2).Value = CType(record, Effects.StateMachine).Scale

        If command.ExecuteNonQuery > 0 Then
            Return 1
        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' This runs an UPDATE of the length column, not a DELETE. No parameters are added to the
    ''' command.
    ''' </summary>
    Public Shared Function DeleteRecord(ByVal sign As Object) As Boolean
        Dim sql As String
        Dim conn As OleDbConnection
        Dim command As OleDbCommand


        ' The quote-doubled sign is appended after the placeholder with a trailing quote. For
        ' example, a'b produces "update elite set length=? where sign=?a''b'".
        sql = "update elite set length=? where sign=?" & Replace(CStr(sign), "'", "''") & "'"
        conn = App.AppStartup.Database.GetOleDbConnection
        command = New OleDbCommand(sql, conn)


        If command.ExecuteNonQuery > 0 Then
            Return 1
        Else
            Return 0
        End If

    End Function


    ''' <summary>
    ''' This runs a SELECT on Customsetup, with id bound to its only placeholder by position. It
    ''' returns True only when ExecuteNonQuery reports a count above zero.
    ''' </summary>
    Public Shared Function DeleteById(ByVal id As Object) As Boolean
        Dim sql As String
        Dim conn As OleDbConnection
        Dim command As OleDbCommand
        Dim sqlText = "select LanMuPeiZhi from Customsetup where sign=?"
        ' sqlText is a string literal here, so this check never changes it.
        If sqlText Is Nothing Then sqlText = ""
        sql = sqlText

        conn = App.AppStartup.Database.GetOleDbConnection
        command = New OleDbCommand(sql, conn)
        command.Parameters.AddWithValue("sign", id)



        If command.ExecuteNonQuery > 0 Then
            Return 1
        Else
            Return 0
        End If

    End Function



End Class
End Namespace
