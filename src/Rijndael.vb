Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Public Class Rijndael

    ' Key and IV could be created by the encrypter and must be known by the decrypter.
    Private Shared _Key() As Byte = {&H0, &H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8, &H9, &HA, &HB, &HC, &HD, &HE, &HF}
    Private Shared _IV() As Byte = {&H0, &H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8, &H9, &HA, &HB, &HC, &HD, &HE, &HF}

    ''' <summary>
    ''' Reads the default block size in bits from a fresh RijndaelManaged, independent of _Key and
    ''' _IV.
    ''' </summary>
    Public Function BlockSize() As Integer
        Dim AlgForSize As New RijndaelManaged
        BlockSize = AlgForSize.BlockSize
    End Function

    ''' <summary>
    ''' Reports the default key size of a new instance, not the length of _Key.
    ''' </summary>
    Public Function KeySize() As Integer
        Dim AlgForSize As New RijndaelManaged
        KeySize = AlgForSize.KeySize
    End Function

    ' Decrypts a Base64 string and returns result as a string.
    Public Shared Function Decrypt(ByVal data As String) As String

        ' check for 'packet'
        If (data.StartsWith("<packet>") = True) Then
            ' Replace strips every occurrence of both tags, so "<packet>QUJD</packet>" becomes
            ' "QUJD".
            data = data.Replace("<packet>", "")
            data = data.Replace("</packet>", "")
        End If

        ' Invalid Base64 throws FormatException here, and nothing in this method catches it.
        Dim byteData As Byte() = Convert.FromBase64String(data)
        Dim rm As RijndaelManaged

        Dim encstream As MemoryStream = New MemoryStream(byteData, 0, byteData.Length)
        Dim cstream As CryptoStream
        Dim reader As StreamReader
        Dim decrypted As String

        rm = New RijndaelManaged()
        ' The default mode and padding match those Encrypt uses, and the reader decodes the bytes
        ' as UTF-8.
        Using decryptor As ICryptoTransform = rm.CreateDecryptor(Rijndael._Key, Rijndael._IV)
            cstream = New CryptoStream(encstream, decryptor, CryptoStreamMode.Read)
            reader = New StreamReader(cstream)
            Using reader
                decrypted = reader.ReadToEnd()
            End Using
        End Using
        Return decrypted

    End Function

    ' Encrypts a string and returns result as a Base64 string.
    Public Shared Function Encrypt(ByVal data As String) As String

        Try
            Dim enc As UTF8Encoding = New UTF8Encoding()
            Dim dataAsBytes() As Byte = enc.GetBytes(data)
            Dim encstream As MemoryStream = New MemoryStream()
            Dim rm As RijndaelManaged = New RijndaelManaged()
            Dim cstream As CryptoStream = New CryptoStream(encstream, rm.CreateEncryptor(_Key, _IV), CryptoStreamMode.Write)
            cstream.Write(dataAsBytes, 0, dataAsBytes.Length)
            ' Without FlushFinalBlock the padded last block is never written; for example, 5 UTF-8
            ' bytes pad to 16, which gives 24 Base64 characters.
            cstream.FlushFinalBlock()
            ' GetBuffer can return spare capacity, so the output is cut to Length.
            Return Convert.ToBase64String(encstream.GetBuffer(), 0, CInt(encstream.Length))
        Catch ex As Exception
            Throw ex
        End Try

    End Function


End Class
