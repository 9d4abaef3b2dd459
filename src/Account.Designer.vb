<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Account
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.cbAutoLogin = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.tbUtente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkRicordaPWD = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRicordaPWD)
        Me.GroupBox1.Controls.Add(Me.btnAnnulla)
        Me.GroupBox1.Controls.Add(Me.cbAutoLogin)
        Me.GroupBox1.Controls.Add(Me.btnOK)
        Me.GroupBox1.Controls.Add(Me.tbPassword)
        Me.GroupBox1.Controls.Add(Me.tbUtente)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 123)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(168, 85)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 6
        Me.btnAnnulla.Text = "ANNULLA"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'cbAutoLogin
        '
        Me.cbAutoLogin.AutoSize = True
        Me.cbAutoLogin.Location = New System.Drawing.Point(21, 84)
        Me.cbAutoLogin.Name = "cbAutoLogin"
        Me.cbAutoLogin.Size = New System.Drawing.Size(77, 17)
        Me.cbAutoLogin.TabIndex = 5
        Me.cbAutoLogin.Text = "Auto Login"
        Me.cbAutoLogin.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(285, 85)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(103, 50)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(142, 20)
        Me.tbPassword.TabIndex = 3
        '
        'tbUtente
        '
        Me.tbUtente.Location = New System.Drawing.Point(103, 24)
        Me.tbUtente.Name = "tbUtente"
        Me.tbUtente.Size = New System.Drawing.Size(265, 20)
        Me.tbUtente.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Password:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Utente:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkRicordaPWD
        '
        Me.chkRicordaPWD.AutoSize = True
        Me.chkRicordaPWD.Location = New System.Drawing.Point(251, 53)
        Me.chkRicordaPWD.Name = "chkRicordaPWD"
        Me.chkRicordaPWD.Size = New System.Drawing.Size(106, 17)
        Me.chkRicordaPWD.TabIndex = 7
        Me.chkRicordaPWD.Text = "ricorda password"
        Me.chkRicordaPWD.UseVisualStyleBackColor = True
        '
        'Account
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 144)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Account"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Account"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents tbUtente As System.Windows.Forms.TextBox
    Friend WithEvents cbAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents chkRicordaPWD As System.Windows.Forms.CheckBox
End Class
