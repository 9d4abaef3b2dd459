<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opzioni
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Opzioni))
        Me.chkAutoClose = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkTop = New System.Windows.Forms.CheckBox
        Me.chkAutoStart = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkDisGuidaOperazioni = New System.Windows.Forms.CheckBox
        Me.lblVersione = New System.Windows.Forms.Label
        Me.linkLog = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkUnaNotifica = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'chkAutoClose
        '
        Me.chkAutoClose.AutoSize = True
        Me.chkAutoClose.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAutoClose.Location = New System.Drawing.Point(29, 23)
        Me.chkAutoClose.Name = "chkAutoClose"
        Me.chkAutoClose.Size = New System.Drawing.Size(192, 17)
        Me.chkAutoClose.TabIndex = 0
        Me.chkAutoClose.Text = "Nascondi finestra automaticamente"
        Me.chkAutoClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.Location = New System.Drawing.Point(267, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(277, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "(consigliato) Se abilitato nasconde automaticamente la finestra quando perde il f" & _
            "uoco."
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(188, 248)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "SALVA"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(270, 248)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnulla.TabIndex = 3
        Me.btnAnnulla.Text = "ANNULLA"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(267, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(277, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Se abilitato tiene la finestra sempre in primo piano."
        '
        'chkTop
        '
        Me.chkTop.AutoSize = True
        Me.chkTop.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTop.Location = New System.Drawing.Point(90, 63)
        Me.chkTop.Name = "chkTop"
        Me.chkTop.Size = New System.Drawing.Size(131, 17)
        Me.chkTop.TabIndex = 4
        Me.chkTop.Text = "Finestra in primo piano"
        Me.chkTop.UseVisualStyleBackColor = True
        '
        'chkAutoStart
        '
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAutoStart.Location = New System.Drawing.Point(14, 104)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(207, 17)
        Me.chkAutoStart.TabIndex = 12
        Me.chkAutoStart.Text = "Avvia programma all'avvio di Windows"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Info
        Me.Label4.Location = New System.Drawing.Point(267, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(277, 31)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "(consigliato) Esegue il programma automaticamente all'avvio di Windows."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Info
        Me.Label3.Location = New System.Drawing.Point(267, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(277, 31)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Se abilitato, disabilita l'assistenza all'uso di funzioni pertinenti con lo stato" & _
            " del messaggio."
        '
        'chkDisGuidaOperazioni
        '
        Me.chkDisGuidaOperazioni.AutoSize = True
        Me.chkDisGuidaOperazioni.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDisGuidaOperazioni.Location = New System.Drawing.Point(52, 147)
        Me.chkDisGuidaOperazioni.Name = "chkDisGuidaOperazioni"
        Me.chkDisGuidaOperazioni.Size = New System.Drawing.Size(169, 17)
        Me.chkDisGuidaOperazioni.TabIndex = 14
        Me.chkDisGuidaOperazioni.Text = "Disabilita assistente operazioni"
        Me.chkDisGuidaOperazioni.UseVisualStyleBackColor = True
        '
        'lblVersione
        '
        Me.lblVersione.AutoSize = True
        Me.lblVersione.Location = New System.Drawing.Point(442, 253)
        Me.lblVersione.Name = "lblVersione"
        Me.lblVersione.Size = New System.Drawing.Size(51, 13)
        Me.lblVersione.TabIndex = 16
        Me.lblVersione.Text = "Versione:"
        '
        'linkLog
        '
        Me.linkLog.AutoSize = True
        Me.linkLog.Location = New System.Drawing.Point(26, 253)
        Me.linkLog.Name = "linkLog"
        Me.linkLog.Size = New System.Drawing.Size(67, 13)
        Me.linkLog.TabIndex = 17
        Me.linkLog.TabStop = True
        Me.linkLog.Text = "Cartella LOG"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Info
        Me.Label5.Location = New System.Drawing.Point(267, 189)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(277, 31)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Se abilitato, visualizza una sola notifica per ogni messaggio nuovo."
        '
        'chkUnaNotifica
        '
        Me.chkUnaNotifica.AutoSize = True
        Me.chkUnaNotifica.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUnaNotifica.Location = New System.Drawing.Point(66, 189)
        Me.chkUnaNotifica.Name = "chkUnaNotifica"
        Me.chkUnaNotifica.Size = New System.Drawing.Size(155, 17)
        Me.chkUnaNotifica.TabIndex = 18
        Me.chkUnaNotifica.Text = "Visualizza una sola notifica "
        Me.chkUnaNotifica.UseVisualStyleBackColor = True
        '
        'Opzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 299)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkUnaNotifica)
        Me.Controls.Add(Me.linkLog)
        Me.Controls.Add(Me.lblVersione)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkDisGuidaOperazioni)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkAutoStart)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkTop)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkAutoClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Opzioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzioni"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAutoClose As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkTop As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkDisGuidaOperazioni As System.Windows.Forms.CheckBox
    Friend WithEvents lblVersione As System.Windows.Forms.Label
    Friend WithEvents linkLog As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkUnaNotifica As System.Windows.Forms.CheckBox
End Class
