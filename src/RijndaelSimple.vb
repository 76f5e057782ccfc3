Imports System.Text
Imports System.Security.Cryptography

Public Class RijndaelSimple

    ' The key is derived from the pass phrase and salt with the named hash and iteration count;
    ' the IV is the initVector's ASCII bytes. RijndaelManaged works in CBC mode.
    Private Shared Function CreateRijndael(ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, _
                                           ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As RijndaelManaged
        Dim password As New PasswordDeriveBytes(passPhrase, Encoding.UTF8.GetBytes(saltValue), hashAlgorithm, passwordIterations)
        Dim rm As New RijndaelManaged()
        rm.Key = password.GetBytes(keySize \ 8)
        rm.IV = Encoding.ASCII.GetBytes(initVector)
        Return rm
    End Function

    ' Encrypts the text and returns the result as a Base64 string.
    Public Shared Function Encrypt(ByVal plainText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, _
                                   ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
        Dim data() As Byte = Encoding.UTF8.GetBytes(plainText)
        Dim rm As RijndaelManaged = CreateRijndael(passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
        Return Convert.ToBase64String(rm.CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
    End Function

    ' Decrypts a Base64 string. A wrong password throws, from the padding or from bytes that are
    ' no UTF-8.
    Public Shared Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, _
                                   ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
        Dim data() As Byte = Convert.FromBase64String(cipherText)
        Dim rm As RijndaelManaged = CreateRijndael(passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
        Return New UTF8Encoding(False, True).GetString(rm.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
    End Function

End Class
