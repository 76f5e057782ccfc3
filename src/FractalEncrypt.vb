Imports System.Text

Public Class FractalEncrypt

    Private ReadOnly EncryptionKey, LastByte, Position, Jump As Double
    Private ReadOnly Filter As Integer

    Public Sub New(ByVal EncryptionKey As Double, ByVal numLastByte As Double, ByVal InitialPosition As Double, _
                   ByVal InitialJump As Double, ByVal Filter As Integer)
        Me.EncryptionKey = EncryptionKey
        LastByte = numLastByte
        Position = InitialPosition
        Jump = InitialJump
        Me.Filter = Filter
    End Sub

    ' The message is the sequence number, Chr(0), then the ciphertext as Base64, so the receiver
    ' needs nothing but the message and the same numbers.
    Public Function Encrypt(ByVal Text As String, ByVal Sequence As Integer) As String
        Dim data() As Byte = Encoding.UTF8.GetBytes(Text)
        Crypt(data, Sequence, True)
        Return CStr(Sequence) & Chr(0) & Convert.ToBase64String(data)
    End Function

    ' A "#" is read as the Chr(0) that it stands for where the message is shown.
    Public Function Decrypt(ByVal Text As String) As String
        Dim parts() As String = Text.Split("#"c, Chr(0))
        Dim data() As Byte = Convert.FromBase64String(parts(1))
        Crypt(data, CInt(parts(0)), False)
        Return Encoding.UTF8.GetString(data)
    End Function

    ' The keystream walks a point through the logistic map, whose bifurcation diagram is a
    ' fractal. Each step the position moves by the jump and by the last ciphertext byte fed back,
    ' and the filter masks the byte taken from it.
    Private Sub Crypt(ByVal data() As Byte, ByVal Sequence As Integer, ByVal Encrypting As Boolean)
        Dim pos As Double = Fraction(Math.Sin(EncryptionKey + Position + Sequence) * 10000)
        Dim jumpBy As Double = Fraction(Math.Sin(Jump * 3 + Sequence) * 10000)
        Dim last As Double = LastByte
        For i As Integer = 0 To data.Length - 1
            pos = Fraction(3.99 * pos * (1 - pos) + jumpBy + last / 256)
            Dim k As Integer = CInt(Math.Floor(pos * 256)) Xor (Filter And 255)
            If Encrypting Then
                data(i) = CByte(data(i) Xor k)
                last = data(i)
            Else
                last = data(i)
                data(i) = CByte(data(i) Xor k)
            End If
        Next
    End Sub

    Private Shared Function Fraction(ByVal x As Double) As Double
        Return x - Math.Floor(x)
    End Function

End Class
