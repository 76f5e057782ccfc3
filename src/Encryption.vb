Imports System.Text
Imports System.Security.Cryptography

Module Encryption

    ' The DES key is the first half of the password's MD5 hash and the IV the second half.
    Private Function CreateDES(ByVal password As String) As DESCryptoServiceProvider
        Dim hash() As Byte = New MD5CryptoServiceProvider().ComputeHash(Encoding.UTF8.GetBytes(password))
        Dim des As New DESCryptoServiceProvider()
        des.Key = hash.Take(8).ToArray()
        des.IV = hash.Skip(8).ToArray()
        Return des
    End Function

    ' Encrypts the text and puts the ciphertext, as Base64, into My.Settings.text.
    Public Sub Encrypt(ByVal password As String, ByVal text As String)
        Dim data() As Byte = Encoding.UTF8.GetBytes(text)
        My.Settings.text = Convert.ToBase64String(CreateDES(password).CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
    End Sub

    ' Decrypts Base64 ciphertext into My.Settings.text. A wrong password throws, from the padding
    ' or from bytes that are no UTF-8.
    Public Sub Decrypt(ByVal password As String, ByVal text As String)
        Dim data() As Byte = Convert.FromBase64String(text)
        My.Settings.text = New UTF8Encoding(False, True).GetString(CreateDES(password).CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
    End Sub

End Module
