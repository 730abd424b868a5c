Namespace App.MySqlData
Partial Friend Class MySqlConnectionManager
    Public Connection As Object
    ''' <summary>
    ''' Hold the five settings and the string built from them. All are empty until
    ''' ConfigureConnection or CopyFrom runs.
    ''' </summary>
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
        ' The values sit between fixed fragments in the order baseUrl, suffix, prefix, title,
        ' footer, not in parameter order. CopyFrom must build the identical string.
        _connectionString = String.Format(Resources2.ResourceStrings.ahak(47836) & _baseUrl & Resources2.ResourceStrings.ahak(47934) & _suffix & Resources2.ResourceStrings.ahak(49236) & _prefix & Resources2.ResourceStrings.ahak(47862) & _title & Resources2.ResourceStrings.ahak(49252) & Resources2.ResourceStrings.ahak(49258) & _footer)
    End Sub

    Public Sub CopyFrom(ByVal settings As Global.Configuration.ConfigLoader)
        _baseUrl = settings.BaseUrl
        _prefix = settings.Prefix
        _title = settings.Title
        _footer = settings.Footer
        _suffix = settings.Suffix
        _connectionString = String.Format(Resources2.ResourceStrings.ahak(47836) & _baseUrl & Resources2.ResourceStrings.ahak(47934) & _suffix & Resources2.ResourceStrings.ahak(49236) & _prefix & Resources2.ResourceStrings.ahak(47862) & _title & Resources2.ResourceStrings.ahak(49252) & Resources2.ResourceStrings.ahak(49258) & _footer)
    End Sub

    ''' <summary>
    ''' Any exception from Open gives False. Connection still refers to the new, unopened object.
    ''' </summary>
    Public Function TryOpen() As Boolean
        If Connection IsNot Nothing Then
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
        End If
        Connection = New MySql.Data.MySqlClient.MySqlConnection(_connectionString)
        Try
            Connection.Open()
            TryOpen = True
        Catch ex As Exception
            TryOpen = False
        End Try
    End Function

    ''' <summary>
    ''' Closes an open connection before returning True, so a second call returns False.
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
    ''' Only reports the state: True needs an assigned connection that is open.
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
