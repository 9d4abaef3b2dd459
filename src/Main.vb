''' <summary>
''' Main window of a tray-resident mail client. It logs in with a stored or typed password, keeps
''' the operative state up to date with a timer, and shows two message lists, Non Conformi and
''' Conformi. Each list has a context menu that calls VoceWBFly to add or remove senders and
''' domains. Closing the window only hides it; the program ends only through tsChiudiProg_Click.
''' Registry values (PWD, UTENTE, LAST_CHECK, window bounds) and module globals such as OPERATIVO,
''' UTENTE, N_GIORNI_LOAD and DIS_ASSOP are shared with other code, and every menu action reads the
''' first selected row of whichever list has one, checking Non Conformi first.
''' </summary>
Public Class Main

    ''' <summary>
    ''' Deactivate fires whenever another window takes focus, and with AUTO_CLOSE the form drops
    ''' back to the tray. LAST_CHECK_PER_LISTE is stamped on every deactivation, hidden or not.
    ''' tsChiudiProg_Click saves the same kind of timestamp as LAST_CHECK, and Form1_Load restores
    ''' it.
    ''' </summary>
    Private Sub Main_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        If AUTO_CLOSE = True Then
            Me.Hide()
        End If
        LAST_CHECK_PER_LISTE = Now
    End Sub

    ''' <summary>
    ''' Every close request is cancelled, so the title-bar X only minimises and hides the form
    ''' behind the tray icon. tsChiudiProg_Click, which ends with End, is the way out of the
    ''' program.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True 'blocca la chiusura
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Startup runs in a fixed order. The registry key is created when no VERSIONE value exists,
    ''' then the current version and program path are written, and GetParam runs before any of the
    ''' globals tested below are read. Then the login panel or the lists are shown, the lists are
    ''' sized, the log is opened and the timer started, and last the saved token or password is used
    ''' to go operative.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If LeggiReg("VERSIONE") = Nothing Then CreaReg("Software\GalveNia")
        ScriviReg("VERSIONE", VERSIONE)
        ScriviReg("PROGRAM_PATH", AppPath)
        GetParam()
        ' tsChiudiProg_Click writes LAST_CHECK as Now, and CDate converts it back here, so the
        ' stored text must stay in a form CDate can parse.
        If LeggiReg("LAST_CHECK") <> "" Then LAST_CHECK_PER_LISTE = CDate(LeggiReg("LAST_CHECK"))
        ' The lists appear at once only when a password is stored and AUTO_LOGIN is on. Otherwise
        ' the login panel is centred and pre-filled.
        If LeggiReg("PWD") <> "" And AUTO_LOGIN = True Then
            tcElenchi.Visible = True
            panLogin.Visible = False
        Else
            tcElenchi.Visible = False
            ' Centring uses the form's outer size. For example, a width of 800 and a panel of 300
            ' give Left = 250. CInt rounds half to even, so 501/2 = 250.5 also becomes 250.
            panLogin.Left = CInt((Me.Width - panLogin.Width) / 2)
            panLogin.Top = CInt((Me.Height - panLogin.Height) / 2)
            ' A known UTENTE is shown read-only, so only the password can be typed. With no UTENTE
            ' the user field stays editable.
            If UTENTE <> "" Then
                txtUser.Text = UTENTE
                txtUser.ReadOnly = True
            Else
                txtUser.ReadOnly = False
            End If
            chkAutoLogin.Checked = AUTO_LOGIN
            ' The auto-start box is hidden once AUTO_START is already set, and shown otherwise.
            If SetCheckBox_regEdit("AUTO_START") = True Then chkAutoStart.Visible = False Else chkAutoStart.Visible = True
            chkRicordaPWD.Checked = SetCheckBox_regEdit("RICORDA_PWD")
            panLogin.Visible = True
            txtPassword.Select()
        End If

        ' True goes to the Non Conformi list and False to the Conformi list, the same flags the
        ' two Resize handlers pass.
        DimensionaLista(lvElencoNonConformi, True)
        DimensionaLista(lvElencoConformi, False)

        CreaLog()
        LOG("Versione programma: " & VERSIONE)

        ' Only the check mark of the 3-day item is set here. SetNumGiorni is not called, so
        ' startup triggers no list load and no prompt from it.
        GiorniToolStripMenuItem.Checked = True
        ' TimerCheck starts before the login branch, so its periodic token check also covers a
        ' login below that fails or is skipped.
        TimerCheck.Start()

        If AUTO_LOGIN = True Then
            tsConnetti.Enabled = False
            tsSconnetti.Enabled = True
            LOG("Verifico stato token")
            ' With no token, the stored password is decrypted with PassP and handed to SmartLogin,
            ' the same call tsConnetti_Click makes.
            If TOKEN = "" Then
                LOG("Token non presente, richiedo")
                SmartLogin(AES_Decrypt(LeggiReg("PWD"), PassP))
            Else
                LOG("Token presente, verifico validità in corso")

                If CheckToken() = True Then
                    LOG("Token valido")
                    OPERATIVO = True
                    OperativoSet(True)
                    Dim RigaNuovaVersione As String = ""
                    If NUOVA_VERSIONE <> "" Then RigaNuovaVersione = "ATTENZIONE: è disponibile una nuova versione, la " & NUOVA_VERSIONE & vbNewLine
                    ' The balloon shows for 2000 ms, and the new-version line is included only
                    ' when NUOVA_VERSIONE is non-empty.
                    Notify.ShowBalloonTip(2000, "ARISTIDE Security Mail System", VERSIONE & " è in esecuzione." & vbNewLine & RigaNuovaVersione & "Fai click su questa icona per aprire l'interfaccia", ToolTipIcon.Info)
                Else
                    LOG("Token non valido (Err LI905)")
                    ' Up to three more checks run one second apart (nc = 0, 1, 2, logged as 1/3 to
                    ' 3/3). Thread.Sleep runs on the UI thread, so the form does not respond
                    ' during the waits, about three seconds plus the CheckToken calls.
                    For nc = 0 To 2
                        LOG("Tentativo " & nc + 1 & "/3 login (Err LI917)")
                        Threading.Thread.Sleep(1000)
                        If CheckToken() = True Then
                            LOG("Login avvenuto al tentativo " & nc + 1 & "/3")
                            OperativoSet(True)
                            Exit For
                        End If
                    Next

                    ' The message after the retries tells the user that the timer keeps retrying
                    ' on its own.
                    If OPERATIVO = False Then
                        MessageBox.Show("Il tentativo di login è fallito. Controllare le credenziali di accesso e la connessione ad internet del sistema." & vbNewLine & vbNewLine & "Il sistema riproverà la connessione automaticamente all'intervallo stabilito. Potete verificare lo stato della connessione con il colore dell'icona di ARISTIDE nella try bar del sistema. Quando la connessione è avvenuta in modo corretto, l'icona non sarà più rossa.", "LOGIN FALLITO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        LOG("Token non valido (Err LI902)")
                        OperativoSet(False)
                    End If


                End If
            End If
        Else
            ' Without AUTO_LOGIN the program starts non-operative, with only the connect item
            ' enabled.
            OperativoSet(False)
            tsConnetti.Enabled = True
            tsSconnetti.Enabled = False
        End If

        ' Both lists share one ColumnClick handler. It is wired here instead of with Handles, so
        ' it receives whichever ListView was clicked as sender.
        AddHandler lvElencoNonConformi.ColumnClick, AddressOf lvElencoXConformi_ColumnClick
        AddHandler lvElencoConformi.ColumnClick, AddressOf lvElencoXConformi_ColumnClick

    End Sub

    ''' <summary>
    ''' Tab index 1 reloads the Conformi list on each click of the tab control. Its flag string sets
    ''' the first two of six positions, while SetNumGiorni loads the Non Conformi list with the
    ''' other four.
    ''' </summary>
    Private Sub tcelenchi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcElenchi.Click
        If tcElenchi.SelectedIndex = 1 Then
            AggiornaElenchi("1,1,0,0,0,0", SPEC_EMAIL, Nothing, lvElencoConformi)
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables all thirteen add, remove and unsubscribe context-menu items at once.
    ''' cxDettagli and the resend item are not touched, so details and resend stay available for any
    ''' selection.
    ''' </summary>
    Public Sub setAllCx(ByVal stato As Boolean)
        cxAddB.Enabled = stato
        cxAddBall.Enabled = stato
        cxAddDomB.Enabled = stato
        cxAddDomBall.Enabled = stato
        cxAddDomW.Enabled = stato
        cxAddDomWall.Enabled = stato
        cxAddW.Enabled = stato
        cxAddWall.Enabled = stato
        cxDelB.Enabled = stato
        cxDelBall.Enabled = stato
        cxDelW.Enabled = stato
        cxDelWall.Enabled = stato
        cxDisNews.Enabled = stato
    End Sub

    ''' <summary>
    ''' Works out which context-menu actions apply to the clicked row. Click is raised only when an
    ''' item is hit, so with nothing selected the menu keeps its previous state.
    ''' </summary>
    Private Sub lvElencoNonConformi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvElencoNonConformi.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            ' possiamo accedere alla descrizione dell'elemento selezionato:
            If DIS_ASSOP = False Then
                ' Column 1 holds the class code. A Coral fore colour on column 4 marks a
                ' newsletter row, the same marker Dettagli reads.
                Dim Classe As String = lvElencoNonConformi.SelectedItems(0).SubItems(1).Text
                Dim DaNewsLetter As Boolean = lvElencoNonConformi.SelectedItems(0).SubItems(4).ForeColor = Color.Coral

                ' Everything is disabled first so each case lists only what it allows. A class
                ' that matches no case leaves at most cxDisNews enabled.
                setAllCx(False)
                Select Case Classe
                    Case "V"
                        cxAddB.Enabled = True
                        cxAddBall.Enabled = True
                    ' "HS" and "S" enable the same items: add the sender to B or W for the user or
                    ' for all, add the domain to W for all, and remove from W for all.
                    Case "HS"
                        cxAddB.Enabled = True
                        cxAddBall.Enabled = True
                        cxAddW.Enabled = True
                        cxAddWall.Enabled = True
                        cxAddDomWall.Enabled = True
                        cxDelWall.Enabled = True
                    Case "S"
                        cxAddB.Enabled = True
                        cxAddBall.Enabled = True
                        cxAddW.Enabled = True
                        cxAddWall.Enabled = True
                        cxAddDomWall.Enabled = True
                        cxDelWall.Enabled = True
                    ' For rows already classed W or B, only the matching removals are offered.
                    Case "W"
                        cxDelW.Enabled = True
                        cxDelWall.Enabled = True
                    Case "B"
                        cxDelB.Enabled = True
                        cxDelBall.Enabled = True
                    Case Else
                        ' NULLA

                End Select

                ' Unsubscribe is offered only for newsletter rows, whatever their class.
                cxDisNews.Enabled = DaNewsLetter
            Else
                ' With DIS_ASSOP set there is no filtering by class, and every action is enabled.
                setAllCx(True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills a modal detail dialog from one row's columns: 2 ID, 3 date, 4 lblDa (also the
    ''' newsletter marker), 5 subject, 6 lblA, and 1 the class code, turned into text and colour by
    ''' GetTipoMsg and SetColorFromTipo. Extra is True for Non Conformi rows, and only then is
    ''' column 7 read. An empty column 7 leaves lblPunteggio unchanged.
    ''' </summary>
    Public Sub Dettagli(ByVal item As ListViewItem, ByVal Extra As Boolean)

        Dim frm As New GalveNia.Dettagli


        frm.lblID.Text = item.SubItems(2).Text
        frm.lblData.Text = item.SubItems(3).Text
        frm.lblDa.Text = item.SubItems(4).Text
        frm.lblA.Text = item.SubItems(6).Text
        frm.lblOggetto.Text = item.SubItems(5).Text
        frm.lblClasse.Text = GetTipoMsg(item.SubItems(1).Text)
        frm.lblStato.BackColor = SetColorFromTipo(item.SubItems(1).Text)
        If Extra = True Then
            If item.SubItems(7).Text <> "" Then frm.lblPunteggio.Text = item.SubItems(7).Text
        Else
            frm.lblPunteggio.Visible = False
            frm.lblPunteggioTXT.Visible = False
        End If

        If item.SubItems(4).ForeColor = Color.Coral Then
            frm.lblNL.Text = "messaggio proveniente da news letter"
            frm.lblNL.ForeColor = Color.Coral
        Else
            frm.lblNL.Text = "no"
            frm.lblNL.ForeColor = Color.Black
        End If

        ' ShowDialog blocks until the dialog closes, and a new dialog instance is built on every
        ' call.
        frm.ShowDialog()


    End Sub

    ''' <summary>
    ''' A double-click goes through the details menu handler, which picks whichever list has a
    ''' selection.
    ''' </summary>
    Private Sub lvElencoNonConformi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvElencoNonConformi.DoubleClick
        cxDettagli_Click(Nothing, Nothing)
    End Sub

    Private Sub lvElencoNonConformi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvElencoNonConformi.Resize
        DimensionaLista(sender, True)
    End Sub

    ''' <summary>
    ''' Only columns 1 and 3 to 7 sort, and clicks on 0 and 2 are ignored. The direction is stored
    ''' once per ListView in Sorting, not per column. From None or Ascending the list sorts
    ''' Descending on the clicked column, otherwise Ascending. So a click on a new column after a
    ''' descending sort starts ascending.
    ''' </summary>
    Private Sub lvElencoXConformi_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        If (e.Column = 1 Or e.Column = 3 Or e.Column = 4 Or e.Column = 5 Or e.Column = 6 Or e.Column = 7) Then
            ' sender is typed Object, so these member calls are late-bound.
            ' Columns.Item(e.Column).ListView is the clicked list itself.
            If (sender.Columns.Item(e.Column).ListView.Sorting <> System.Windows.Forms.SortOrder.Descending) Then
                sender.ListViewItemSorter = New ListViewItemComparer(e.Column, System.Windows.Forms.SortOrder.Descending)
                sender.Columns.Item(e.Column).ListView.Sorting = System.Windows.Forms.SortOrder.Descending
            ElseIf (sender.Columns.Item(e.Column).ListView.Sorting <> System.Windows.Forms.SortOrder.Ascending) Then
                sender.ListViewItemSorter = New ListViewItemComparer(e.Column, System.Windows.Forms.SortOrder.Ascending)
                sender.Columns.Item(e.Column).ListView.Sorting = System.Windows.Forms.SortOrder.Ascending
            End If
        End If
    End Sub

    ''' <summary>
    ''' On Conformi rows, W rows can only be removed from W. Every other class gets all eight add
    ''' actions for sender and domain, and no removal.
    ''' </summary>
    Private Sub lvElencoConformi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvElencoConformi.Click
        If lvElencoConformi.SelectedItems.Count > 0 Then

            ' possiamo accedere alla descrizione dell'elemento selezionato:
            If DIS_ASSOP = False Then
                Dim Classe As String = lvElencoConformi.SelectedItems(0).SubItems(1).Text
                Dim DaNewsLetter As Boolean = lvElencoConformi.SelectedItems(0).SubItems(4).ForeColor = Color.Coral

                setAllCx(False)
                Select Case Classe

                    Case "W"
                        cxDelW.Enabled = True
                        cxDelWall.Enabled = True

                    Case Else
                        cxAddB.Enabled = True
                        cxAddBall.Enabled = True
                        cxAddDomB.Enabled = True
                        cxAddDomBall.Enabled = True
                        cxAddW.Enabled = True
                        cxAddDomW.Enabled = True
                        cxAddWall.Enabled = True
                        cxAddDomWall.Enabled = True
                End Select

                cxDisNews.Enabled = DaNewsLetter
            Else
                setAllCx(True)
            End If

        End If
    End Sub

    Private Sub lvElencoConformi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvElencoConformi.DoubleClick
        cxDettagli_Click(Nothing, Nothing)
    End Sub

    Private Sub lvElencoConformi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvElencoConformi.Resize
        DimensionaLista(sender, False)
    End Sub

    Private Sub Main_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps imgML 25 px in from the right edge. A form width of 800 and an imgML width of 100
        ' give Left = 675.
        imgML.Left = Me.Width - (imgML.Width + 25)
    End Sub

    ''' <summary>
    ''' Saves the window bounds. The anchor menu items call this directly, because moving the form
    ''' from code does not raise ResizeEnd.
    ''' </summary>
    Private Sub Main_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ScriviReg("FORM_HEIGHT", Me.Height)
        ScriviReg("FORM_WIDTH", Me.Width)
        ScriviReg("FORM_LEFT", Me.Left)
        ScriviReg("FORM_TOP", Me.Top)
    End Sub

    Private Sub tsConnetti_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsConnetti.Click
        ' Reconnects with the stored, encrypted password, without asking for a new one.
        SmartLogin(AES_Decrypt(LeggiReg("PWD"), PassP))
    End Sub

    ''' <summary>
    ''' Goes non-operative and swaps the connect and disconnect items. With a stored password the
    ''' lists stay visible. Otherwise the login panel is centred as in Form1_Load, but the check
    ''' boxes are not reset.
    ''' </summary>
    Private Sub tsSconnetti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsSconnetti.Click
        OperativoSet(False)

        tsSconnetti.Enabled = False
        tsConnetti.Enabled = True

        If LeggiReg("PWD") <> "" Then
            tcElenchi.Visible = True
            panLogin.Visible = False
        Else
            tcElenchi.Visible = False
            panLogin.Left = CInt((Me.Width - panLogin.Width) / 2)
            panLogin.Top = CInt((Me.Height - panLogin.Height) / 2)
            If UTENTE <> "" Then
                txtUser.Text = UTENTE
                txtUser.ReadOnly = True
            Else
                txtUser.ReadOnly = False
            End If

            panLogin.Visible = True
            txtPassword.Select()
        End If

    End Sub

    Private Sub tsAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsAccount.Click
        Dim frm As New Account
        frm.ShowDialog()

    End Sub

    Private Sub tsChiudiProg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsChiudiProg.Click
        ' Only Yes closes the program; No, Cancel and the default second button leave it running.
        ' End stops execution at once and bypasses the FormClosing handler that would cancel. The
        ' tray icon is disposed first so it does not stay in the tray.
        If MessageBox.Show("Chiudendo il programma, non sarà più possibile gestire Aristide.", "ATTENZIONE", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            Notify.Dispose()
            ScriviReg("LAST_CHECK", Now)
            End
        End If
    End Sub

    ''' <summary>
    ''' Each tick rechecks the token and sets the operative state either way, so a lost or restored
    ''' connection is noticed at every timer interval.
    ''' </summary>
    Private Sub TimerCheck_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheck.Tick
        LOG("Token presente, verifico validità in corso")
        If CheckToken() = True Then
            LOG("Token valido")
            OperativoSet(True)
        Else
            LOG("Token non valido (Err TC901)")
            OperativoSet(False)
        End If

    End Sub

    ''' <summary>
    ''' A left click toggles the window. A hidden or minimised form is shown, restored and
    ''' activated, and a visible one is hidden. Other buttons are ignored here.
    ''' </summary>
    Private Sub Notify_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Notify.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Me.Visible = False Or Me.WindowState = FormWindowState.Minimized Then
                Me.Visible = True
                Me.WindowState = FormWindowState.Normal
                Me.BringToFront()
                Me.Activate()
            Else
                Me.Visible = False
            End If
        End If
    End Sub

    Private Sub CaselleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaselleToolStripMenuItem.Click
        Dim frm As New Caselle
        frm.ShowDialog()
    End Sub

    Private Sub tsAggiornaElenchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsAggiornaElenchi.Click

    End Sub

    Private Sub ChiudiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChiudiToolStripMenuItem.Click
        tsChiudiProg_Click(Nothing, Nothing)
    End Sub

    Private Sub tsOpzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsOpzioni.Click
        Dim frm As New Opzioni
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Selecting in one list clears the other list's selection. The action handlers below test Non
    ''' Conformi first, so a selection left there would win over one in Conformi.
    ''' </summary>
    Private Sub lvElencoConformi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvElencoConformi.SelectedIndexChanged
        lvElencoNonConformi.SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' The list window opens only while OPERATIVO is True. Show is non-modal, and each click
    ''' creates another instance.
    ''' </summary>
    Private Sub ListeWhiteBlackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeWhiteBlackToolStripMenuItem.Click
        If OPERATIVO = False Then
            MessageBox.Show("Non è presente una connessione al server.", "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim WBliste_new As New BWliste
            WBliste_new.Show()
        End If

    End Sub

    Private Sub lvElencoNonConformi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvElencoNonConformi.SelectedIndexChanged
        lvElencoConformi.SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' Non Conformi rows are shown with the score (Extra True), Conformi rows without it.
    ''' </summary>
    Private Sub cxDettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxDettagli.Click
        ' possiamo accedere alla descrizione dell'elemento selezionato:
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dettagli(lvElencoNonConformi.SelectedItems(0), True)
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dettagli(lvElencoConformi.SelectedItems(0), False)
        End If
    End Sub

    Private Sub RispedisciMessaggioAlDestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RispedisciMessaggioAlDestToolStripMenuItem.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            ReSendMsg(lvElencoNonConformi.SelectedItems(0))
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            ReSendMsg(lvElencoConformi.SelectedItems(0))
        End If

    End Sub

    ''' <summary>
    ''' An empty user stops at once, and an empty password only marks its field. UTENTE is written
    ''' before SmartLogin, so it is kept even if the login fails. On success the remember-password,
    ''' auto-start and auto-login choices are stored as "1" or "0". A password that is not
    ''' remembered is stored as empty, which makes Form1_Load and tsSconnetti_Click show the login
    ''' panel later.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        If txtUser.Text = "" Then
            txtUser.BackColor = System.Drawing.Color.LightCoral
            txtUser.Select()
            Exit Sub
        End If
        If txtPassword.Text = "" Then
            txtPassword.BackColor = System.Drawing.Color.LightCoral
            txtPassword.Select()
        Else
            ScriviReg("UTENTE", txtUser.Text)
            If SmartLogin(txtPassword.Text) = True Then
                ' The password is stored only as AES_Encrypt output with PassP, which Form1_Load
                ' and tsConnetti_Click turn back with AES_Decrypt.
                If chkRicordaPWD.Checked = True Then
                    ScriviReg("PWD", AES_Encrypt(txtPassword.Text, PassP))
                    ScriviReg("RICORDA_PWD", "1")
                Else
                    ScriviReg("PWD", "")
                    ScriviReg("RICORDA_PWD", "0")
                End If
                If chkAutoStart.Checked = True Then
                    ScriviReg("AUTO_START", "1")
                Else
                    ScriviReg("AUTO_START", "0")
                End If
                If chkAutoLogin.Checked = True Then
                    ScriviReg("AUTO_LOGIN", "1")
                Else
                    ScriviReg("AUTO_LOGIN", "0")
                End If
                panLogin.Visible = False
                tcElenchi.Visible = True
                txtPassword.Text = ""
            Else
                ' The text is cleared before the red colour is set because clearing raises
                ' TextChanged, which resets the colour to white; swapping these lines would lose
                ' the red mark.
                txtPassword.Text = ""
                txtPassword.BackColor = System.Drawing.Color.LightCoral
                txtPassword.Select()
            End If
        End If
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        ' Enter (character 13) submits the login, like the button.
        If e.KeyChar = Chr(13) Then btnLogin_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Any edit removes the red error colour set by btnLogin_Click.
    ''' </summary>
    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        txtPassword.BackColor = Color.White
    End Sub

    Private Sub txtUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUser.TextChanged
        txtUser.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' All the cx list handlers follow one pattern on column 4 of the selected row. VoceWBFly gets
    ''' "1" for add or "2" for remove; UTENTE, or "" for the all variants; the full text, or
    ''' GetDominio of it for the Dom variants; and "1" for the W items or "2" for the B items. This
    ''' handler adds the text to W for UTENTE.
    ''' </summary>
    Private Sub cxAddW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxAddW.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", UTENTE, msgfrom, "1")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", UTENTE, msgfrom, "1")
        End If
    End Sub

    ''' <summary>
    ''' Adds the text to W with an empty user, the all variant.
    ''' </summary>
    Private Sub cxAddWall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxAddWall.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", "", msgfrom, "1")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", "", msgfrom, "1")
        End If
    End Sub

    ''' <summary>
    ''' Adds the sender's domain, through GetDominio, to W for all.
    ''' </summary>
    Private Sub cxAddDomWall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxAddDomWall.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", "", GetDominio(msgfrom), "1")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", "", GetDominio(msgfrom), "1")
        End If
    End Sub

    ''' <summary>
    ''' Removes from W for all, passing the full text and not the domain.
    ''' </summary>
    Private Sub cxDelWall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxDelWall.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("2", "", msgfrom, "1")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("2", "", msgfrom, "1")
        End If
    End Sub

    Private Sub tsChangelog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsChangelog.Click
        Dim frm As New VerAdmin
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds the domain to W for UTENTE.
    ''' </summary>
    Private Sub cxAddDomW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxAddDomW.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", UTENTE, GetDominio(msgfrom), "1")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", UTENTE, GetDominio(msgfrom), "1")
        End If
    End Sub

    ''' <summary>
    ''' Removes the text from W for UTENTE.
    ''' </summary>
    Private Sub cxDelW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxDelW.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("2", UTENTE, msgfrom, "1")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("2", UTENTE, msgfrom, "1")
        End If
    End Sub

    ''' <summary>
    ''' Adds the text to B for UTENTE.
    ''' </summary>
    Private Sub cxAddB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxAddB.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", UTENTE, msgfrom, "2")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", UTENTE, msgfrom, "2")
        End If
    End Sub

    ''' <summary>
    ''' Adds the text to B for all.
    ''' </summary>
    Private Sub cxAddBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxAddBall.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", "", msgfrom, "2")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", "", msgfrom, "2")
        End If
    End Sub

    ''' <summary>
    ''' Adds the domain to B for UTENTE.
    ''' </summary>
    Private Sub cxAddDomB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxAddDomB.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", UTENTE, GetDominio(msgfrom), "2")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", UTENTE, GetDominio(msgfrom), "2")
        End If
    End Sub

    ''' <summary>
    ''' Adds the domain to B for all.
    ''' </summary>
    Private Sub cxAddDomBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxAddDomBall.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", "", GetDominio(msgfrom), "2")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("1", "", GetDominio(msgfrom), "2")
        End If
    End Sub

    ''' <summary>
    ''' Removes the text from B for UTENTE.
    ''' </summary>
    Private Sub cxDelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxDelB.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("2", UTENTE, msgfrom, "2")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("2", UTENTE, msgfrom, "2")
        End If
    End Sub

    ''' <summary>
    ''' Removes the text from B for all.
    ''' </summary>
    Private Sub cxDelBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxDelBall.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoNonConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("2", "", msgfrom, "2")
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            Dim msgfrom As String = lvElencoConformi.SelectedItems(0).SubItems(4).Text
            VoceWBFly("2", "", msgfrom, "2")
        End If
    End Sub

    ''' <summary>
    ''' The confirmation is logged and shown only when ReqDisNewsLetter returns True. A False result
    ''' shows nothing here.
    ''' </summary>
    Private Sub cxDisNews_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxDisNews.Click
        If lvElencoNonConformi.SelectedItems.Count > 0 Then

            If ReqDisNewsLetter(lvElencoNonConformi.SelectedItems(0)) = True Then
                LOG("Richiesta di disiscrizione per " & lvElencoNonConformi.SelectedItems(0).SubItems(4).Text & " inviata correttamente")
                MessageBox.Show("La richiesta di disiscrizione alla newsletter " & lvElencoNonConformi.SelectedItems(0).SubItems(4).Text & " è stata inviata." & vbNewLine & vbNewLine & "La conferma della disiscrizione, se accettata, arriva direttamente dal proprietario della newsletter.", "NEWSLETTER", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        ElseIf lvElencoConformi.SelectedItems.Count > 0 Then
            If ReqDisNewsLetter(lvElencoConformi.SelectedItems(0)) = True Then
                LOG("Richiesta di disiscrizione per " & lvElencoConformi.SelectedItems(0).SubItems(4).Text & " inviata correttamente")
                MessageBox.Show("La richiesta di disiscrizione alla newsletter " & lvElencoConformi.SelectedItems(0).SubItems(4).Text & " è stata inviata." & vbNewLine & vbNewLine & "La conferma della disiscrizione, se accettata, arriva direttamente dal proprietario della newsletter.", "NEWSLETTER", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    Private Sub AncoraInBassoADestraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AncoraInBassoADestraToolStripMenuItem.Click
        ' Moves the form to the bottom-right corner of the primary screen's working area. A
        ' 1920x1040 area and a 400x600 form give (1520, 440). The position is then saved as after
        ' a manual move.
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
        Main_ResizeEnd(Nothing, Nothing)
    End Sub

    Private Sub AncoraInAltoADestraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AncoraInAltoADestraToolStripMenuItem.Click
        ' Moves the form to the top right, one pixel below the top edge, then saves the position
        ' the same way.
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, 1)
        Main_ResizeEnd(Nothing, Nothing)
    End Sub

    Private Sub ToolStripComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GiorniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiorniToolStripMenuItem.Click
        ' Each day item sets N_GIORNI_LOAD (3, 5, 10, 20 or 30) before SetNumGiorni reads it. Only
        ' this 3-day item skips the confirmation prompt.
        N_GIORNI_LOAD = 3
        SetNumGiorni(GiorniToolStripMenuItem)
    End Sub

    Private Sub GiorniToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiorniToolStripMenuItem1.Click
        N_GIORNI_LOAD = 5
        SetNumGiorni(GiorniToolStripMenuItem1)
    End Sub

    Private Sub GiorniToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiorniToolStripMenuItem2.Click
        N_GIORNI_LOAD = 10
        SetNumGiorni(GiorniToolStripMenuItem2)
    End Sub

    Private Sub GiorniToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiorniToolStripMenuItem3.Click
        N_GIORNI_LOAD = 20
        SetNumGiorni(GiorniToolStripMenuItem3)
    End Sub

    Private Sub GiorniToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiorniToolStripMenuItem4.Click
        N_GIORNI_LOAD = 30
        SetNumGiorni(GiorniToolStripMenuItem4)
    End Sub

    ''' <summary>
    ''' Every drop-down item of tsAggiornaElenchi is cast to ToolStripMenuItem by the typed For
    ''' Each, so a separator or other item type added to that menu would throw InvalidCastException.
    ''' Above 3 days the user must answer Yes (default button is Cancel); any other answer resets to
    ''' 3 and calls itself with the 3-day item, which does not ask again, so the recursion is only
    ''' one level deep. The Non Conformi list is then loaded once with the chosen days, while
    ''' operative.
    ''' </summary>
    Public Sub SetNumGiorni(ByVal VoceCheck As System.Windows.Forms.ToolStripMenuItem)


        For Each VoceMenu As System.Windows.Forms.ToolStripMenuItem In tsAggiornaElenchi.DropDownItems
            VoceMenu.Checked = False
        Next
        ' Passing Nothing just clears every check mark.
        If VoceCheck IsNot Nothing Then VoceCheck.Checked = True

        If N_GIORNI_LOAD > 3 Then
            If MessageBox.Show("La selezione di intervalli di tempo superiori ai 3 giorni potrebbe rallentare il carimento delle liste." & vbNewLine & vbNewLine & "Continuare ?", "ATTENZIONE", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3) <> Windows.Forms.DialogResult.Yes Then
                N_GIORNI_LOAD = 3
                SetNumGiorni(GiorniToolStripMenuItem)
                Exit Sub
            End If
        End If
        ' This six-position flag string is the complement of the one tcelenchi_Click uses for the
        ' Conformi tab.
        If OPERATIVO = True Then AggiornaElenchi("0,0,1,1,1,1", SPEC_EMAIL, lvElencoNonConformi, Nothing)
    End Sub

    
End Class
