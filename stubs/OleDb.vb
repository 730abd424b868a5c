' Stand-in for System.Data.OleDb with the Jet/ACE provider (the local Access database). Mono has no
' OLE DB: its OleDbConnection throws "OleDb is not implemented" and its finalizer then ends the
' process. These types, compiled into the program, take precedence over System.Data's. They hold only
' what the files call and hand the work to SQLite through Mono.Data.Sqlite:
' - the connection string's Data Source is the database file (a string without any "=" is taken as
'   the file itself); as with Jet, a missing file does not open; the Jet password is not checked;
' - parameters bind by position, as Jet binds them: each ? or @name in the SQL takes the next one;
' - Access SQL is translated: "select Top n ..." gets LIMIT n, LEFT(x, n) is a registered function.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Enum OleDbType
        BigInt = 20
        Binary = 128
        DBTimeStamp = 135
        [Decimal] = 14
        [Double] = 5
        VarChar = 200
    End Enum

    Public NotInheritable Class OleDbConnection
        Implements IDisposable

        Private ReadOnly _connectionString As String
        Friend Inner As SqliteConnection

        Public Sub New(connectionString As String)
            _connectionString = If(connectionString, "")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Dim file As String = DataSource(_connectionString)
            If file = "" OrElse Not IO.File.Exists(file) Then
                Throw New InvalidOperationException("Could not find file '" & file & "'.")
            End If
            AccessLeft.Register()
            Inner = New SqliteConnection("Data Source=" & file & ";Version=3;FailIfMissing=True")
            Inner.Open()
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Inner IsNot Nothing Then Inner.Dispose()
        End Sub

        Private Shared Function DataSource(connectionString As String) As String
            If Not connectionString.Contains("=") Then Return connectionString.Trim()
            For Each part As String In connectionString.Split(";"c)
                Dim pair As String() = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return pair(1).Trim().Trim(""""c)
                End If
            Next
            Return ""
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Public Value As Object
        Friend Inferred As Boolean
        Private ReadOnly _type As OleDbType

        ' Jet binds by position, so the name is not kept.
        Public Sub New(name As String, type As OleDbType)
            _type = type
        End Sub

        Friend Function SqliteValue() As Object
            If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
            If Inferred Then Return Value
            Select Case _type
                Case OleDbType.VarChar
                    Return CStr(Value)
                Case OleDbType.Decimal, OleDbType.Double
                    If IsNumeric(Value) Then Return CDbl(Value)
                Case OleDbType.BigInt
                    If IsNumeric(Value) Then Return CLng(Value)
            End Select
            Return Value
        End Function
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Sub AddRange(values As Array)
            For Each p As OleDbParameter In values
                Items.Add(p)
            Next
        End Sub

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            ' The value keeps its own type, as OLE DB infers the parameter type from it.
            Dim p As New OleDbParameter(name, OleDbType.VarChar) With {.Value = value, .Inferred = True}
            Items.Add(p)
            Return p
        End Function
    End Class

    Public NotInheritable Class OleDbCommand
        Implements IDisposable

        Public CommandText As String
        Public Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Build().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = Build()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' The SQLite command for this Access command: SQL translated, each placeholder renamed
        ''' @pN and bound to the Nth parameter. A parameter without a placeholder is not sent.
        ''' </summary>
        Friend Function Build() As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            If String.IsNullOrEmpty(CommandText) Then
                Throw New InvalidOperationException("Command text was not set for the command object.")
            End If
            Dim placeholders As Integer = 0
            Dim sql As String = AccessSql.Translate(CommandText, placeholders)
            If placeholders > Parameters.Items.Count Then
                Throw New InvalidOperationException("No value given for one or more required parameters.")
            End If
            Dim command As New SqliteCommand(sql, Connection.Inner)
            For i As Integer = 0 To placeholders - 1
                command.Parameters.AddWithValue("@p" & i, Parameters.Items(i).SqliteValue())
            Next
            Return command
        End Function
    End Class

    Public NotInheritable Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly _inner As SqliteDataReader

        Friend Sub New(inner As SqliteDataReader)
            _inner = inner
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Function GetValue(ordinal As Integer) As Object
            Return _inner.GetValue(ordinal)
        End Function

        Public Sub Close()
            _inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _inner.Dispose()
        End Sub
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        ''' <summary>
        ''' As a DbDataAdapter does, a closed connection is opened for the fill and closed after.
        ''' </summary>
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Dim wasClosed As Boolean = SelectCommand.Connection.State <> ConnectionState.Open
            If wasClosed Then SelectCommand.Connection.Open()
            Try
                Using adapter As New SqliteDataAdapter(SelectCommand.Build())
                    Return adapter.Fill(dataSet, srcTable)
                End Using
            Finally
                If wasClosed Then SelectCommand.Connection.Close()
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Access SQL to SQLite SQL, outside quoted text only.
    ''' </summary>
    Friend NotInheritable Class AccessSql
        Private Shared ReadOnly TopN As New Regex("^(\s*select\s+(?:distinct\s+)?)top\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Private Shared ReadOnly Token As New Regex("'(?:[^']|'')*'|""(?:[^""]|"""")*""|\?|@[\w]+|\bLEFT\s*\(", RegexOptions.IgnoreCase)

        Public Shared Function Translate(sql As String, ByRef placeholders As Integer) As String
            Dim count As Integer = 0
            Dim limit As String = Nothing
            Dim m As Match = TopN.Match(sql)
            If m.Success Then
                limit = m.Groups(2).Value
                sql = m.Groups(1).Value & sql.Substring(m.Length)
            End If
            sql = Token.Replace(sql, Function(t As Match) As String
                                         Dim text As String = t.Value
                                         If text.StartsWith("'") OrElse text.StartsWith("""") Then Return text
                                         If text.StartsWith("?") OrElse text.StartsWith("@") Then
                                             count += 1
                                             Return "@p" & (count - 1)
                                         End If
                                         Return AccessLeft.Name & "("
                                     End Function)
            If limit IsNot Nothing Then sql = sql.TrimEnd().TrimEnd(";"c) & " LIMIT " & limit
            placeholders = count
            Return sql
        End Function
    End Class

    ''' <summary>
    ''' Access LEFT(text, n): the first n characters. SQLite reads LEFT only as a join word.
    ''' </summary>
    <SqliteFunction(Name:="ACCESS_LEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class AccessLeft
        Inherits SqliteFunction

        Public Const Name As String = "ACCESS_LEFT"
        Private Shared _registered As Boolean

        Public Shared Sub Register()
            If Not _registered Then
                SqliteFunction.RegisterFunction(GetType(AccessLeft))
                _registered = True
            End If
        End Sub

        Public Overrides Function Invoke(args() As Object) As Object
            If args(0) Is Nothing OrElse IsDBNull(args(0)) Then Return DBNull.Value
            Return Microsoft.VisualBasic.Left(CStr(args(0)), CInt(args(1)))
        End Function
    End Class
End Namespace
