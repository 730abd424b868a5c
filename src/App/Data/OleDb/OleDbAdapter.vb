' Wraps a single OLE DB connection. BuildConnectionString stores a data source and password and
' composes a connection string by placing them between three resource strings. TryOpen and
' TryOpenWith dispose any previous connection, create a new one and report whether it opened. The
' two state checks read the shared Connection field afterwards. BuildConnectionString must run
' before TryOpen, which uses only the stored string.
Imports Resources2

Namespace App.Data.OleDb
#Region "OLE DB数据库配置"

    ''' <summary>
    ''' OLE DB数据库连接
    ''' </summary>
    ''' <remarks></remarks>
    Partial Friend Class OleDbAdapter
        ''' <summary>
        ''' Holds the connection most recently created by TryOpen or TryOpenWith, and stays Nothing
        ''' until one of them runs. It is declared without a type, so it is Object and every use
        ''' casts it. DatabaseGateway.GetOleDbConnection reads it directly.
        ''' </summary>
        Public Connection
        Private _dataSource
        Private _password
        Private _oleDbConnectionString

        ''构造方法
        Public Sub New()
            RegisterInstance(Me)
        End Sub

        ''' <summary>
        ''' 写入配置
        ''' </summary>
        ''' <param name="dataSource"></param>
        ''' <param name="password"></param>
        ''' <remarks></remarks>
        Public Sub BuildConnectionString(dataSource As String, password As String)
            _dataSource = dataSource
            _password = password
            _oleDbConnectionString = ResourceStrings.GetString(49078) & CStr(_dataSource) & ResourceStrings.GetString(49172) & CStr(_password) & ResourceStrings.GetString(7784)
        End Sub

        Public Function TryOpen() As Boolean
            ' The old connection is disposed before being replaced, so repeated calls do not leave
            ' earlier connections open.
            If Connection IsNot Nothing Then DirectCast(Connection, System.Data.OleDb.OleDbConnection).Dispose()
            Connection = New System.Data.OleDb.OleDbConnection(CStr(_oleDbConnectionString))
            Dim result As Boolean
            Try
                DirectCast(Connection, System.Data.OleDb.OleDbConnection).Open()
                result = True
            Catch ex As Exception
                ' Any failure from Open is turned into False. The unopened connection still stays
                ' in Connection.
                result = False
            End Try
            Return result
        End Function

        ''' <summary>
        ''' 验证OLE DB连接正确
        ''' </summary>
        ''' <param name="dataSource"></param>
        ''' <param name="password"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function TryOpenWith(dataSource As String, password As String) As Boolean
            Dim str As String = ""
            ' Builds the same layout as BuildConnectionString but leaves the stored fields
            ' untouched, so a later TryOpen still uses the earlier configured string.
            str = ResourceStrings.GetString(49078) & dataSource & ResourceStrings.GetString(49172) & password & ResourceStrings.GetString(7784)
            If Connection IsNot Nothing Then DirectCast(Connection, System.Data.OleDb.OleDbConnection).Dispose()
            Connection = New System.Data.OleDb.OleDbConnection(str)
            Dim result As Boolean
            Try
                DirectCast(Connection, System.Data.OleDb.OleDbConnection).Open()
                result = True
            Catch ex As Exception
                result = False
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Despite only checking state, this closes an open connection before returning True. After
        ''' a True result the connection is closed, and IsConnectionOpen then returns False.
        ''' </summary>
        Public Function IsConnected() As Boolean
            Dim result As Boolean
            Dim hasConnection As Boolean = Connection IsNot Nothing
            If hasConnection Then
                Dim isOpen As Boolean = DirectCast(Connection, System.Data.OleDb.OleDbConnection).State = ConnectionState.Open
                If isOpen Then
                    DirectCast(Connection, System.Data.OleDb.OleDbConnection).Close()
                    result = True
                Else
                    result = False
                End If
            Else
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Read-only counterpart of IsConnected: it returns True only when Connection exists and is
        ''' Open, and it never changes the connection.
        ''' </summary>
        Public Function IsConnectionOpen() As Boolean
            Dim result As Boolean
            Dim hasConnection As Boolean = Connection IsNot Nothing
            If hasConnection Then
                Dim isOpen As Boolean = DirectCast(Connection, System.Data.OleDb.OleDbConnection).State = ConnectionState.Open
                If isOpen Then
                    result = True
                Else
                    result = False
                End If
            Else
                result = False
            End If
            Return result
        End Function
    End Class
#End Region
End Namespace
