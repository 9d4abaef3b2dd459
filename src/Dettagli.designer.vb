<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dettagli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dettagli))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDa = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblOggetto = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblClasse = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblStato = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.lblPunteggioTXT = New System.Windows.Forms.Label()
        Me.lblPunteggio = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNL = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(66, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ID messaggio"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblID.Location = New System.Drawing.Point(144, 20)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(18, 13)
        Me.lblID.TabIndex = 1
        Me.lblID.Text = "ID"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Location = New System.Drawing.Point(144, 51)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(28, 13)
        Me.lblData.TabIndex = 3
        Me.lblData.Text = "data"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(107, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Data"
        '
        'lblDa
        '
        Me.lblDa.AutoSize = True
        Me.lblDa.Location = New System.Drawing.Point(144, 82)
        Me.lblDa.Name = "lblDa"
        Me.lblDa.Size = New System.Drawing.Size(22, 13)
        Me.lblDa.TabIndex = 5
        Me.lblDa.Text = "DA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(92, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Mittente"
        '
        'lblA
        '
        Me.lblA.AutoSize = True
        Me.lblA.Location = New System.Drawing.Point(144, 107)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(14, 13)
        Me.lblA.TabIndex = 7
        Me.lblA.Text = "A"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(74, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Destinatario"
        '
        'lblOggetto
        '
        Me.lblOggetto.AutoSize = True
        Me.lblOggetto.Location = New System.Drawing.Point(144, 135)
        Me.lblOggetto.Name = "lblOggetto"
        Me.lblOggetto.Size = New System.Drawing.Size(60, 13)
        Me.lblOggetto.TabIndex = 9
        Me.lblOggetto.Text = "OGGETTO"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(92, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Oggetto"
        '
        'lblClasse
        '
        Me.lblClasse.AutoSize = True
        Me.lblClasse.Location = New System.Drawing.Point(200, 166)
        Me.lblClasse.Name = "lblClasse"
        Me.lblClasse.Size = New System.Drawing.Size(48, 13)
        Me.lblClasse.TabIndex = 11
        Me.lblClasse.Text = "CLASSE"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(61, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Classificazione"
        '
        'lblStato
        '
        Me.lblStato.Location = New System.Drawing.Point(144, 166)
        Me.lblStato.Name = "lblStato"
        Me.lblStato.Size = New System.Drawing.Size(43, 13)
        Me.lblStato.TabIndex = 12
        '
        'btnChiudi
        '
        Me.btnChiudi.Location = New System.Drawing.Point(283, 276)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(75, 23)
        Me.btnChiudi.TabIndex = 13
        Me.btnChiudi.Text = "CHIUDI"
        Me.btnChiudi.UseVisualStyleBackColor = True
        '
        'lblPunteggioTXT
        '
        Me.lblPunteggioTXT.AutoSize = True
        Me.lblPunteggioTXT.Location = New System.Drawing.Point(49, 195)
        Me.lblPunteggioTXT.Name = "lblPunteggioTXT"
        Me.lblPunteggioTXT.Size = New System.Drawing.Size(88, 13)
        Me.lblPunteggioTXT.TabIndex = 14
        Me.lblPunteggioTXT.Text = "Punteggio SPAM"
        '
        'lblPunteggio
        '
        Me.lblPunteggio.AutoSize = True
        Me.lblPunteggio.Location = New System.Drawing.Point(144, 195)
        Me.lblPunteggio.Name = "lblPunteggio"
        Me.lblPunteggio.Size = New System.Drawing.Size(71, 13)
        Me.lblPunteggio.TabIndex = 15
        Me.lblPunteggio.Text = "PUNTEGGIO"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(77, 226)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "News letter"
        '
        'lblNL
        '
        Me.lblNL.AutoSize = True
        Me.lblNL.Location = New System.Drawing.Point(147, 225)
        Me.lblNL.Name = "lblNL"
        Me.lblNL.Size = New System.Drawing.Size(39, 13)
        Me.lblNL.TabIndex = 17
        Me.lblNL.Text = "Label8"
        '
        'Dettagli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 311)
        Me.Controls.Add(Me.lblNL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblPunteggio)
        Me.Controls.Add(Me.lblPunteggioTXT)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.lblStato)
        Me.Controls.Add(Me.lblClasse)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblOggetto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblDa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dettagli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dettagli messaggio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblDa As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblOggetto As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblClasse As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblStato As System.Windows.Forms.Label
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lblPunteggioTXT As System.Windows.Forms.Label
    Friend WithEvents lblPunteggio As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNL As System.Windows.Forms.Label
End Class
