Imports System.Convert
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Web.Security

Namespace Crypto
''' <summary>
''' Wraps two independent string encryption schemes. Encrypt and Decrypt share the TripleDES
''' provider whose key and IV the constructor sets from truncated SHA-1 hashes, and they exchange
''' UTF-16 text as Base64. EncryptHex and DecryptHex build a new DES provider on each call from
''' their key argument, using eight characters of a FormsAuthentication hash as both key and IV.
''' They exchange Encoding.Default text as a string of formatted bytes. Output from one pair cannot
''' be read by the other pair.
''' </summary>
Class PasswordCipher

    Private tripleDesProvider As TripleDESCryptoServiceProvider

    '构造函数,设置密钥
    Public Sub New(ByVal key As String)

        tripleDesProvider = New TripleDESCryptoServiceProvider()
        ' KeySize is in bits, so the default 192 becomes 24 bytes, and TruncateHash pads SHA-1's
        ' 20 bytes with four zeros.
        tripleDesProvider.Key = TruncateHash(key, tripleDesProvider.KeySize \ 8)
        ' The IV ignores key, so every instance gets the same eight-byte IV from the 64-bit block
        ' size.
        tripleDesProvider.IV = TruncateHash("", tripleDesProvider.BlockSize \ 8)

    End Sub

    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()

        Dim sha1 As New SHA1CryptoServiceProvider()
        Dim keyBytes As Byte() = Encoding.Unicode.GetBytes(key)
        Dim hash As Byte() = sha1.ComputeHash(keyBytes)

        ' This cuts the hash to length bytes, or pads it with zero bytes when length exceeds 20.
        ReDim Preserve hash(length - 1)

        Return hash

    End Function

    Public Function Encrypt(ByVal plainText As String) As String

        Dim plainBytes() As Byte = Encoding.Unicode.GetBytes(plainText)
        Dim ms As New MemoryStream()
        Dim encStream As New CryptoStream(ms, tripleDesProvider.CreateEncryptor(), CryptoStreamMode.Write)
        encStream.Write(plainBytes, 0, plainBytes.Length)
        ' Without this call the final padded block never reaches ms.
        encStream.FlushFinalBlock()

        Return Convert.ToBase64String(ms.ToArray())

    End Function

    Public Function Decrypt(ByVal encryptedText As String) As String

        Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedText)
        Dim ms As New MemoryStream()
        Dim decStream As New CryptoStream(ms, tripleDesProvider.CreateDecryptor(), CryptoStreamMode.Write)
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        ' A wrong key or altered input usually throws here when the padding is checked.
        decStream.FlushFinalBlock()

        Return Encoding.Unicode.GetString(ms.ToArray())

    End Function

    '加密方法
    Public Function EncryptHex(ByVal plainText As String, ByVal key As String) As String

        Dim result As String = ""
        Dim desProvider As DESCryptoServiceProvider = New DESCryptoServiceProvider()
        Dim inputBytes() As Byte = Encoding.Default.GetBytes(plainText)
        ' The hash is returned as hex text, so its first eight characters give eight ASCII bytes,
        ' the DES key length.
        desProvider.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, Resources2.ResourceStrings.ahak(7494)), 8))
        ' IV equals the key, so DecryptHex has to derive both in exactly the same way.
        desProvider.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, Resources2.ResourceStrings.ahak(7494)), 8))
        Dim ms As New MemoryStream()
        Dim encStream As CryptoStream = New CryptoStream(ms, desProvider.CreateEncryptor(), CryptoStreamMode.Write)
        encStream.Write(inputBytes, 0, inputBytes.Length)
        encStream.FlushFinalBlock()
        Dim builder As New StringBuilder()
        For Each b As Byte In ms.ToArray()
            ' DecryptHex reads two hex digits per byte, so this format must produce exactly two.
            builder.AppendFormat(Resources2.ResourceStrings.ahak(7504), b)
        Next

        result = builder.ToString()
        Return result

    End Function

    '解密方法
    Public Function DecryptHex(ByVal hexText As String, ByVal key As String) As String

        Dim result As String = ""
        Dim desProvider As New DESCryptoServiceProvider()
        ' A 16-character input gives 7, so 8 bytes. An odd length such as 15 gives 6.5, which
        ' rounds to 6, so the last character is dropped.
        Dim lastIndex As Integer = CInt(hexText.Length / 2 - 1)
        Dim inputBytes(lastIndex) As Byte
        For x As Integer = 0 To lastIndex
            Dim value As Integer = Convert.ToInt32(hexText.Substring(x * 2, 2), 16)
            inputBytes(x) = CByte(value)
        Next

        desProvider.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, Resources2.ResourceStrings.ahak(7494)), 8))
        desProvider.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, Resources2.ResourceStrings.ahak(7494)), 8))
        Dim ms As New MemoryStream()
        Dim decStream As New CryptoStream(ms, desProvider.CreateDecryptor(), CryptoStreamMode.Write)
        decStream.Write(inputBytes, 0, inputBytes.Length)
        decStream.FlushFinalBlock()

        ' Encoding.Default must match EncryptHex, or non-ASCII text comes back altered.
        result = Encoding.Default.GetString(ms.ToArray())
        Return result

    End Function

End Class
End Namespace
