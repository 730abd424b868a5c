Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace ai
''' <summary>
''' The digests of the login and of the per-account connection settings: edt gives the MD5 of a
''' text, eds the MD5 of a file's bytes, each as hex pairs joined by "-".
''' </summary>
Friend Class Encryptor

    ''' <summary>What eds gives for a file it can't read: no digest and no key equal it.</summary>
    Private Const Unreadable As String = "unreadable"

    Public Shared Function edt(ByVal text As String) As String
        Using hasher As MD5 = MD5.Create()
            Return BitConverter.ToString(hasher.ComputeHash(Encoding.Default.GetBytes(text)))
        End Using
    End Function

    ''' <summary>
    ''' The licence file's digest. A file that is absent or can't be read has none, so the login's
    ''' comparison with the licence key fails.
    ''' </summary>
    Public Shared Function eds(ByVal path As String) As String
        Try
            Using hasher As MD5 = MD5.Create()
                Return BitConverter.ToString(hasher.ComputeHash(File.ReadAllBytes(path)))
            End Using
        Catch ex As Exception
            Return Unreadable
        End Try
    End Function

End Class
End Namespace
