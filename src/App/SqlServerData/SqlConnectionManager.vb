Namespace App.SqlServerData
Partial Friend Class SqlConnectionManager
    Public Connection As Object
    Private _baseUrl, _prefix, _title, _footer, _suffix, _connectionString As Object

    Public Sub New()
        Host.StartupHelper.ahcu()
        InitializeInstance(Me)
        _baseUrl = ""
        _prefix = ""
        _title = ""
        _footer = ""
        _suffix = ""
        _connectionString = ""
    End Sub

    Public Sub ConfigureConnection(ByVal baseUrl As String, ByVal prefix As String, ByVal title As String, ByVal footer As String, ByVal suffix As String)
        _baseUrl = baseUrl
        _prefix = prefix
        _title = title
        _footer = footer
        _suffix = suffix
        ' Fragments and values alternate in the order baseUrl, prefix, suffix, title, footer,
        ' which differs from the MySQL helper's order.
        _connectionString = String.Concat(Resources2.ResourceStrings.ahak(49270), _baseUrl, Resources2.ResourceStrings.ahak(14678), _prefix, Resources2.ResourceStrings.ahak(49298), _suffix, Resources2.ResourceStrings.ahak(49336), _title, Resources2.ResourceStrings.ahak(49358), _footer, Resources2.ResourceStrings.ahak(49382))
    End Sub

    ''' <summary>
    ''' Any exception from Open gives False. Each call replaces Connection with a new object.
    ''' </summary>
    Public Function TryOpen() As Boolean
        If Connection IsNot Nothing Then
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
        End If
        Connection = New System.Data.SqlClient.SqlConnection(_connectionString)
        Try
            Connection.Open()
            TryOpen = True
        Catch ex As Exception
            TryOpen = False
        End Try
    End Function

    ''' <summary>
    ''' Closes an open connection and then returns True, so a later call finds it closed and returns
    ''' False.
    ''' </summary>
    Public Function IsConnected() As Boolean
        Dim isAssigned, isOpen As Boolean
        isAssigned = (Connection IsNot Nothing)
        If Not isAssigned Then
            Return False
        End If
        isOpen = (Connection.State = ConnectionState.Open)

        If isOpen Then
            Connection.Close()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Leaves the connection as it is. True only when it is assigned and open.
    ''' </summary>
    Public Function CheckConnection() As Boolean
        Dim isAssigned, isOpen As Boolean
        isAssigned = (Connection IsNot Nothing)
        If Not isAssigned Then
            Return False
        End If
        isOpen = (Connection.State = ConnectionState.Open)

        If Not isOpen Then
            Return False
        End If
        Return True
    End Function

End Class
End Namespace
