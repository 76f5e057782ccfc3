Public Class Basic_encryption

    ' Turns every visible ASCII character half way round its 94 places (ROT47), so the same call
    ' encrypts and decrypts. Spaces, line breaks and other characters stay as they are.
    Public Shared Function SimpleCrypt(ByVal Text As String) As String
        Dim Result As New System.Text.StringBuilder(Text.Length)
        For Each c As Char In Text
            If AscW(c) >= 33 And AscW(c) <= 126 Then
                Result.Append(ChrW(33 + (AscW(c) - 33 + 47) Mod 94))
            Else
                Result.Append(c)
            End If
        Next
        Return Result.ToString()
    End Function

End Class
