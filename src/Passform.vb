''' <summary>
''' Takes passwords for the cipher picked in Form1.ComboBox1 and applies it to Form1.RichTextBox1's
''' text. It encrypts when My.Settings.Encrypt is True and decrypts otherwise. The AES and fractal
''' branches store their output in My.Settings.text, then start Form1.Timer1 and fade this form out
''' through tmr_fade. The borderless form can be dragged using a stored mouse offset, and it fades
''' in through tmr_appear, which gives way once tmr_fade runs. When the fractal cipher is selected,
''' the first password box accepts only numeric text, because InitiateHandshake converts it with
''' CDbl to build the cipher pair.
''' </summary>
Public Class Passform
    ''' <summary>
    ''' Both are built from the same first password by InitiateHandshake and stay Nothing until the
    ''' first fractal click. After that they are reused for this form instance, even if tb_pwd1
    ''' later changes.
    ''' </summary>
    Private frxSender, frxReceiver As FractalEncrypt
    ''' <summary>
    ''' InitiateHandshake resets this to 0, and every fractal click raises it before use, so the
    ''' first encrypted message gets sequence 1.
    ''' </summary>
    Private CurSeq As Integer
    ''' <summary>
    ''' Holds the last numeric value tb_pwd1 had, so a non-numeric edit can be rolled back to it.
    ''' </summary>
    Private lastNumericText As String
    Private newPoint As Point = New Point
    ''' <summary>
    ''' Holds the offset from the form's corner to the cursor, measured at mouse down.
    ''' </summary>
    Private mouseOffsetX, mouseOffsetY As Integer
    Public numbersOnly As Boolean = False

    ''' <summary>
    ''' Neither this handler nor Cancel_Click has a Handles clause, and each closes at once without
    ''' the fade.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub Passform_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Reset on every showing, so the numeric filter only applies while the fractal cipher is
        ' selected.
        numbersOnly = False
        If Form1.ComboBox1.SelectedItem = "AES (Rijndael)" Then
            lbl_pwd3.Enabled = True
            tb_pwd3.Enabled = True
        End If
        If Form1.ComboBox1.SelectedItem = "Fractal encryption" Then
            numbersOnly = True
            ' Seeds the rollback value, so the first rejected keystroke restores the text the box
            ' opened with.
            lastNumericText = tb_pwd1.Text
        End If

        tb_pwd1.Focus()

    End Sub

    Private Sub lbl_close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_close.MouseDown

        lbl_close.ForeColor = Color.DarkGray

    End Sub

    Private Sub lbl_close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_close.MouseUp

        lbl_close.ForeColor = Color.WhiteSmoke
        ' tmr_appear_Tick returns early while tmr_fade is enabled, so a close started mid fade-in
        ' is not undone.
        tmr_fade.Enabled = True
        tmr_fade.Start()

    End Sub

    Private Sub tmr_fade_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_fade.Tick

        ' Each tick subtracts 0.05, so starting from 1 the form closes after 20 ticks.
        Opacity -= 0.05
        If Opacity = 0 Then
            Close()
            tmr_fade.Stop()
        End If

    End Sub

    Private Sub lbl_close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_close.MouseHover

        lbl_close.ForeColor = Color.Gainsboro

    End Sub

    Private Sub lbl_close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_close.MouseLeave

        lbl_close.ForeColor = Color.Black

    End Sub

    Private Sub Passform_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' For example, with the form at (100,50) and the cursor at (130,60), the offset is
        ' (30,10).
        mouseOffsetX = MousePosition.X - Me.Location.X
        mouseOffsetY = MousePosition.Y - Me.Location.Y

    End Sub

    Private Sub Passform_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' Keeps the grab point under the cursor: with that (30,10) offset, a cursor at (200,120)
        ' moves the form to (170,110).
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                newPoint = MousePosition
                newPoint.X -= mouseOffsetX
                newPoint.Y -= mouseOffsetY
                Me.Location = newPoint
            End If
        End If

    End Sub

    Private Sub tmr_appear_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_appear.Tick

        If tmr_fade.Enabled Then Exit Sub
        Opacity += 0.05
        If Opacity = 1 Then
            tmr_appear.Stop()
        End If

    End Sub

    Private Sub btn_signin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_signin.Click

        If My.Settings.Encrypt = True Then
            If Form1.ComboBox1.SelectedItem = "DES" Then
                Form1.Timer1.Start()
                tmr_fade.Start()
                ' The DES branch passes the password and text to Encryption, and nothing here
                ' assigns My.Settings.text.
                Encryption.Encrypt(tb_pwd1.Text, Form1.RichTextBox1.Text)
            ElseIf Form1.ComboBox1.SelectedItem = "AES (Rijndael)" Then
                Dim password3 As String = tb_pwd3.Text
                ' Pads with "Q" up to 16 characters: "abc" runs i from 3 to 15, adding 13 letters.
                ' Text of 16 or more characters gets no padding.
                For i As Integer = Len(tb_pwd3.Text) To 15
                    password3 &= "Q"
                Next
                If Len(tb_pwd3.Text) > 16 Then
                    MessageBox.Show("Password three must be shorter than 17 characters")
                    Exit Sub
                End If

                Form1.Timer1.Start()
                My.Settings.text = RijndaelSimple.Encrypt(Form1.RichTextBox1.Text, tb_pwd1.Text, tb_pwd2.Text, _
"SHA1", 14, password3, 256)
                tmr_fade.Start()
            ElseIf Form1.ComboBox1.SelectedItem = "Fractal encryption" Then
                ' An empty password is stopped here, before InitiateHandshake calls CDbl on it.
                If tb_pwd1.Text = "" Then
                    MessageBox.Show("Enter a password")
                    Exit Sub
                End If
                If frxSender Is Nothing Then InitiateHandshake()
                CurSeq = CurSeq + 1
                Dim EncryptedText As String = frxSender.Encrypt(Form1.RichTextBox1.Text, _
    CurSeq)
                Form1.Timer1.Start()
                ' Null characters in the cipher output are swapped for "#" before the text is
                ' stored in settings.
                My.Settings.text = Replace(EncryptedText, Chr(0), "#")
                tmr_fade.Start()
            End If
        Else
            ' Any exception in the branches below shows as "Incorrect Password", including a CDbl
            ' failure inside InitiateHandshake.
            Try
                If Form1.ComboBox1.SelectedItem = "DES" Then
                    Encryption.Decrypt(tb_pwd1.Text, Form1.RichTextBox1.Text)
                    Form1.Timer1.Start()
                    tmr_fade.Start()
                ElseIf Form1.ComboBox1.SelectedItem = "AES (Rijndael)" Then
                    If Len(tb_pwd3.Text) > 16 Then
                        MessageBox.Show("Password three must be shorter than 17 characters")
                        Exit Sub
                    End If
                    Dim password3 As String = tb_pwd3.Text
                    For i As Integer = Len(tb_pwd3.Text) To 15
                        password3 &= "Q"
                    Next
                    My.Settings.text = RijndaelSimple.Decrypt(Form1.RichTextBox1.Text, tb_pwd1.Text, tb_pwd2.Text, "SHA1", 14, password3, 256)
                    Form1.Timer1.Start()
                    tmr_fade.Start()
                ElseIf Form1.ComboBox1.SelectedItem = "Fractal encryption" Then
                    If tb_pwd1.Text = "" Then
                        MessageBox.Show("Enter a password")
                        Exit Sub
                    End If
                    If frxSender Is Nothing Then InitiateHandshake()
                    ' The counter advances on decryption too, although Decrypt is not given it.
                    CurSeq = CurSeq + 1
                    My.Settings.text = frxReceiver.Decrypt(Form1.RichTextBox1.Text)
                    Form1.Timer1.Start()
                    tmr_fade.Start()
                End If
            Catch ex As Exception
                MessageBox.Show("Incorrect Password")
            End Try
        End If

    End Sub

    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown

        Label1.ForeColor = Color.Gainsboro

    End Sub

    Private Sub Label1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseUp

        Label1.ForeColor = Color.LightGray
        About_box.Show()
        ' The label's current text picks the help topic, and any text other than the two checked
        ' here shows the AES help.
        If Label1.Text = "Tips for a secure password" Then
            About_box.lbl_title.Text = "Secure Password"
            About_box.Label1.Text = "Try to make passwords at lease eight characters long." & System.Environment.NewLine & _
            "Also try to make it have capital letters, numbers and if " & System.Environment.NewLine & _
            "possible, symbols."
        ElseIf Label1.Text = "Numbers only!" Then
            About_box.lbl_title.Text = "Numbers only!"
            About_box.Label1.Text = "Use only numbers in your passwords when using the Fractal" & System.Environment.NewLine & _
            "encryption algorithm!"
        Else
            About_box.lbl_title.Text = "AES (Rijndael)"
            About_box.Label1.Text = "Three passwords are needed for the rijndael algorithm to make it " & System.Environment.NewLine & _
            "lots more secure."
        End If
        About_box.tmr_appear.Start()

    End Sub

    Private Sub Passform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        tb_pwd1.Focus()

    End Sub

    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove

        Label1.ForeColor = Color.Silver

    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave

        Label1.ForeColor = Color.Black

    End Sub

    'creates a new code instance every call
    Private Sub InitiateHandshake()

        ' All five constructor values come from one number. For example, a password of 1000 gives
        ' 1000 for the first four and 1000 Mod 256 = 232 for the filter.
        Dim EncryptionKey As Double = CDbl(tb_pwd1.Text)
        Dim numLastByte As Double = CDbl(tb_pwd1.Text)
        Dim InitialPosition As Double = CDbl(tb_pwd1.Text)
        Dim InitialJump As Double = CDbl(tb_pwd1.Text)
        ' Only the filter's last byte is used, so a long number is taken modulo 256 to fit.
        Dim Filter As Integer = CInt(CDbl(tb_pwd1.Text) Mod 256)

        frxSender = New FractalEncrypt(EncryptionKey, numLastByte, InitialPosition, InitialJump, _
    Filter)
        ' Resetting here keeps the sequence aligned with the fresh sender and receiver pair.
        CurSeq = 0
        frxReceiver = New FractalEncrypt(EncryptionKey, numLastByte, InitialPosition, _
    InitialJump, Filter)
    End Sub

    Private Sub tb_pwd1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pwd1.TextChanged

        If numbersOnly = True Then
            ' The length is taken before any rollback, so the caret is placed where the user was
            ' typing.
            Dim LengthOfText As Integer = Len(tb_pwd1.Text)
            ' Clearing the box is allowed and leaves lastNumericText unchanged.
            If tb_pwd1.Text = "" Then

            Else
                If Not IsNumeric(tb_pwd1.Text) Then
                    ' Assigning Text raises TextChanged again. The restored value is numeric, so
                    ' that second pass just records it.
                    tb_pwd1.Text = lastNumericText
                    tb_pwd1.SelectionStart = LengthOfText
                End If
                lastNumericText = tb_pwd1.Text
                tb_pwd1.SelectionStart = LengthOfText
            End If
        End If

    End Sub

End Class
