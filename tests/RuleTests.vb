Imports Encryption_application

' The rules under the jobs whose failures end in a message box, which would block a form test.
Public Class RuleTests

    Private Const Plain As String = "Attack at dawn, 06:00!"

    <Fact>
    Public Sub DES_WrongPasswordOrNoCiphertextThrows()
        ' Encrypt returns nothing and leaves the Base64 ciphertext in the settings, where the next
        ' line reads it back.
        Encryption.Encrypt("right", Plain)
        Dim cipher As String = Encryption_application.My.MySettings.Default.text
        Assert.ThrowsAny(Of Exception)(Sub() Encryption.Decrypt("wrong", cipher))
        ' Plain holds a comma, a colon and a "!", none of which is Base64, so FromBase64String
        ' throws before any decryption.
        Assert.ThrowsAny(Of Exception)(Sub() Encryption.Decrypt("right", Plain))
    End Sub

    <Fact>
    Public Sub AES_WrongPassPhraseThrows()
        ' Sixteen ASCII characters give a 16-byte IV, the default 128-bit block, and a keySize of
        ' 256 takes 32 key bytes.
        Dim cipher As String = RijndaelSimple.Encrypt(Plain, "alpha", "", "SHA1", 14, "QQQQQQQQQQQQQQQQ", 256)
        Assert.ThrowsAny(Of Exception)(Sub() RijndaelSimple.Decrypt(cipher, "beta", "", "SHA1", 14, "QQQQQQQQQQQQQQQQ", 256))
    End Sub

    <Fact>
    Public Sub Fractal_MessageCarriesItsSequenceAndOtherNumbersDoNotDecryptIt()
        ' Produces "3", Chr(0), then Base64, and Base64 has no "#", so swapping Chr(0) for "#"
        ' still splits the message where it should.
        Dim message As String = New FractalEncrypt(7, 7, 7, 7, 7).Encrypt(Plain, 3)
        Assert.DoesNotContain("#", message)
        Assert.DoesNotContain(message, Function(c) Char.IsControl(c) AndAlso c <> Chr(0))
        Assert.Equal(Plain, New FractalEncrypt(7, 7, 7, 7, 7).Decrypt(message.Replace(Chr(0), "#")))
        ' Decoding with UTF-8 does not throw here, so other numbers give different text instead of
        ' an exception.
        Assert.NotEqual(Plain, New FractalEncrypt(8, 8, 8, 8, 8).Decrypt(message))
    End Sub

End Class
