Imports Encryption_application
Imports Encryption_application.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' One test a job, through the forms as the program joins them.
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Plain mixes a line feed, digits, punctuation and a "#", so each round trip has to keep all
    ''' of them; Basic_encryption's ROT47 moves the visible characters and leaves the space and the
    ''' line feed as they are.
    ''' </summary>
    Private Const Plain As String = "First line 123" & vbLf & "Second: a+b=c? #1"

    ' Pumps messages until the condition holds, ten seconds at the most.
    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean))
        ' DoEvents lets the forms' timers and queued events run on the test thread, and the short
        ' sleep keeps the loop from spinning.
        Dim watch As Stopwatch = Stopwatch.StartNew()
        While Not done() AndAlso watch.ElapsedMilliseconds < 10000
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        ' The condition is checked again so that a timeout fails the test instead of returning
        ' quietly.
        Assert.True(done())
    End Sub

    ' Raises a mouse event on a control as a user's mouse would.
    Private Shared Sub RaiseMouse(ByVal control As Control, ByVal name As String)
        ' OnMouseUp and OnMouseMove are protected, so they are found with NonPublic or Instance;
        ' calling one raises the event to the control's handlers with a left click at (5, 5).
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ' Picks an algorithm as a click in the list does.
    Private Shared Sub Choose(ByVal form As Form1, ByVal algorithm As String)
        form.ComboBox1.SelectedItem = algorithm
        ' Setting SelectedItem in code does not raise SelectionChangeCommitted, so the protected
        ' raiser is called to run the handlers that a user's pick would run.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(form.ComboBox1, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Uses the default instance, so the tests reach the same Form1 that the other forms use;
    ''' unlike Choose, it raises no commit event.
    ''' </summary>
    Private Shared Function ShowForm1(ByVal algorithm As String, ByVal text As String) As Form1
        Dim form As Form1 = MyProject.Forms.Form1
        form.Show()
        form.ComboBox1.SelectedItem = algorithm
        form.RichTextBox1.Text = text
        Return form
    End Function

    ' Clicks Encrypt or Decrypt, fills Passform when passwords are given, and waits for the fade.
    Private Shared Function Click(ByVal form As Form1, ByVal button As Button, ParamArray passwords() As String) As String
        ' The button is pressed on every call, so Button1 here starts a new job even when Passform
        ' is already open.
        button.PerformClick()
        If passwords.Length > 0 Then
            Dim pass As Passform = MyProject.Forms.Passform
            pass.tb_pwd1.Text = passwords(0)
            ' Fails at once if Passform drops characters it does not accept, as it drops letters
            ' for Fractal.
            Assert.Equal(passwords(0), pass.tb_pwd1.Text)
            If passwords.Length > 1 Then pass.tb_pwd2.Text = passwords(1)
            If passwords.Length > 2 Then pass.tb_pwd3.Text = passwords(2)
            pass.btn_signin.PerformClick()
            ' Passform has to close before the result is read, and only then are the fade timers
            ' waited on.
            PumpUntil(Function() pass.IsDisposed)
        End If
        PumpUntil(Function() Not form.Timer1.Enabled AndAlso Not form.Timer2.Enabled)
        Return form.RichTextBox1.Text
    End Function

    <Fact>
    Public Sub Start_OpensForm1FadedInAndClosingItEndsTheProgram()
        Dim form As Form1 = MyProject.Forms.Form1
        Dim opacity As Double, prompt As String = Nothing, items, ticks As Integer
        ' Created before Run, so its ticks are handled by the application's own message loop.
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   ticks += 1
                                   ' Five hundred ticks of 20 ms, about ten seconds, end the
                                   ' program if Form1 never finishes fading in.
                                   If ticks = 500 Then System.Windows.Forms.Application.Exit()
                                   If form.Visible AndAlso Not form.tmr_appear.Enabled Then
                                       timer.Stop()
                                       opacity = form.Opacity
                                       prompt = form.ComboBox1.Text
                                       items = form.ComboBox1.Items.Count
                                       ' The values are read first, because releasing the mouse on
                                       ' lbl_close closes Form1 and ends Run.
                                       RaiseMouse(form.lbl_close, "OnMouseUp")
                                   End If
                               End Sub
        timer.Start()
        ' Run returns only once the main form has closed.
        Call New MyApplication().Run(New String() {})
        Assert.Equal(1.0, opacity)
        Assert.Equal("Choose an algorithm", prompt)
        Assert.Equal(10, items)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub BasicEncryption_ChangesTheTextAndTheSameCallGivesItBack()
        Dim form As Form1 = ShowForm1("Basic Encryption", Plain)
        Dim cipher As String = Click(form, form.Button1)
        Assert.NotEqual(Plain, cipher)
        Assert.Equal(Plain, Click(form, form.Button2))
    End Sub

    <Fact>
    Public Sub RijndaelSimple_GivesBase64AndDecryptsItAlsoInAPacket()
        Dim form As Form1 = ShowForm1("Rijndael Simple", Plain)
        Dim cipher As String = Click(form, form.Button1)
        ' FromBase64String throws on anything that is not Base64, so this checks both the format
        ' and that some bytes came out.
        Assert.NotEmpty(Convert.FromBase64String(cipher))
        Assert.Equal(Plain, Click(form, form.Button2))
        ' Ciphertext wrapped in packet tags must decrypt to the same text.
        form.RichTextBox1.Text = "<packet>" & cipher & "</packet>"
        Assert.Equal(Plain, Click(form, form.Button2))
        ' Text that is no cipher of it gives a message, which is closed here, and stays as it is.
        Dim messages As Integer
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In System.Windows.Forms.Application.OpenForms
                                        ' Exit For stops the loop right after a close, since
                                        ' closing a form changes OpenForms while it is being
                                        ' enumerated.
                                        If open.GetType().Name = "MessageBoxForm" Then open.Close() : messages += 1 : Exit For
                                    Next
                                End Sub
        closer.Start()
        ' RichTextBox1 still holds Plain, which is no ciphertext, so exactly one message is
        ' expected and the text must stay as it was.
        Assert.Equal(Plain, Click(form, form.Button2))
        closer.Stop()
        Assert.Equal(1, messages)
    End Sub

    <Fact>
    Public Sub DES_EncryptsAndDecryptsThroughPassform()
        ' Chosen while Passform is open for Fractal, DES still takes letters.
        Dim form As Form1 = ShowForm1("Fractal encryption", Plain)
        ' Opens Passform for Fractal; DES is then chosen while that Passform is still open.
        form.Button1.PerformClick()
        Choose(form, "DES")
        Dim cipher As String = Click(form, form.Button1, "secret")
        Assert.NotEmpty(Convert.FromBase64String(cipher))
        Assert.Equal(Plain, Click(form, form.Button2, "secret"))
    End Sub

    <Fact>
    Public Sub Fractal_TakesNumbersOnlyAndDecryptsWhatItShows()
        Dim form As Form1 = ShowForm1("Fractal encryption", Plain)
        form.Button1.PerformClick()
        Dim pass As Passform = MyProject.Forms.Passform
        pass.tb_pwd1.Text = "123456789012"
        ' The trailing letter must be refused while the twelve digits are kept.
        pass.tb_pwd1.Text = "123456789012a"
        Assert.Equal("123456789012", pass.tb_pwd1.Text)
        pass.btn_signin.PerformClick()
        ' No Click call is used here, so the closing of Passform and the end of both fades are
        ' waited on together.
        PumpUntil(Function() pass.IsDisposed AndAlso Not form.Timer1.Enabled AndAlso Not form.Timer2.Enabled)
        Assert.NotEqual(Plain, form.RichTextBox1.Text)
        Assert.Equal(Plain, Click(form, form.Button2, "123456789012"))
    End Sub

    <Fact>
    Public Sub AES_EncryptsAndDecryptsWithThreePasswords()
        ' Chosen while Passform is open for Fractal, AES shows its own tip and takes letters.
        Dim form As Form1 = ShowForm1("Fractal encryption", Plain)
        form.Button1.PerformClick()
        Choose(form, "AES (Rijndael)")
        ' Choosing AES must change the tip in the Passform that is already open.
        Assert.Equal("Why have three passwords?", MyProject.Forms.Passform.Label1.Text)
        Dim cipher As String = Click(form, form.Button1, "alpha", "salty", "vector")
        Assert.NotEmpty(Convert.FromBase64String(cipher))
        Assert.Equal(Plain, Click(form, form.Button2, "alpha", "salty", "vector"))
    End Sub

    <Fact>
    Public Sub About_OpensTheAboutBoxAndFadesItIn()
        Dim form As Form1 = ShowForm1("", Plain)
        form.Button3.PerformClick()
        Dim about As About_box = MyProject.Forms.About_box
        ' Per About_box, tmr_appear stops once the opacity reaches 1.0, after twenty ticks of
        ' 0.05.
        PumpUntil(Function() about.Visible AndAlso Not about.tmr_appear.Enabled)
        Assert.Equal(1.0, about.Opacity)
        Assert.Equal("Encryption application", about.lbl_title.Text)
    End Sub

    <Fact>
    Public Sub About_TipLabelInPassformShowsTheTipOfTheAlgorithm()
        Dim form As Form1 = ShowForm1("Fractal encryption", Plain)
        form.Button1.PerformClick()
        MyProject.Forms.Passform.Label1.Text = "Numbers only!"
        ' Checked without pumping, so About_box must be shown, with the label's text as its title,
        ' inside the MouseUp handler.
        RaiseMouse(MyProject.Forms.Passform.Label1, "OnMouseUp")
        Assert.True(MyProject.Forms.About_box.Visible)
        Assert.Equal("Numbers only!", MyProject.Forms.About_box.lbl_title.Text)
    End Sub

    <Fact>
    Public Sub WindowCare_AHeaderChangesNoTextAndHoverShowsThePrompt()
        ' "Medium Security:" is a header in the list, not an algorithm, so neither button may
        ' start a fade or change the text.
        Dim form As Form1 = ShowForm1("Medium Security:", Plain)
        form.Button1.PerformClick()
        form.Button2.PerformClick()
        Assert.False(form.Timer1.Enabled)
        Assert.Equal(Plain, form.RichTextBox1.Text)
        RaiseMouse(form.ComboBox1, "OnMouseMove")
        Assert.Equal("Choose an algorithm", form.ComboBox1.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a My.Forms default instance to Nothing disposes that form, so the next test
        ' starts with new forms.
        MyProject.Forms.Passform = Nothing
        MyProject.Forms.About_box = Nothing
        MyProject.Forms.Form1 = Nothing
    End Sub

End Class
