<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.StrumentiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsConnetti = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSconnetti = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaselleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsOpzioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsPosizionaForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.AncoraInBassoADestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AncoraInAltoADestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsChiudiProg = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsAggiornaElenchi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeWhiteBlackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsChangelog = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsStatusAristide = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsInfoLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tcElenchi = New System.Windows.Forms.TabControl()
        Me.tpNonConformi = New System.Windows.Forms.TabPage()
        Me.lvElencoNonConformi = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cxLista = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cxDettagli = New System.Windows.Forms.ToolStripMenuItem()
        Me.RispedisciMessaggioAlDestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cxWhiteManu = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxWaddManu = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxAddW = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxAddWall = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxAddDomW = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxAddDomWall = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxWdelManu = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxDelW = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxDelWall = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxBlackMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiungiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxAddB = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxAddBall = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxAddDomB = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxAddDomBall = New System.Windows.Forms.ToolStripMenuItem()
        Me.RimuoviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxDelB = New System.Windows.Forms.ToolStripMenuItem()
        Me.cxDelBall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cxDisNews = New System.Windows.Forms.ToolStripMenuItem()
        Me.tpConformi = New System.Windows.Forms.TabPage()
        Me.lvElencoConformi = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TimerCheck = New System.Windows.Forms.Timer(Me.components)
        Me.Notify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmMenuNotify = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChiudiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgAristide = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panLogin = New System.Windows.Forms.Panel()
        Me.chkAutoLogin = New System.Windows.Forms.CheckBox()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.chkRicordaPWD = New System.Windows.Forms.CheckBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.imgML = New System.Windows.Forms.PictureBox()
        Me.GiorniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiorniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiorniToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiorniToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiorniToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.tcElenchi.SuspendLayout()
        Me.tpNonConformi.SuspendLayout()
        Me.cxLista.SuspendLayout()
        Me.tpConformi.SuspendLayout()
        Me.cmMenuNotify.SuspendLayout()
        CType(Me.imgAristide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panLogin.SuspendLayout()
        CType(Me.imgML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StrumentiToolStripMenuItem1, Me.tsAggiornaElenchi, Me.ListeWhiteBlackToolStripMenuItem, Me.tsChangelog})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(556, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'StrumentiToolStripMenuItem1
        '
        Me.StrumentiToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsConnetti, Me.tsSconnetti, Me.tsAccount, Me.CaselleToolStripMenuItem, Me.tsOpzioni, Me.tsPosizionaForm, Me.tsChiudiProg})
        Me.StrumentiToolStripMenuItem1.Name = "StrumentiToolStripMenuItem1"
        Me.StrumentiToolStripMenuItem1.Size = New System.Drawing.Size(71, 20)
        Me.StrumentiToolStripMenuItem1.Text = "Strumenti"
        '
        'tsConnetti
        '
        Me.tsConnetti.Name = "tsConnetti"
        Me.tsConnetti.Size = New System.Drawing.Size(166, 22)
        Me.tsConnetti.Text = "Connetti"
        '
        'tsSconnetti
        '
        Me.tsSconnetti.Name = "tsSconnetti"
        Me.tsSconnetti.Size = New System.Drawing.Size(166, 22)
        Me.tsSconnetti.Text = "Sconetti"
        '
        'tsAccount
        '
        Me.tsAccount.Name = "tsAccount"
        Me.tsAccount.Size = New System.Drawing.Size(166, 22)
        Me.tsAccount.Text = "Account"
        '
        'CaselleToolStripMenuItem
        '
        Me.CaselleToolStripMenuItem.Name = "CaselleToolStripMenuItem"
        Me.CaselleToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CaselleToolStripMenuItem.Text = "Caselle da gestire"
        '
        'tsOpzioni
        '
        Me.tsOpzioni.Name = "tsOpzioni"
        Me.tsOpzioni.Size = New System.Drawing.Size(166, 22)
        Me.tsOpzioni.Text = "Opzioni"
        '
        'tsPosizionaForm
        '
        Me.tsPosizionaForm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AncoraInBassoADestraToolStripMenuItem, Me.AncoraInAltoADestraToolStripMenuItem})
        Me.tsPosizionaForm.Name = "tsPosizionaForm"
        Me.tsPosizionaForm.Size = New System.Drawing.Size(166, 22)
        Me.tsPosizionaForm.Text = "Posiziona finestra"
        '
        'AncoraInBassoADestraToolStripMenuItem
        '
        Me.AncoraInBassoADestraToolStripMenuItem.Name = "AncoraInBassoADestraToolStripMenuItem"
        Me.AncoraInBassoADestraToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AncoraInBassoADestraToolStripMenuItem.Text = "Ancora in basso a destra"
        '
        'AncoraInAltoADestraToolStripMenuItem
        '
        Me.AncoraInAltoADestraToolStripMenuItem.Name = "AncoraInAltoADestraToolStripMenuItem"
        Me.AncoraInAltoADestraToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AncoraInAltoADestraToolStripMenuItem.Text = "Ancora in alto a destra"
        '
        'tsChiudiProg
        '
        Me.tsChiudiProg.Name = "tsChiudiProg"
        Me.tsChiudiProg.Size = New System.Drawing.Size(166, 22)
        Me.tsChiudiProg.Text = "Chiudi"
        '
        'tsAggiornaElenchi
        '
        Me.tsAggiornaElenchi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GiorniToolStripMenuItem, Me.GiorniToolStripMenuItem1, Me.GiorniToolStripMenuItem2, Me.GiorniToolStripMenuItem3, Me.GiorniToolStripMenuItem4})
        Me.tsAggiornaElenchi.Name = "tsAggiornaElenchi"
        Me.tsAggiornaElenchi.Size = New System.Drawing.Size(68, 20)
        Me.tsAggiornaElenchi.Text = "Aggiorna"
        '
        'ListeWhiteBlackToolStripMenuItem
        '
        Me.ListeWhiteBlackToolStripMenuItem.Name = "ListeWhiteBlackToolStripMenuItem"
        Me.ListeWhiteBlackToolStripMenuItem.Size = New System.Drawing.Size(108, 20)
        Me.ListeWhiteBlackToolStripMenuItem.Text = "Liste White Black"
        '
        'tsChangelog
        '
        Me.tsChangelog.ForeColor = System.Drawing.Color.Red
        Me.tsChangelog.Name = "tsChangelog"
        Me.tsChangelog.Size = New System.Drawing.Size(54, 20)
        Me.tsChangelog.Text = "Novità"
        Me.tsChangelog.Visible = False
        '
        'StrumentiToolStripMenuItem
        '
        Me.StrumentiToolStripMenuItem.Name = "StrumentiToolStripMenuItem"
        Me.StrumentiToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.StrumentiToolStripMenuItem.Text = "Strumenti"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatusAristide, Me.tsInfoLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 276)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(556, 22)
        Me.StatusStrip.TabIndex = 3
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'tsStatusAristide
        '
        Me.tsStatusAristide.AutoSize = False
        Me.tsStatusAristide.Name = "tsStatusAristide"
        Me.tsStatusAristide.Size = New System.Drawing.Size(25, 17)
        '
        'tsInfoLabel
        '
        Me.tsInfoLabel.Name = "tsInfoLabel"
        Me.tsInfoLabel.Size = New System.Drawing.Size(161, 17)
        Me.tsInfoLabel.Text = "ARISTIDE Security Mail Systm"
        '
        'tcElenchi
        '
        Me.tcElenchi.Controls.Add(Me.tpNonConformi)
        Me.tcElenchi.Controls.Add(Me.tpConformi)
        Me.tcElenchi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcElenchi.Location = New System.Drawing.Point(0, 24)
        Me.tcElenchi.Name = "tcElenchi"
        Me.tcElenchi.SelectedIndex = 0
        Me.tcElenchi.Size = New System.Drawing.Size(556, 252)
        Me.tcElenchi.TabIndex = 4
        '
        'tpNonConformi
        '
        Me.tpNonConformi.Controls.Add(Me.lvElencoNonConformi)
        Me.tpNonConformi.Location = New System.Drawing.Point(4, 22)
        Me.tpNonConformi.Name = "tpNonConformi"
        Me.tpNonConformi.Padding = New System.Windows.Forms.Padding(3)
        Me.tpNonConformi.Size = New System.Drawing.Size(548, 226)
        Me.tpNonConformi.TabIndex = 0
        Me.tpNonConformi.Text = "Non Conformi"
        Me.tpNonConformi.UseVisualStyleBackColor = True
        '
        'lvElencoNonConformi
        '
        Me.lvElencoNonConformi.AutoArrange = False
        Me.lvElencoNonConformi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvElencoNonConformi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader12, Me.ColumnHeader11, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader15})
        Me.lvElencoNonConformi.ContextMenuStrip = Me.cxLista
        Me.lvElencoNonConformi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvElencoNonConformi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvElencoNonConformi.FullRowSelect = True
        Me.lvElencoNonConformi.GridLines = True
        Me.lvElencoNonConformi.HideSelection = False
        Me.lvElencoNonConformi.Location = New System.Drawing.Point(3, 3)
        Me.lvElencoNonConformi.MultiSelect = False
        Me.lvElencoNonConformi.Name = "lvElencoNonConformi"
        Me.lvElencoNonConformi.Size = New System.Drawing.Size(542, 220)
        Me.lvElencoNonConformi.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvElencoNonConformi.TabIndex = 41
        Me.lvElencoNonConformi.UseCompatibleStateImageBehavior = False
        Me.lvElencoNonConformi.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 20
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 10
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "ID"
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Data"
        Me.ColumnHeader3.Width = 93
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Da"
        Me.ColumnHeader4.Width = 92
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Oggetto"
        Me.ColumnHeader5.Width = 145
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "A"
        Me.ColumnHeader7.Width = 92
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "#"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 47
        '
        'cxLista
        '
        Me.cxLista.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cxDettagli, Me.RispedisciMessaggioAlDestToolStripMenuItem, Me.ToolStripSeparator1, Me.cxWhiteManu, Me.cxBlackMenu, Me.ToolStripSeparator2, Me.cxDisNews})
        Me.cxLista.Name = "cxLista"
        Me.cxLista.Size = New System.Drawing.Size(261, 126)
        '
        'cxDettagli
        '
        Me.cxDettagli.Name = "cxDettagli"
        Me.cxDettagli.Size = New System.Drawing.Size(260, 22)
        Me.cxDettagli.Text = "Dettagli messaggio"
        '
        'RispedisciMessaggioAlDestToolStripMenuItem
        '
        Me.RispedisciMessaggioAlDestToolStripMenuItem.Name = "RispedisciMessaggioAlDestToolStripMenuItem"
        Me.RispedisciMessaggioAlDestToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.RispedisciMessaggioAlDestToolStripMenuItem.Text = "Invia il messaggio al destinatario"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(257, 6)
        '
        'cxWhiteManu
        '
        Me.cxWhiteManu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cxWaddManu, Me.cxWdelManu})
        Me.cxWhiteManu.ForeColor = System.Drawing.Color.LimeGreen
        Me.cxWhiteManu.Name = "cxWhiteManu"
        Me.cxWhiteManu.Size = New System.Drawing.Size(260, 22)
        Me.cxWhiteManu.Text = "Gestione White list"
        '
        'cxWaddManu
        '
        Me.cxWaddManu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cxAddW, Me.cxAddWall, Me.cxAddDomW, Me.cxAddDomWall})
        Me.cxWaddManu.ForeColor = System.Drawing.Color.LimeGreen
        Me.cxWaddManu.Name = "cxWaddManu"
        Me.cxWaddManu.Size = New System.Drawing.Size(123, 22)
        Me.cxWaddManu.Text = "Aggiungi"
        '
        'cxAddW
        '
        Me.cxAddW.Name = "cxAddW"
        Me.cxAddW.Size = New System.Drawing.Size(343, 22)
        Me.cxAddW.Text = "Aggiungi mittente"
        '
        'cxAddWall
        '
        Me.cxAddWall.Name = "cxAddWall"
        Me.cxAddWall.Size = New System.Drawing.Size(343, 22)
        Me.cxAddWall.Text = "Aggiungi mittente per tutte le mie caselle"
        '
        'cxAddDomW
        '
        Me.cxAddDomW.Name = "cxAddDomW"
        Me.cxAddDomW.Size = New System.Drawing.Size(343, 22)
        Me.cxAddDomW.Text = "Aggiungi dominio mittente"
        '
        'cxAddDomWall
        '
        Me.cxAddDomWall.Name = "cxAddDomWall"
        Me.cxAddDomWall.Size = New System.Drawing.Size(343, 22)
        Me.cxAddDomWall.Text = "Aggiungi dominio mittente per tutte le mie caselle "
        '
        'cxWdelManu
        '
        Me.cxWdelManu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cxDelW, Me.cxDelWall})
        Me.cxWdelManu.ForeColor = System.Drawing.Color.LimeGreen
        Me.cxWdelManu.Name = "cxWdelManu"
        Me.cxWdelManu.Size = New System.Drawing.Size(123, 22)
        Me.cxWdelManu.Text = "Rimuovi"
        '
        'cxDelW
        '
        Me.cxDelW.Name = "cxDelW"
        Me.cxDelW.Size = New System.Drawing.Size(287, 22)
        Me.cxDelW.Text = "Rimuovi mittente"
        '
        'cxDelWall
        '
        Me.cxDelWall.Name = "cxDelWall"
        Me.cxDelWall.Size = New System.Drawing.Size(287, 22)
        Me.cxDelWall.Text = "Rimuovi mittente per tutte le mie caselle"
        '
        'cxBlackMenu
        '
        Me.cxBlackMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AggiungiToolStripMenuItem, Me.RimuoviToolStripMenuItem})
        Me.cxBlackMenu.ForeColor = System.Drawing.Color.Red
        Me.cxBlackMenu.Name = "cxBlackMenu"
        Me.cxBlackMenu.Size = New System.Drawing.Size(260, 22)
        Me.cxBlackMenu.Text = "Gestione Black list"
        '
        'AggiungiToolStripMenuItem
        '
        Me.AggiungiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cxAddB, Me.cxAddBall, Me.cxAddDomB, Me.cxAddDomBall})
        Me.AggiungiToolStripMenuItem.Name = "AggiungiToolStripMenuItem"
        Me.AggiungiToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.AggiungiToolStripMenuItem.Text = "Aggiungi"
        '
        'cxAddB
        '
        Me.cxAddB.Name = "cxAddB"
        Me.cxAddB.Size = New System.Drawing.Size(340, 22)
        Me.cxAddB.Text = "Aggiungi mittente"
        '
        'cxAddBall
        '
        Me.cxAddBall.Name = "cxAddBall"
        Me.cxAddBall.Size = New System.Drawing.Size(340, 22)
        Me.cxAddBall.Text = "Aggiungi mittente per tutte le mie caselle"
        '
        'cxAddDomB
        '
        Me.cxAddDomB.Name = "cxAddDomB"
        Me.cxAddDomB.Size = New System.Drawing.Size(340, 22)
        Me.cxAddDomB.Text = "Aggiungi dominio mittente"
        '
        'cxAddDomBall
        '
        Me.cxAddDomBall.Name = "cxAddDomBall"
        Me.cxAddDomBall.Size = New System.Drawing.Size(340, 22)
        Me.cxAddDomBall.Text = "Aggiungi dominio mittente per tutte le mie caselle"
        '
        'RimuoviToolStripMenuItem
        '
        Me.RimuoviToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cxDelB, Me.cxDelBall})
        Me.RimuoviToolStripMenuItem.Name = "RimuoviToolStripMenuItem"
        Me.RimuoviToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.RimuoviToolStripMenuItem.Text = "Rimuovi"
        '
        'cxDelB
        '
        Me.cxDelB.Name = "cxDelB"
        Me.cxDelB.Size = New System.Drawing.Size(287, 22)
        Me.cxDelB.Text = "Rimuovi mittente"
        '
        'cxDelBall
        '
        Me.cxDelBall.Name = "cxDelBall"
        Me.cxDelBall.Size = New System.Drawing.Size(287, 22)
        Me.cxDelBall.Text = "Rimuovi mittente per tutte le mie caselle"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(257, 6)
        '
        'cxDisNews
        '
        Me.cxDisNews.Enabled = False
        Me.cxDisNews.ForeColor = System.Drawing.Color.Coral
        Me.cxDisNews.Name = "cxDisNews"
        Me.cxDisNews.Size = New System.Drawing.Size(260, 22)
        Me.cxDisNews.Text = "Chiedi disiscrizione dalla newsletter"
        '
        'tpConformi
        '
        Me.tpConformi.Controls.Add(Me.lvElencoConformi)
        Me.tpConformi.Location = New System.Drawing.Point(4, 22)
        Me.tpConformi.Name = "tpConformi"
        Me.tpConformi.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConformi.Size = New System.Drawing.Size(548, 226)
        Me.tpConformi.TabIndex = 1
        Me.tpConformi.Text = "Conformi"
        Me.tpConformi.UseVisualStyleBackColor = True
        '
        'lvElencoConformi
        '
        Me.lvElencoConformi.AutoArrange = False
        Me.lvElencoConformi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvElencoConformi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader6, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvElencoConformi.ContextMenuStrip = Me.cxLista
        Me.lvElencoConformi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvElencoConformi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvElencoConformi.FullRowSelect = True
        Me.lvElencoConformi.GridLines = True
        Me.lvElencoConformi.HideSelection = False
        Me.lvElencoConformi.Location = New System.Drawing.Point(3, 3)
        Me.lvElencoConformi.MultiSelect = False
        Me.lvElencoConformi.Name = "lvElencoConformi"
        Me.lvElencoConformi.Size = New System.Drawing.Size(542, 220)
        Me.lvElencoConformi.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvElencoConformi.TabIndex = 42
        Me.lvElencoConformi.UseCompatibleStateImageBehavior = False
        Me.lvElencoConformi.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 20
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = ""
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 10
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "ID"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Data"
        Me.ColumnHeader9.Width = 93
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Da"
        Me.ColumnHeader10.Width = 92
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Oggetto"
        Me.ColumnHeader13.Width = 145
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "A"
        Me.ColumnHeader14.Width = 92
        '
        'TimerCheck
        '
        Me.TimerCheck.Interval = 300000
        '
        'Notify
        '
        Me.Notify.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Notify.ContextMenuStrip = Me.cmMenuNotify
        Me.Notify.Icon = CType(resources.GetObject("Notify.Icon"), System.Drawing.Icon)
        Me.Notify.Text = "ARISTIDE"
        Me.Notify.Visible = True
        '
        'cmMenuNotify
        '
        Me.cmMenuNotify.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChiudiToolStripMenuItem})
        Me.cmMenuNotify.Name = "cmMenuNotify"
        Me.cmMenuNotify.Size = New System.Drawing.Size(110, 26)
        '
        'ChiudiToolStripMenuItem
        '
        Me.ChiudiToolStripMenuItem.Name = "ChiudiToolStripMenuItem"
        Me.ChiudiToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.ChiudiToolStripMenuItem.Text = "Chiudi"
        '
        'imgAristide
        '
        Me.imgAristide.Image = CType(resources.GetObject("imgAristide.Image"), System.Drawing.Image)
        Me.imgAristide.Location = New System.Drawing.Point(29, 13)
        Me.imgAristide.Name = "imgAristide"
        Me.imgAristide.Size = New System.Drawing.Size(159, 179)
        Me.imgAristide.TabIndex = 5
        Me.imgAristide.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(227, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "UTENTE:"
        '
        'panLogin
        '
        Me.panLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLogin.Controls.Add(Me.chkAutoLogin)
        Me.panLogin.Controls.Add(Me.chkAutoStart)
        Me.panLogin.Controls.Add(Me.txtUser)
        Me.panLogin.Controls.Add(Me.chkRicordaPWD)
        Me.panLogin.Controls.Add(Me.btnLogin)
        Me.panLogin.Controls.Add(Me.txtPassword)
        Me.panLogin.Controls.Add(Me.Label2)
        Me.panLogin.Controls.Add(Me.imgAristide)
        Me.panLogin.Controls.Add(Me.Label1)
        Me.panLogin.Location = New System.Drawing.Point(48, 96)
        Me.panLogin.Name = "panLogin"
        Me.panLogin.Size = New System.Drawing.Size(478, 208)
        Me.panLogin.TabIndex = 43
        '
        'chkAutoLogin
        '
        Me.chkAutoLogin.AutoSize = True
        Me.chkAutoLogin.Location = New System.Drawing.Point(230, 122)
        Me.chkAutoLogin.Name = "chkAutoLogin"
        Me.chkAutoLogin.Size = New System.Drawing.Size(77, 17)
        Me.chkAutoLogin.TabIndex = 50
        Me.chkAutoLogin.Text = "Auto Login"
        Me.chkAutoLogin.UseVisualStyleBackColor = True
        '
        'chkAutoStart
        '
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.Location = New System.Drawing.Point(230, 145)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(207, 17)
        Me.chkAutoStart.TabIndex = 49
        Me.chkAutoStart.Text = "Avvia programma all'avvio di Windows"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(287, 34)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(176, 20)
        Me.txtUser.TabIndex = 48
        '
        'chkRicordaPWD
        '
        Me.chkRicordaPWD.AutoSize = True
        Me.chkRicordaPWD.Location = New System.Drawing.Point(230, 99)
        Me.chkRicordaPWD.Name = "chkRicordaPWD"
        Me.chkRicordaPWD.Size = New System.Drawing.Size(111, 17)
        Me.chkRicordaPWD.TabIndex = 47
        Me.chkRicordaPWD.Text = "Ricorda password"
        Me.chkRicordaPWD.UseVisualStyleBackColor = True
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(266, 171)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 23)
        Me.btnLogin.TabIndex = 46
        Me.btnLogin.Text = "LOGIN"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(287, 61)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtPassword.TabIndex = 45
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(208, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "PASSWORD:"
        '
        'imgML
        '
        Me.imgML.Image = CType(resources.GetObject("imgML.Image"), System.Drawing.Image)
        Me.imgML.Location = New System.Drawing.Point(426, 0)
        Me.imgML.Name = "imgML"
        Me.imgML.Size = New System.Drawing.Size(118, 23)
        Me.imgML.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgML.TabIndex = 44
        Me.imgML.TabStop = False
        '
        'GiorniToolStripMenuItem
        '
        Me.GiorniToolStripMenuItem.Name = "GiorniToolStripMenuItem"
        Me.GiorniToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GiorniToolStripMenuItem.Text = "3 giorni"
        '
        'GiorniToolStripMenuItem1
        '
        Me.GiorniToolStripMenuItem1.Name = "GiorniToolStripMenuItem1"
        Me.GiorniToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.GiorniToolStripMenuItem1.Text = "5 giorni"
        '
        'GiorniToolStripMenuItem2
        '
        Me.GiorniToolStripMenuItem2.Name = "GiorniToolStripMenuItem2"
        Me.GiorniToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.GiorniToolStripMenuItem2.Text = "10 giorni"
        '
        'GiorniToolStripMenuItem3
        '
        Me.GiorniToolStripMenuItem3.Name = "GiorniToolStripMenuItem3"
        Me.GiorniToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.GiorniToolStripMenuItem3.Text = "20 giorni"
        '
        'GiorniToolStripMenuItem4
        '
        Me.GiorniToolStripMenuItem4.Name = "GiorniToolStripMenuItem4"
        Me.GiorniToolStripMenuItem4.Size = New System.Drawing.Size(152, 22)
        Me.GiorniToolStripMenuItem4.Text = "30 giorni"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 298)
        Me.Controls.Add(Me.imgML)
        Me.Controls.Add(Me.panLogin)
        Me.Controls.Add(Me.tcElenchi)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(572, 336)
        Me.Name = "Main"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ARISTIDE Security Mail System - by Northwind Software"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.tcElenchi.ResumeLayout(False)
        Me.tpNonConformi.ResumeLayout(False)
        Me.cxLista.ResumeLayout(False)
        Me.tpConformi.ResumeLayout(False)
        Me.cmMenuNotify.ResumeLayout(False)
        CType(Me.imgAristide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panLogin.ResumeLayout(False)
        Me.panLogin.PerformLayout()
        CType(Me.imgML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tcElenchi As System.Windows.Forms.TabControl
    Friend WithEvents tpNonConformi As System.Windows.Forms.TabPage
    Friend WithEvents tpConformi As System.Windows.Forms.TabPage
    Friend WithEvents lvElencoNonConformi As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvElencoConformi As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents StrumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StrumentiToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsConnetti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSconnetti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsPosizionaForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsChiudiProg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerCheck As System.Windows.Forms.Timer
    Friend WithEvents Notify As System.Windows.Forms.NotifyIcon
    Friend WithEvents CaselleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsAggiornaElenchi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsStatusAristide As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsInfoLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmMenuNotify As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChiudiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsOpzioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListeWhiteBlackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxLista As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cxDettagli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cxWhiteManu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxWaddManu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxWdelManu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxBlackMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AggiungiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RimuoviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxDelW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxAddW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxDelWall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxDelB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxDelBall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxAddWall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxAddDomW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxAddDomWall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxAddB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxAddBall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxAddDomB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cxAddDomBall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RispedisciMessaggioAlDestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgAristide As System.Windows.Forms.PictureBox
    Friend WithEvents panLogin As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents chkRicordaPWD As System.Windows.Forms.CheckBox
    Friend WithEvents imgML As System.Windows.Forms.PictureBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents tsChangelog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cxDisNews As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AncoraInBassoADestraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AncoraInAltoADestraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GiorniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GiorniToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GiorniToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GiorniToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GiorniToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem

End Class
