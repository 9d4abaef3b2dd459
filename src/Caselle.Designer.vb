<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Caselle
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
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.lvElenco = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnSALVA = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnChiudi
        '
        Me.btnChiudi.Location = New System.Drawing.Point(283, 242)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(75, 23)
        Me.btnChiudi.TabIndex = 0
        Me.btnChiudi.Text = "ANNULLA"
        Me.btnChiudi.UseVisualStyleBackColor = True
        '
        'lvElenco
        '
        Me.lvElenco.AutoArrange = False
        Me.lvElenco.BackColor = System.Drawing.Color.MintCream
        Me.lvElenco.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvElenco.CheckBoxes = True
        Me.lvElenco.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvElenco.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvElenco.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvElenco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvElenco.GridLines = True
        Me.lvElenco.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvElenco.HideSelection = False
        Me.lvElenco.Location = New System.Drawing.Point(0, 0)
        Me.lvElenco.MultiSelect = False
        Me.lvElenco.Name = "lvElenco"
        Me.lvElenco.Size = New System.Drawing.Size(549, 236)
        Me.lvElenco.TabIndex = 40
        Me.lvElenco.UseCompatibleStateImageBehavior = False
        Me.lvElenco.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Casella"
        Me.ColumnHeader6.Width = 297
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Report giornaliero"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 112
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Report settimanale"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 113
        '
        'btnSALVA
        '
        Me.btnSALVA.Location = New System.Drawing.Point(202, 242)
        Me.btnSALVA.Name = "btnSALVA"
        Me.btnSALVA.Size = New System.Drawing.Size(75, 23)
        Me.btnSALVA.TabIndex = 41
        Me.btnSALVA.Text = "SALVA"
        Me.btnSALVA.UseVisualStyleBackColor = True
        '
        'Caselle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSALVA)
        Me.Controls.Add(Me.lvElenco)
        Me.Controls.Add(Me.btnChiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Caselle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Caselle"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lvElenco As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSALVA As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
