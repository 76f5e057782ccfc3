<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Passform
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Passform))
        Me.btn_signin = New System.Windows.Forms.Button()
        Me.lbl_close = New System.Windows.Forms.Label()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.lbl_pwd2 = New System.Windows.Forms.Label()
        Me.lbl_pwd1 = New System.Windows.Forms.Label()
        Me.tb_pwd1 = New System.Windows.Forms.TextBox()
        Me.tb_pwd2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmr_fade = New System.Windows.Forms.Timer()
        Me.tmr_appear = New System.Windows.Forms.Timer()
        Me.lbl_pwd3 = New System.Windows.Forms.Label()
        Me.tb_pwd3 = New System.Windows.Forms.MaskedTextBox()
        Me.SuspendLayout()
        '
        'btn_signin
        '
        Me.btn_signin.BackColor = System.Drawing.Color.White
        Me.btn_signin.BackgroundImage = My.Resources.Resources.Blue_gradient_dark
        Me.btn_signin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_signin.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_signin.Location = New System.Drawing.Point(230, 87)
        Me.btn_signin.Name = "btn_signin"
        Me.btn_signin.Size = New System.Drawing.Size(75, 23)
        Me.btn_signin.TabIndex = 15
        Me.btn_signin.Text = "Ok"
        Me.btn_signin.UseVisualStyleBackColor = False
        '
        'lbl_close
        '
        Me.lbl_close.AutoSize = True
        Me.lbl_close.BackColor = System.Drawing.Color.Transparent
        Me.lbl_close.Font = New System.Drawing.Font("Century Gothic", 15.0!)
        Me.lbl_close.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_close.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_close.Location = New System.Drawing.Point(295, -4)
        Me.lbl_close.Name = "lbl_close"
        Me.lbl_close.Size = New System.Drawing.Size(20, 23)
        Me.lbl_close.TabIndex = 14
        Me.lbl_close.Text = "x"
        '
        'lbl_title
        '
        Me.lbl_title.AutoSize = True
        Me.lbl_title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_title.Location = New System.Drawing.Point(131, 4)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(0, 13)
        Me.lbl_title.TabIndex = 13
        '
        'lbl_pwd2
        '
        Me.lbl_pwd2.AutoSize = True
        Me.lbl_pwd2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pwd2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_pwd2.Location = New System.Drawing.Point(7, 49)
        Me.lbl_pwd2.Name = "lbl_pwd2"
        Me.lbl_pwd2.Size = New System.Drawing.Size(65, 13)
        Me.lbl_pwd2.TabIndex = 12
        Me.lbl_pwd2.Text = "Password 2:"
        '
        'lbl_pwd1
        '
        Me.lbl_pwd1.AutoSize = True
        Me.lbl_pwd1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pwd1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_pwd1.Location = New System.Drawing.Point(7, 26)
        Me.lbl_pwd1.Name = "lbl_pwd1"
        Me.lbl_pwd1.Size = New System.Drawing.Size(65, 13)
        Me.lbl_pwd1.TabIndex = 11
        Me.lbl_pwd1.Text = "Password 1:"
        '
        'tb_pwd1
        '
        Me.tb_pwd1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tb_pwd1.Location = New System.Drawing.Point(79, 19)
        Me.tb_pwd1.Name = "tb_pwd1"
        Me.tb_pwd1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.tb_pwd1.Size = New System.Drawing.Size(226, 20)
        Me.tb_pwd1.TabIndex = 10
        '
        'tb_pwd2
        '
        Me.tb_pwd2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tb_pwd2.Location = New System.Drawing.Point(79, 42)
        Me.tb_pwd2.Name = "tb_pwd2"
        Me.tb_pwd2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.tb_pwd2.Size = New System.Drawing.Size(226, 20)
        Me.tb_pwd2.TabIndex = 9
        Me.tb_pwd2.UseSystemPasswordChar = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(7, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Why have three passwords?"
        '
        'tmr_fade
        '
        Me.tmr_fade.Interval = 25
        '
        'tmr_appear
        '
        Me.tmr_appear.Interval = 25
        '
        'lbl_pwd3
        '
        Me.lbl_pwd3.AutoSize = True
        Me.lbl_pwd3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pwd3.Enabled = False
        Me.lbl_pwd3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_pwd3.Location = New System.Drawing.Point(7, 73)
        Me.lbl_pwd3.Name = "lbl_pwd3"
        Me.lbl_pwd3.Size = New System.Drawing.Size(65, 13)
        Me.lbl_pwd3.TabIndex = 18
        Me.lbl_pwd3.Text = "Password 3:"
        '
        'tb_pwd3
        '
        Me.tb_pwd3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tb_pwd3.Enabled = False
        Me.tb_pwd3.Location = New System.Drawing.Point(79, 66)
        Me.tb_pwd3.Name = "tb_pwd3"
        Me.tb_pwd3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.tb_pwd3.Size = New System.Drawing.Size(226, 20)
        Me.tb_pwd3.TabIndex = 17
        Me.tb_pwd3.UseSystemPasswordChar = True
        '
        'Passform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImage = My.Resources.Resources.Blue_gradient_dark
        Me.ClientSize = New System.Drawing.Size(322, 113)
        Me.Controls.Add(Me.lbl_pwd3)
        Me.Controls.Add(Me.tb_pwd3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_signin)
        Me.Controls.Add(Me.lbl_close)
        Me.Controls.Add(Me.lbl_title)
        Me.Controls.Add(Me.lbl_pwd2)
        Me.Controls.Add(Me.lbl_pwd1)
        Me.Controls.Add(Me.tb_pwd1)
        Me.Controls.Add(Me.tb_pwd2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Passform"
        Me.Opacity = 0.0R
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Passform"
        Me.TransparencyKey = System.Drawing.Color.Silver
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_signin As System.Windows.Forms.Button
    Friend WithEvents lbl_close As System.Windows.Forms.Label
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents lbl_pwd2 As System.Windows.Forms.Label
    Friend WithEvents lbl_pwd1 As System.Windows.Forms.Label
    Friend WithEvents tb_pwd1 As System.Windows.Forms.TextBox
    Friend WithEvents tb_pwd2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmr_fade As System.Windows.Forms.Timer
    Friend WithEvents tmr_appear As System.Windows.Forms.Timer
    Friend WithEvents lbl_pwd3 As System.Windows.Forms.Label
    Friend WithEvents tb_pwd3 As System.Windows.Forms.MaskedTextBox

End Class
