<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BWliste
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lvWhite = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cxEliminaVoce = New System.Windows.Forms.ToolStripMenuItem
        Me.cxEliminaVoceAll = New System.Windows.Forms.ToolStripMenuItem
        Me.AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lvBlack = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lvCaselle = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.txtCerca = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnWAdd = New System.Windows.Forms.Button
        Me.lblWadd = New System.Windows.Forms.Label
        Me.txtWadd = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnBAdd = New System.Windows.Forms.Button
        Me.lblBadd = New System.Windows.Forms.Label
        Me.txtBadd = New System.Windows.Forms.TextBox
        Me.cxMenu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvWhite
        '
        Me.lvWhite.AutoArrange = False
        Me.lvWhite.BackColor = System.Drawing.Color.MintCream
        Me.lvWhite.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvWhite.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader1})
        Me.lvWhite.ContextMenuStrip = Me.cxMenu
        Me.lvWhite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvWhite.FullRowSelect = True
        Me.lvWhite.GridLines = True
        Me.lvWhite.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvWhite.HideSelection = False
        Me.lvWhite.Location = New System.Drawing.Point(6, 37)
        Me.lvWhite.Name = "lvWhite"
        Me.lvWhite.Size = New System.Drawing.Size(373, 201)
        Me.lvWhite.TabIndex = 41
        Me.lvWhite.UseCompatibleStateImageBehavior = False
        Me.lvWhite.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Voce"
        Me.ColumnHeader6.Width = 150
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Casella"
        Me.ColumnHeader1.Width = 195
        '
        'cxMenu
        '
        Me.cxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cxEliminaVoce, Me.cxEliminaVoceAll, Me.AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem})
        Me.cxMenu.Name = "cxMenu"
        Me.cxMenu.Size = New System.Drawing.Size(311, 70)
        '
        'cxEliminaVoce
        '
        Me.cxEliminaVoce.Name = "cxEliminaVoce"
        Me.cxEliminaVoce.Size = New System.Drawing.Size(310, 22)
        Me.cxEliminaVoce.Text = "Elimina questa voce"
        '
        'cxEliminaVoceAll
        '
        Me.cxEliminaVoceAll.Name = "cxEliminaVoceAll"
        Me.cxEliminaVoceAll.Size = New System.Drawing.Size(310, 22)
        Me.cxEliminaVoceAll.Text = "Elimina questa voce per tutte le mie caselle"
        '
        'AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem
        '
        Me.AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem.Name = "AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem"
        Me.AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem.Size = New System.Drawing.Size(310, 22)
        Me.AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem.Text = "Aggiungi questa voce per tutte le mie caselle"
        '
        'lvBlack
        '
        Me.lvBlack.AutoArrange = False
        Me.lvBlack.BackColor = System.Drawing.Color.MintCream
        Me.lvBlack.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvBlack.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvBlack.ContextMenuStrip = Me.cxMenu
        Me.lvBlack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvBlack.FullRowSelect = True
        Me.lvBlack.GridLines = True
        Me.lvBlack.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvBlack.HideSelection = False
        Me.lvBlack.Location = New System.Drawing.Point(13, 37)
        Me.lvBlack.Name = "lvBlack"
        Me.lvBlack.Size = New System.Drawing.Size(373, 201)
        Me.lvBlack.TabIndex = 42
        Me.lvBlack.UseCompatibleStateImageBehavior = False
        Me.lvBlack.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Voce"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Casella"
        Me.ColumnHeader3.Width = 195
        '
        'lvCaselle
        '
        Me.lvCaselle.AutoArrange = False
        Me.lvCaselle.BackColor = System.Drawing.Color.MintCream
        Me.lvCaselle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvCaselle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.lvCaselle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvCaselle.FullRowSelect = True
        Me.lvCaselle.GridLines = True
        Me.lvCaselle.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCaselle.HideSelection = False
        Me.lvCaselle.Location = New System.Drawing.Point(12, 12)
        Me.lvCaselle.MultiSelect = False
        Me.lvCaselle.Name = "lvCaselle"
        Me.lvCaselle.Size = New System.Drawing.Size(292, 135)
        Me.lvCaselle.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.lvCaselle.TabIndex = 43
        Me.lvCaselle.UseCompatibleStateImageBehavior = False
        Me.lvCaselle.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Le tue caselle"
        Me.ColumnHeader4.Width = 273
        '
        'btnChiudi
        '
        Me.btnChiudi.Location = New System.Drawing.Point(374, 486)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(75, 23)
        Me.btnChiudi.TabIndex = 44
        Me.btnChiudi.Text = "CHIUDI"
        Me.btnChiudi.UseVisualStyleBackColor = True
        '
        'txtCerca
        '
        Me.txtCerca.Location = New System.Drawing.Point(385, 131)
        Me.txtCerca.Name = "txtCerca"
        Me.txtCerca.Size = New System.Drawing.Size(182, 20)
        Me.txtCerca.TabIndex = 45
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(336, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "CERCA"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnWAdd)
        Me.GroupBox1.Controls.Add(Me.lblWadd)
        Me.GroupBox1.Controls.Add(Me.txtWadd)
        Me.GroupBox1.Controls.Add(Me.lvWhite)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 166)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(394, 307)
        Me.GroupBox1.TabIndex = 48
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "WHITE LIST"
        '
        'btnWAdd
        '
        Me.btnWAdd.Enabled = False
        Me.btnWAdd.Location = New System.Drawing.Point(155, 253)
        Me.btnWAdd.Name = "btnWAdd"
        Me.btnWAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnWAdd.TabIndex = 48
        Me.btnWAdd.Text = "Aggiungi"
        Me.btnWAdd.UseVisualStyleBackColor = True
        '
        'lblWadd
        '
        Me.lblWadd.AutoSize = True
        Me.lblWadd.Location = New System.Drawing.Point(9, 281)
        Me.lblWadd.Name = "lblWadd"
        Me.lblWadd.Size = New System.Drawing.Size(194, 13)
        Me.lblWadd.TabIndex = 47
        Me.lblWadd.Text = "aggiungi in white list per Tutte le caselle"
        '
        'txtWadd
        '
        Me.txtWadd.Location = New System.Drawing.Point(6, 253)
        Me.txtWadd.Name = "txtWadd"
        Me.txtWadd.Size = New System.Drawing.Size(143, 20)
        Me.txtWadd.TabIndex = 46
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnBAdd)
        Me.GroupBox2.Controls.Add(Me.lblBadd)
        Me.GroupBox2.Controls.Add(Me.txtBadd)
        Me.GroupBox2.Controls.Add(Me.lvBlack)
        Me.GroupBox2.Location = New System.Drawing.Point(420, 166)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(402, 307)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "BLACK LIST"
        '
        'btnBAdd
        '
        Me.btnBAdd.Enabled = False
        Me.btnBAdd.Location = New System.Drawing.Point(162, 253)
        Me.btnBAdd.Name = "btnBAdd"
        Me.btnBAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnBAdd.TabIndex = 50
        Me.btnBAdd.Text = "Aggiungi"
        Me.btnBAdd.UseVisualStyleBackColor = True
        '
        'lblBadd
        '
        Me.lblBadd.AutoSize = True
        Me.lblBadd.Location = New System.Drawing.Point(16, 281)
        Me.lblBadd.Name = "lblBadd"
        Me.lblBadd.Size = New System.Drawing.Size(195, 13)
        Me.lblBadd.TabIndex = 49
        Me.lblBadd.Text = "aggiungi in black list per Tutte le caselle"
        '
        'txtBadd
        '
        Me.txtBadd.Location = New System.Drawing.Point(13, 255)
        Me.txtBadd.Name = "txtBadd"
        Me.txtBadd.Size = New System.Drawing.Size(143, 20)
        Me.txtBadd.TabIndex = 48
        '
        'BWliste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 517)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvCaselle)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.txtCerca)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "BWliste"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione liste Black e White"
        Me.cxMenu.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvWhite As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvBlack As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvCaselle As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents txtCerca As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cxEliminaVoce As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxEliminaVoceAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblWadd As System.Windows.Forms.Label
    Friend WithEvents txtWadd As System.Windows.Forms.TextBox
    Friend WithEvents lblBadd As System.Windows.Forms.Label
    Friend WithEvents txtBadd As System.Windows.Forms.TextBox
    Friend WithEvents btnWAdd As System.Windows.Forms.Button
    Friend WithEvents btnBAdd As System.Windows.Forms.Button
End Class
