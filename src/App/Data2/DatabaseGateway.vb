' Routes database work to one of three connection managers, chosen by the number stored at
' construction. The value 1 selects SqlConnectionManager, 2 selects MySqlConnectionManager and 3
' selects OleDbAdapter; any other value makes every method return False or Nothing. Connection
' settings reach the chosen manager either from resource strings in BuildConnectionStrings or from
' an INI file in TryApplySettings. TryConnect and IsProviderOpen then open a connection,
' CanConnect and IsAvailable check it, and the getters return the underlying connection only for
' the matching type. Configuration has to happen before any open call.
Imports LegacyIni
Imports Resources2
Imports App.Data.OleDb
Imports App.MySqlData
Imports App.SqlServerData
Imports MySql.Data.MySqlClient

Namespace App.Data2
    Partial Friend Class DatabaseGateway
        Private _sqlConnection
        Private _mysqlConnection
        Private _oleDbConnection
        Private _accessConnection
        Private _msAccessConnection
        Private _reservedConnection
        ''' <summary>
        ''' Set once in the constructor and compared against 1, 2 and 3 by every routing method. For
        ''' example, with 2, TryConnect calls MySql.TryOpen and GetSqlServerConnection returns
        ''' Nothing.
        ''' </summary>
        Private _commandDBType As Long
        Public SqlServer
        Public MySql
        Public OleDb

        ''' <summary>
        ''' 构造函数
        ''' </summary>
        ''' <param name="commandDBType">读数据库类型</param>
        ''' <remarks></remarks>
        Public Sub New(Optional commandDBType As ek.SessionKinds.SessionKind = ek.SessionKinds.SessionKind.SQLSERVER)
            RegisterInstance(Me)
            ' The five fields start as empty strings, so they hold strings even before any
            ' configuration method runs.
            _sqlConnection = ""
            _mysqlConnection = ""
            _oleDbConnection = ""
            _accessConnection = ""
            _msAccessConnection = ""
            ' All three managers are created whatever the type, so each routing branch always has
            ' an object to cast.
            SqlServer = New SqlConnectionManager()
            MySql = New MySqlConnectionManager()
            OleDb = New OleDbAdapter()
            ' The enum argument is stored by its numeric value, and that number is what the Select
            ' Case statements compare.
            _commandDBType = commandDBType
        End Sub

        ''' <summary>
        ''' The base strings are set first and decrypted with key 20038 after. All five go to
        ''' the MySql manager whatever _commandDBType holds.
        ''' </summary>
        Public Sub BuildConnectionStrings()
            _sqlConnection = ResourceStrings.GetString(47958)
            _mysqlConnection = ResourceStrings.GetString(48378)
            _oleDbConnection = ResourceStrings.GetString(48510)
            _accessConnection = ResourceStrings.GetString(48674)
            _msAccessConnection = ResourceStrings.GetString(48870)
            _sqlConnection = AppStartup.dvb(_sqlConnection, ResourceStrings.GetString(20038))
            _mysqlConnection = AppStartup.dvb(_mysqlConnection, ResourceStrings.GetString(20038))
            _oleDbConnection = AppStartup.dvb(_oleDbConnection, ResourceStrings.GetString(20038))
            _msAccessConnection = AppStartup.dvb(_msAccessConnection, ResourceStrings.GetString(20038))
            _accessConnection = AppStartup.dvb(_accessConnection, ResourceStrings.GetString(20038))
            ' The five values are passed positionally in the order sql, mysql, oledb, access,
            ' msAccess, the same order TryApplySettings uses.
            DirectCast(MySql, MySqlConnectionManager).ConfigureConnection(CStr(_sqlConnection), CStr(_mysqlConnection), CStr(_oleDbConnection), CStr(_accessConnection), CStr(_msAccessConnection))
        End Sub

        Public Function TryApplySettings(configPath As Object) As Boolean
            Dim result As Boolean
            ' When AppStartup.IsLargeFile is False for the path, nothing is read, no manager is
            ' configured and the result is False.
            Dim skip As Boolean = Not AppStartup.IsLargeFile(CStr(configPath))
            If skip Then
                result = False
            Else
                Select Case _commandDBType
                    Case 1
                        ' Every key is read from the section named by resource 37142. A missing
                        ' key yields the default of an empty string.
                        _sqlConnection = IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(47854), "")
                        _mysqlConnection = IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(49066), "")
                        _oleDbConnection = IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(47876), "")
                        _msAccessConnection = IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(47034), "")
                        ' Only this value is decrypted with key 20038; the other four are
                        ' passed on exactly as read.
                        _accessConnection = AppStartup.dvb(IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(47910), ""), ResourceStrings.GetString(20038))
                        ' The value read from key 47910 is placed in the fourth, access, position.
                        DirectCast(SqlServer, SqlConnectionManager).ConfigureConnection(CStr(_sqlConnection), CStr(_mysqlConnection), CStr(_oleDbConnection), CStr(_accessConnection), CStr(_msAccessConnection))
                        result = True
                    Case 2
                        ' Reads the same five keys as case 1; the only difference is that the
                        ' MySql manager receives them.
                        _sqlConnection = IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(47854), "")
                        _mysqlConnection = IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(49066), "")
                        _oleDbConnection = IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(47876), "")
                        _msAccessConnection = IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(47034), "")
                        _accessConnection = AppStartup.dvb(IniFileApi.GetIni(CStr(configPath), ResourceStrings.GetString(37142), ResourceStrings.GetString(47910), ""), ResourceStrings.GetString(20038))
                        DirectCast(MySql, MySqlConnectionManager).ConfigureConnection(CStr(_sqlConnection), CStr(_mysqlConnection), CStr(_oleDbConnection), CStr(_accessConnection), CStr(_msAccessConnection))
                        result = True
                    Case 3
                        ' The INI file is not read for OLE DB. The data source is the application
                        ' startup folder followed by resource 7526, and the password is resource
                        ' 37126.
                        DirectCast(OleDb, OleDbAdapter).BuildConnectionString(Application.StartupPath & ResourceStrings.GetString(7526), ResourceStrings.GetString(37126))
                        result = True
                    Case Else
                        ' An unrecognised type returns False and stores nothing.
                        result = False
                End Select
            End If
            Return result
        End Function

        ''' <summary>
        ''' dataSource and password are used only in case 3; the SQL Server and MySql managers open
        ''' with the settings already configured.
        ''' </summary>
        Public Function TryConnect(dataSource As String, password As String) As Boolean
            Dim result As Boolean
            Select Case _commandDBType
                Case 1
                    result = DirectCast(SqlServer, SqlConnectionManager).TryOpen()
                Case 2
                    result = DirectCast(MySql, MySqlConnectionManager).TryOpen()
                Case 3
                    ' TryOpenWith opens with the given values without storing them, so a later
                    ' IsProviderOpen returns to the string built by TryApplySettings.
                    result = DirectCast(OleDb, OleDbAdapter).TryOpenWith(dataSource, password)
                Case Else
                    result = False
            End Select
            Return result
        End Function

        ''' <summary>
        ''' This calls TryOpen rather than inspecting state, so it opens a connection. For OLE DB it
        ''' disposes and replaces the current connection first.
        ''' </summary>
        Public Function IsProviderOpen() As Boolean
            Dim result As Boolean
            Select Case _commandDBType
                Case 1
                    result = DirectCast(SqlServer, SqlConnectionManager).TryOpen()
                Case 2
                    result = DirectCast(MySql, MySqlConnectionManager).TryOpen()
                Case 3
                    result = DirectCast(OleDb, OleDbAdapter).TryOpen()
                Case Else
                    result = False
            End Select
            Return result
        End Function

        ''' <summary>
        ''' For OLE DB, IsConnected closes an open connection. Calling CanConnect and then
        ''' IsAvailable on an open OLE DB connection therefore gives True and then False.
        ''' </summary>
        Public Function CanConnect() As Boolean
            Dim result As Boolean
            Select Case _commandDBType
                Case 1
                    result = DirectCast(SqlServer, SqlConnectionManager).IsConnected()
                Case 2
                    result = DirectCast(MySql, MySqlConnectionManager).IsConnected()
                Case 3
                    result = DirectCast(OleDb, OleDbAdapter).IsConnected()
                Case Else
                    result = False
            End Select
            Return result
        End Function

        ''' <summary>
        ''' For OLE DB this uses IsConnectionOpen, which only reads the state and leaves the
        ''' connection as it is.
        ''' </summary>
        Public Function IsAvailable() As Boolean
            Dim result As Boolean
            Select Case _commandDBType
                Case 1
                    result = DirectCast(SqlServer, SqlConnectionManager).CheckConnection()
                Case 2
                    result = DirectCast(MySql, MySqlConnectionManager).CheckConnection()
                Case 3
                    result = DirectCast(OleDb, OleDbAdapter).IsConnectionOpen()
                Case Else
                    result = False
            End Select
            Return result
        End Function

        ''' <summary>
        ''' 获取SQLSERVER数据库连接 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSqlServerConnection() As System.Data.SqlClient.SqlConnection
            ' Returns Nothing unless the type is 1, even if the SQL Server manager holds a
            ' connection.
            If (_commandDBType = 1) Then
                Return DirectCast(DirectCast(SqlServer, SqlConnectionManager).Connection, System.Data.SqlClient.SqlConnection)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' 获取MySql数据库连接 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetMySqlConnection() As MySqlConnection
            ' Returns Nothing unless the type is 2.
            If (_commandDBType = 2) Then
                Return DirectCast(DirectCast(MySql, MySqlConnectionManager).Connection, MySqlConnection)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' 获取OLE DB数据库连接
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetOleDbConnection() As System.Data.OleDb.OleDbConnection
            ' Even with type 3, the result is Nothing until TryOpen or TryOpenWith has created a
            ' connection.
            If (_commandDBType = 3) Then
                Return DirectCast(DirectCast(OleDb, OleDbAdapter).Connection, System.Data.OleDb.OleDbConnection)
            Else
                Return Nothing
            End If
        End Function
    End Class
End Namespace
