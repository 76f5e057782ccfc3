Public Class Form1
    'Fade in and out between texts
    Dim black As Boolean = True
    Dim dimgray As Boolean = False
    Dim grey As Boolean = False
    Dim darkgray As Boolean = False
    Dim silver As Boolean = False
    Dim lightgray As Boolean = False
    Dim gainsboro As Boolean = False
    Dim white As Boolean = False
    Dim newPoint As New Point

    ''' <summary>
    ''' Prepares Passform before it is shown. DES and Fractal use only the first password field, and
    ''' AES enables all three.
    ''' </summary>
    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        If (ComboBox1.SelectedItem = "DES") Then
            'if DES is selected in combobox. In passform these tips are shown
            Passform.Label1.Text = "Tips for a secure password"
            Passform.lbl_title.Text = "DES"
            Passform.numbersOnly = False
            Passform.tb_pwd2.Enabled = False
            Passform.tb_pwd3.Enabled = False
            Passform.lbl_pwd2.Enabled = False
            Passform.lbl_pwd3.Enabled = False

        ElseIf (ComboBox1.SelectedItem = "Fractal encryption") Then
            Passform.Label1.Text = "Numbers only!"
            Passform.numbersOnly = True
            Passform.lbl_title.Text = "Fractal encryption"
            Passform.tb_pwd2.Enabled = False
            Passform.tb_pwd3.Enabled = False
            Passform.lbl_pwd2.Enabled = False
            Passform.lbl_pwd3.Enabled = False
        ElseIf (ComboBox1.SelectedItem = "AES (Rijndael)") Then
            Passform.Label1.Text = "Why have three passwords?"
            Passform.numbersOnly = False
            Passform.lbl_title.Text = "AES (Rijndael)"
            Passform.lbl_pwd2.Enabled = True
            Passform.tb_pwd2.Enabled = True
            Passform.lbl_pwd3.Enabled = True
            Passform.tb_pwd3.Enabled = True
        Else
        End If
    End Sub

    ''' <summary>
    ''' Password ciphers hand the work to Passform and keep the in-place fade off. Headers, blank
    ''' separators or no selection only move focus back to the list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.Encrypt = True
        If (ComboBox1.SelectedItem = "Rijndael Simple") Then
            'if Rijndael is selected in combobox 
            Timer1.Start()
        ElseIf (ComboBox1.SelectedItem = "Basic Encryption") Then
            Timer1.Start()
        ElseIf (ComboBox1.SelectedItem = "DES") Then
            Passform.Show()
            'Passform is shown and the appear timer is started. In passform the code for encrypting is called
            Passform.tmr_appear.Start()
            Timer1.Enabled = False
        ElseIf (ComboBox1.SelectedItem = "Fractal encryption") Then
            Passform.Show()
            'Passform is shown and the appear timer is started. In passform the code for encrypting is called
            Passform.tmr_appear.Start()
            Timer1.Enabled = False
        ElseIf (ComboBox1.SelectedItem = "AES (Rijndael)") Then
            'if AES (rijndael) is selected in combobox
            Passform.Show()
            'Passform is shown and the appear timer is started. In passform the code for encrypting is called
            Passform.tmr_appear.Start()
            Timer1.Enabled = False
        Else
            ComboBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fade-out step. Each tick moves the text one shade lighter. After seven ticks (about 175 ms
    ''' at 25 ms) the colour is WhiteSmoke, and the next tick swaps the text.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Interval = 25
        If (black = True) Then
            RichTextBox1.ForeColor = Color.DimGray
            dimgray = True
            black = False
        ElseIf (dimgray = True) Then
            RichTextBox1.ForeColor = Color.Gray
            grey = True
            dimgray = False
        ElseIf (grey = True) Then
            RichTextBox1.ForeColor = Color.DarkGray
            darkgray = True
            grey = False
        ElseIf (darkgray = True) Then
            RichTextBox1.ForeColor = Color.Silver
            silver = True
            darkgray = False
        ElseIf (silver = True) Then
            RichTextBox1.ForeColor = Color.LightGray
            lightgray = True
            silver = False
        ElseIf (lightgray = True) Then
            RichTextBox1.ForeColor = Color.Gainsboro
            gainsboro = True
            lightgray = False
        ElseIf (gainsboro = True) Then
            RichTextBox1.ForeColor = Color.WhiteSmoke
            whitesmoke = True
            gainsboro = False
        ElseIf (whitesmoke = True) Then
            black = False
            dimgray = False
            grey = False
            darkgray = False
            silver = False
            lightgray = False
            gainsboro = False
            ' Encrypt is set by the button that started the fade, so it must be written before
            ' Timer1 starts.
            If My.Settings.Encrypt = True Then
                If (ComboBox1.SelectedItem = "Rijndael Simple") Then
                    RichTextBox1.Text = Rijndael.Encrypt(RichTextBox1.Text)
                ElseIf (ComboBox1.SelectedItem = "Basic Encryption") Then
                    ' The same call is used for encrypting and decrypting.
                    RichTextBox1.Text = Basic_encryption.SimpleCrypt(RichTextBox1.Text)
                Else
                    ' Any other selection takes its result from My.Settings.text rather than
                    ' transforming the box's contents here.
                    RichTextBox1.Text = My.Settings.text
                End If
            Else
                If (ComboBox1.SelectedItem = "Rijndael Simple") Then
                    Try
                        RichTextBox1.Text = Rijndael.Decrypt(RichTextBox1.Text)
                    Catch ex As Exception
                        ' Timer1 stops first, or it would tick again while the message is open.
                        Timer1.Enabled = False
                        MessageBox.Show("The text is not encrypted with Rijndael Simple")
                    End Try
                ElseIf (ComboBox1.SelectedItem = "Basic Encryption") Then
                    RichTextBox1.Text = Basic_encryption.SimpleCrypt(RichTextBox1.Text)
                Else
                    RichTextBox1.Text = My.Settings.text
                End If
            End If
            ' Timer2 is started before Timer1 is disabled. Timer2 does nothing while Timer1 is
            ' still enabled, so the two fades never step at once.
            Timer2.Start()
            Timer1.Enabled = False
        Else

        End If
    End Sub

    Private Sub tmr_appear_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_appear.Tick
        Dim fadeValue As Double = 0.05
        'if opacity is 1 value (default) the timer stops
        'This is in case the user wants to close the form
        If tmr_fade.Enabled = True Then Return
        ' Starting from 0, twenty ticks of 0.05 reach 1.0, about 500 ms. Opacity is held within 0
        ' to 1 when set, so the equality test is reached.
        Me.Opacity += fadeValue
        If Me.Opacity = 1.0 Then
            tmr_appear.Stop()
        End If
    End Sub

    Private Sub lbl_close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_close.MouseDown
        'fading effect on close X
        lbl_close.ForeColor = Color.DarkGray
    End Sub

    Private Sub lbl_close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_close.MouseUp
        'fading effect on close X
        lbl_close.ForeColor = Color.WhiteSmoke
        'If MouseUp tmr_fade will start
        tmr_fade.Enabled = True
        tmr_fade.Start()
    End Sub

    ''' <summary>
    ''' Twenty ticks of 0.05 take the form from 1.0 to 0, after which it closes.
    ''' </summary>
    Private Sub tmr_fade_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_fade.Tick
        Dim FadeValue As Double = 0.05
        'the form fades out if the user wants to close the form
        Me.Opacity -= FadeValue
        If Me.Opacity = 0.0 Then
            'when opacity is 0 the form closes and the tmr_fade stops
            Me.Close()
            tmr_fade.Stop()
        End If
    End Sub

    Private Sub lbl_close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_close.MouseHover
        'close label hover effect
        lbl_close.ForeColor = Color.Gainsboro
    End Sub

    Private Sub lbl_close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_close.MouseLeave
        'close label leave effect
        lbl_close.ForeColor = Color.WhiteSmoke
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Text = "Choose an algorithm"
        'when form loads, the tmr_appear will start
        tmr_appear.Start()
    End Sub

    Private Sub RichTextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.Click
        ' While the text is fading, focus is moved away so the user cannot type into text that is
        ' about to be replaced.
        If (Timer1.Enabled = True) Then
            'if timer is enabled, the user cannot write in richtextbox
            If RichTextBox2 IsNot Nothing Then
                RichTextBox2.Focus()
            End If
        End If
        
    End Sub

    ''' <summary>
    ''' Group headers and blank separators are not algorithms. When one of them, or nothing, is
    ''' selected, the box shows the prompt again.
    ''' </summary>
    Private Sub ComboBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseMove
        'In case the user clicks on one of the following labels in combobox
        'they will instantly focus on the "Choose an algorithm text"
        If (ComboBox1.SelectedItem = "") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "Low security (no password required):") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "Medium Security:") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "High security:") Then
            ComboBox1.Text = "Choose an algorithm"
        Else

        End If
    End Sub

    Private Sub ComboBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseLeave
        'In case the user clicks on one of the following labels in combobox
        'they will instantly focus on the "Choose an algorithm text"
        If (ComboBox1.SelectedItem = "") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "Low security (no password required):") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "Medium Security:") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "High security:") Then
            ComboBox1.Text = "Choose an algorithm"
        Else

        End If
    End Sub

    Private Sub RichTextBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseMove
        'In case the user clicks on one of the following labels in combobox
        'they will instantly focus on the "Choose an algorithm text"
        If (ComboBox1.SelectedItem = "") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "Low security (no password required):") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "Medium Security:") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "High security:") Then
            ComboBox1.Text = "Choose an algorithm"
        Else

        End If
    End Sub
    Dim mouseOffsetX As Integer
    Dim mouseOffsetY As Integer
    ''' <summary>
    ''' The form has no border, so dragging its surface moves it. This stores the cursor's offset
    ''' from the form's top-left corner. Example: cursor at (500,300) with the form at (400,250)
    ''' gives mouseOffsetX=100, mouseOffsetY=50.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        'makes the form moveable
        'grabs the point where the user clicks when the form moves
        mouseOffsetX = MousePosition.X - Me.Location.X
        mouseOffsetY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' Subtracting the stored offset keeps the same point of the form under the cursor while the
    ''' left button is held.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'while form moves, the x- and y values will stay the same
            newPoint = MousePosition
            newPoint.X = newPoint.X - mouseOffsetX
            newPoint.Y = newPoint.Y - mouseOffsetY
            Me.Location = newPoint
        End If

        If (ComboBox1.SelectedItem = "") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "Low security (no password required):") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "Medium Security:") Then
            ComboBox1.Text = "Choose an algorithm"
        ElseIf (ComboBox1.SelectedItem = "High security:") Then
            ComboBox1.Text = "Choose an algorithm"
        Else

        End If

    End Sub

    ''' <summary>
    ''' Mirrors Button1 with Encrypt set to False, which makes Timer1 decrypt instead of encrypt.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        My.Settings.Encrypt = False
        If (ComboBox1.SelectedItem = "Rijndael Simple") Then
            'if Rijndael is selected in combobox 
            Timer1.Start()
        ElseIf (ComboBox1.SelectedItem = "Basic Encryption") Then
            Timer1.Start()
        ElseIf (ComboBox1.SelectedItem = "DES") Then
            Passform.Show()
            Passform.tmr_appear.Start()
            Timer1.Enabled = False
        ElseIf (ComboBox1.SelectedItem = "Fractal encryption") Then
            Passform.Show()
            Passform.tmr_appear.Start()
            Timer1.Enabled = False
        ElseIf (ComboBox1.SelectedItem = "AES (Rijndael)") Then
            Passform.Show()
            Passform.tmr_appear.Start()
            Timer1.Enabled = False
        Else
            ComboBox1.Focus()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        About_box.Show()
    End Sub

    Dim whitesmoke As Boolean = False
    ''' <summary>
    ''' Fade-in step, the reverse of Timer1. It runs from Gainsboro back to Black and then stops
    ''' itself, leaving black true for the next run.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Interval = 25
        ' Wait here while the fade-out is still running.
        If Timer1.Enabled = True Then

        ElseIf (whitesmoke = True) Then
            RichTextBox1.ForeColor = Color.Gainsboro
            gainsboro = True
            whitesmoke = False
        ElseIf (gainsboro = True) Then
            RichTextBox1.ForeColor = Color.LightGray
            lightgray = True
            gainsboro = False
        ElseIf (lightgray = True) Then
            RichTextBox1.ForeColor = Color.Silver
            silver = True
            lightgray = False
        ElseIf (silver = True) Then
            RichTextBox1.ForeColor = Color.DarkGray
            darkgray = True
            silver = False
        ElseIf (darkgray = True) Then
            RichTextBox1.ForeColor = Color.DimGray
            dimgray = True
            darkgray = False
        ElseIf (dimgray = True) Then
            RichTextBox1.ForeColor = Color.Black
            black = True
            dimgray = False
        ElseIf (black = True) Then
            white = False
            black = True
            dimgray = False
            grey = False
            darkgray = False
            silver = False
            lightgray = False
            gainsboro = False
            Timer2.Enabled = False
        Else

        End If
    End Sub

End Class
