Imports System.Data.SqlClient
Imports App
Imports LegacyIni
Imports Resources2

Namespace Database
''' <summary>
''' Runs SQL Server commands over a connection string built from values in an INI file in the
''' application's startup folder. Both public methods read the same INI code value. TrySaveLogEntry
''' runs three commands in order on one connection: a stored procedure taking the code, a second
''' stored procedure taking a fixed value, the code and the caller's value, and then a text command
''' built around the code. TryRunCommand runs a single formatted text command. When a command fails,
''' the error becomes a False result or, for the first procedure, is ignored. A failure to open the
''' connection is not caught.
''' </summary>
Friend Class DatabaseHelper

  Public Sub New()
  End Sub

  Public Shared Function TrySaveLogEntry(ByVal value As Object) As Boolean
    Dim code As String = CStr(IniFileApi.GetIni(Application.StartupPath & ResourceStrings.ahak(47008), ResourceStrings.ahak(37142), ResourceStrings.ahak(47034), ""))
    Dim stamp As String = code & Now.ToString(ResourceStrings.ahak(23242))
    Dim myconnection As SqlConnection = New SqlConnection(GetConnectionString())
    myconnection.Open()

    Dim teirule As String = ResourceStrings.ahak(47054)
    Dim mycommand1 As SqlCommand = New SqlCommand(teirule, myconnection)
    mycommand1.CommandType = CommandType.StoredProcedure
    Dim sp As New SqlParameter
    sp = mycommand1.Parameters.Add(ResourceStrings.ahak(47084), SqlDbType.VarChar, 20)
    sp.Direction = ParameterDirection.Input
    sp.Value = code
    ' Any error from the first procedure is swallowed, so the second procedure still runs on the
    ' same open connection.
    Try
      mycommand1.ExecuteNonQuery()
    Catch ex As Exception
    End Try

    teirule = ResourceStrings.ahak(47112)
    Dim mycommand2 As SqlCommand = New SqlCommand(teirule, myconnection)
    mycommand2.CommandType = CommandType.StoredProcedure
    sp = mycommand2.Parameters.Add(ResourceStrings.ahak(47146), SqlDbType.VarChar, 20)
    sp.Direction = ParameterDirection.Input
    sp.Value = ResourceStrings.ahak(47166)
    sp = mycommand2.Parameters.Add(ResourceStrings.ahak(47084), SqlDbType.VarChar, 20)
    sp.Direction = ParameterDirection.Input
    sp.Value = code
    ' The caller's value goes in as NVarChar of size 260, while the other parameters are VarChar
    ' of size 20.
    sp = mycommand2.Parameters.Add(ResourceStrings.ahak(47178), SqlDbType.NVarChar, 260)
    sp.Direction = ParameterDirection.Input
    sp.Value = value
    ' Starts True, and only a failure of the second procedure clears it. The method's result
    ' therefore reflects that call unless the third command fails.
    Dim logSaved As Boolean = True
    Try
      Dim r As Integer = mycommand2.ExecuteNonQuery()
    Catch ex As Exception
      Dim errmsg As String = ex.Message
      logSaved = False
    End Try

    ' The command text is made by inserting the INI code twice between resource fragments, rather
    ' than by passing it as a parameter.
    Dim str_cmd As String = Convert.ToString(Convert.ToString(ResourceStrings.ahak(47208)) & code & ResourceStrings.ahak(47244)) & code & ResourceStrings.ahak(47256)
    Dim mycommand3 As SqlCommand = New SqlCommand(str_cmd, myconnection)
    mycommand3.CommandType = CommandType.Text
    ' A failure here returns False even when logSaved is still True. The connection is closed
    ' before returning.
    Try
      mycommand3.ExecuteNonQuery()
    Catch ex As Exception
      Dim errmsg As String = ex.Message
      myconnection.Close()
      Return False
    End Try
    myconnection.Close()
    Return logSaved
  End Function

  Public Shared Function TryRunCommand(ByVal value As Object) As Boolean
    Dim code As String = CStr(IniFileApi.GetIni(Application.StartupPath & ResourceStrings.ahak(47008), ResourceStrings.ahak(37142), ResourceStrings.ahak(47034), ""))
    Dim myconnection As SqlConnection = New SqlConnection(GetConnectionString())
    ' Fills placeholders {0}, {1} and {2} with code, code and value. The value is an Object, so it
    ' is formatted through its ToString.
    Dim teirule As String = String.Format(ResourceStrings.ahak(47280), code, code, value)
    Dim mycommand As SqlCommand = New SqlCommand(teirule, myconnection)
    mycommand.CommandType = CommandType.Text
    ' Opened only after the command is built. An exception from Open is outside the Try and
    ' reaches the caller.
    myconnection.Open()
    Try
      mycommand.ExecuteNonQuery()
    Catch ex As Exception
      Dim errmsg As String = ex.Message
      myconnection.Close()
      Return False
    End Try
    myconnection.Close()
    Return True
  End Function

  Private Shared Function GetConnectionString() As String
    ' Concatenates resource fragments with four INI values from the same section. The third value
    ' also passes through AppStartup.dvb. The last value is read with the same key as the code in
    ' the public methods. Each call reads the INI file again.
    Return ResourceStrings.ahak(47836) & CStr(IniFileApi.GetIni(Application.StartupPath & ResourceStrings.ahak(47008), ResourceStrings.ahak(37142), ResourceStrings.ahak(47854), "")) & ResourceStrings.ahak(47862) & CStr(IniFileApi.GetIni(Application.StartupPath & ResourceStrings.ahak(47008), ResourceStrings.ahak(37142), ResourceStrings.ahak(47876), "")) & ResourceStrings.ahak(47896) & CStr(AppStartup.dvb(IniFileApi.GetIni(Application.StartupPath & ResourceStrings.ahak(47008), ResourceStrings.ahak(37142), ResourceStrings.ahak(47910), ""), ResourceStrings.ahak(47922))) & ResourceStrings.ahak(47934) & CStr(IniFileApi.GetIni(Application.StartupPath & ResourceStrings.ahak(47008), ResourceStrings.ahak(37142), ResourceStrings.ahak(47034), ""))
  End Function

End Class
End Namespace
