''' <summary>
''' What the user does through the forms and the module, against the stand-in.
''' </summary>
Public Class MaschereTests
    Inherits Banco

    <Fact>
    Public Sub AvvioMostraIlPannelloDiLogin()
        ' A first start with an empty registry records VERSIONE and PROGRAM_PATH and shows the
        ' login panel with an editable user box. It also creates the day's log file, named
        ' yyyyMMdd.log.
        Avvia()
        Assert.Equal(VERSIONE, LeggiReg("VERSIONE"))
        Assert.Equal(AppPath, LeggiReg("PROGRAM_PATH"))
        Assert.True(Principale.panLogin.Visible)
        Assert.False(Principale.tcElenchi.Visible)
        Assert.False(Principale.txtUser.ReadOnly)
        Assert.True(Principale.chkAutoStart.Visible)
        Assert.True(Principale.Notify.Visible)
        Assert.True(IO.File.Exists(IO.Path.Combine(PathLog, Format(Now, "yyyyMMdd") & ".log")))
        ' Once UTENTE and AUTO_START=1 are stored, the next start locks the user box to that name
        ' and hides the auto-start option.
        ScriviReg("UTENTE", Utente)
        ScriviReg("AUTO_START", "1")
        Avvia()
        Assert.True(Principale.txtUser.ReadOnly)
        Assert.Equal(Utente, Principale.txtUser.Text)
        Assert.False(Principale.chkAutoStart.Visible)
    End Sub

    <Fact>
    Public Sub LoginDalPannello()
        Avvia()
        ' Checks run in order. An empty user box is marked LightCoral first. With a user filled
        ' in, an empty password is marked next.
        Principale.btnLogin.PerformClick()
        Assert.Equal(Color.LightCoral, Principale.txtUser.BackColor)
        Principale.txtUser.Text = Utente
        Principale.btnLogin.PerformClick()
        Assert.Equal(Color.LightCoral, Principale.txtPassword.BackColor)
        Principale.txtPassword.Text = "sbagliata"
        ' A wrong password empties the field, keeps it marked and stores neither PWD nor TOKEN.
        Principale.btnLogin.PerformClick()
        Assert.Equal("", Principale.txtPassword.Text)
        Assert.Equal(Color.LightCoral, Principale.txtPassword.BackColor)
        Assert.Equal("", LeggiReg("PWD"))
        Assert.Equal("", LeggiReg("TOKEN"))
        Principale.txtPassword.Text = Password
        Principale.chkAutoLogin.Checked = True
        ' Pressing Enter (character 13) in the password box logs in just as the button does.
        Chiama(Principale, "txtPassword_KeyPress", New KeyPressEventArgs(ChrW(13)))
        ' With auto login chosen here, the token is stored and AUTO_LOGIN becomes "1". RICORDA_PWD
        ' stays "0" and PWD stays empty.
        Assert.NotEqual("", LeggiReg("TOKEN"))
        Assert.Equal("", LeggiReg("PWD"))
        Assert.Equal("1", LeggiReg("AUTO_LOGIN"))
        Assert.Equal("0", LeggiReg("RICORDA_PWD"))
        Assert.False(Principale.panLogin.Visible)
        Assert.True(Principale.tcElenchi.Visible)
        Assert.True(OPERATIVO)
        ' After login the non-conforming list holds only classes B, HS, S and V, never C or W.
        Assert.Equal({"B", "HS", "S", "V"}, Colonna(Principale.lvElencoNonConformi, 1).Distinct().OrderBy(Function(c) c).ToArray())
    End Sub

    <Fact>
    Public Sub LoginAutomaticoAllAvvio()
        ' Automatic login at start needs the user name, the password encrypted with PassP, and
        ' AUTO_LOGIN set to "1".
        ScriviReg("UTENTE", Utente)
        ScriviReg("PWD", AES_Encrypt(Password, PassP))
        ScriviReg("AUTO_LOGIN", "1")
        Avvia()
        Assert.True(OPERATIVO)
        Assert.NotEqual("", LeggiReg("TOKEN"))
        ' A second start with OPERATIVO reset logs in again without raising any message title.
        OPERATIVO = False
        Avvia()
        Assert.True(OPERATIVO)
        Assert.False(Principale.panLogin.Visible)
        Assert.Empty(Titoli)
        ' A rejected stored token makes the start fail even though PWD is still stored. The
        ' failure comes after at least three seconds and ends in a single LOGIN FALLITO title.
        ScriviReg("TOKEN", "scaduto")
        Dim inizio As Date = Now
        Avvia()
        Assert.True((Now - inizio).TotalSeconds >= 3)
        Assert.Equal({"LOGIN FALLITO"}, Titoli)
        Assert.False(OPERATIVO)
    End Sub

    <Fact>
    Public Sub ConnettiSconnetti()
        Accedi()
        ' Disconnecting clears OPERATIVO and swaps which of the two toolbar buttons is enabled,
        ' but the lists stay visible.
        Principale.tsSconnetti.PerformClick()
        Assert.False(OPERATIVO)
        Assert.True(Principale.tsConnetti.Enabled)
        Assert.False(Principale.tsSconnetti.Enabled)
        Assert.True(Principale.tcElenchi.Visible)
        Principale.tsConnetti.PerformClick()
        Assert.True(OPERATIVO)
        Assert.False(Principale.tsConnetti.Enabled)
        ' With no stored password, disconnecting brings back the login panel with the user box
        ' read-only.
        ScriviReg("PWD", "")
        Principale.tsSconnetti.PerformClick()
        Assert.True(Principale.panLogin.Visible)
        Assert.True(Principale.txtUser.ReadOnly)
    End Sub

    <Fact>
    Public Sub ControlloTokenOgni5Minuti()
        Accedi()
        Assert.True(Principale.TimerCheck.Enabled)
        ' 300000 ms is the five-minute interval of the token check.
        Assert.Equal(300000, Principale.TimerCheck.Interval)
        ' A tick with an invalid token takes the program offline.
        TOKEN = "scaduto"
        Chiama(Principale, "TimerCheck_Tick_1")
        Assert.False(OPERATIVO)
        TOKEN = LeggiReg("TOKEN")
        Principale.lvElencoNonConformi.Items.Clear()
        ' A tick with the stored token reconnects and refills the cleared list with its five
        ' non-conforming rows.
        Chiama(Principale, "TimerCheck_Tick_1")
        Assert.True(OPERATIVO)
        Assert.Equal(5, Principale.lvElencoNonConformi.Items.Count)
    End Sub

    <Fact>
    Public Sub ListeNonConformiEConformi()
        Accedi()
        Dim nc As ListView = Principale.lvElencoNonConformi
        ' Ids 3 to 7 are non-conforming. Row 3 has the Coral sender, and row 4 is an HS row scored
        ' 12.4.
        Assert.Equal({"3", "4", "5", "6", "7"}, Colonna(nc, 2).OrderBy(Function(c) c).ToArray())
        Assert.Equal(Color.Coral, Riga(nc, "3").SubItems(4).ForeColor)
        Assert.Equal(SetColorFromTipo("HS"), Riga(nc, "4").BackColor)
        Assert.Equal("12.4", Riga(nc, "4").SubItems(7).Text)
        ' The conforming list stays empty until its tab is selected and tcelenchi_Click runs,
        ' which loads ids 1, 2 and 8.
        Assert.Empty(Principale.lvElencoConformi.Items)
        Principale.tcElenchi.SelectedIndex = 1
        Chiama(Principale, "tcelenchi_Click")
        Assert.Equal({"1", "2", "8"}, Colonna(Principale.lvElencoConformi, 2).OrderBy(Function(c) c).ToArray())
        Assert.Equal({"C", "W", "C"}, {"1", "2", "8"}.Select(Function(id) Riga(Principale.lvElencoConformi, id).SubItems(1).Text).ToArray())
    End Sub

    <Fact>
    Public Sub OrdinamentoEFinestra()
        Accedi()
        Dim nc As ListView = Principale.lvElencoNonConformi
        ' The first click on a column sorts it descending, and a second click on the same column
        ' switches to ascending.
        Chiama(Principale, "lvElencoXConformi_ColumnClick", New ColumnClickEventArgs(3), nc)
        Dim date_ As String() = Colonna(nc, 3)
        Assert.Equal(date_.OrderByDescending(Function(d) d).ToArray(), date_)
        Chiama(Principale, "lvElencoXConformi_ColumnClick", New ColumnClickEventArgs(3), nc)
        date_ = Colonna(nc, 3)
        Assert.Equal(date_.OrderBy(Function(d) d).ToArray(), date_)
        Chiama(Principale, "lvElencoXConformi_ColumnClick", New ColumnClickEventArgs(7), nc)
        ' A newly clicked column starts descending again. "12.4" before "8.0" confirms numeric
        ' ordering, since as text "8.0" would come first.
        Assert.Equal({"12.4", "8.0", "6.5", "4.0", "2.0"}, Colonna(nc, 7))

        Principale.AncoraInAltoADestraToolStripMenuItem.PerformClick()
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Top right places the form at x = working-area width minus form width, with y = 1. Bottom
        ' right also subtracts the form height from the working-area height.
        Assert.Equal(New Point(area.Width - Principale.Width, 1), Principale.Location)
        Principale.AncoraInBassoADestraToolStripMenuItem.PerformClick()
        Assert.Equal(New Point(area.Width - Principale.Width, area.Height - Principale.Height), Principale.Location)
        ' The anchored position is saved to FORM_LEFT and FORM_TOP, and the next Avvia restores
        ' it.
        Assert.Equal(CStr(Principale.Left), LeggiReg("FORM_LEFT"))
        Assert.Equal(CStr(Principale.Top), LeggiReg("FORM_TOP"))
        Dim posizione As Point = Principale.Location
        Avvia()
        Assert.Equal(posizione, Principale.Location)

        ' Closing the form only hides it. Each left click on the tray icon then toggles its
        ' visibility.
        Principale.Close()
        Assert.False(Principale.Visible)
        Chiama(Principale, "Notify_Click", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.True(Principale.Visible)
        Chiama(Principale, "Notify_Click", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.False(Principale.Visible)
        ' Quitting from the menu asks one question titled ATTENZIONE, and No is the answer
        ' returned here.
        Risposta = DialogResult.No
        Principale.tsChiudiProg.PerformClick()
        Assert.Equal({"ATTENZIONE"}, Titoli)
    End Sub

    <Fact>
    Public Sub GiorniDaCaricare()
        Accedi()
        ' Choosing a longer range asks under ATTENZIONE. Answering Yes reloads the list, which now
        ' also includes id 9.
        Risposta = DialogResult.Yes
        Principale.GiorniToolStripMenuItem2.PerformClick()
        Assert.Equal({"3", "4", "5", "6", "7", "9"}, Colonna(Principale.lvElencoNonConformi, 2).OrderBy(Function(c) c).ToArray())
        Assert.Equal({"ATTENZIONE"}, Titoli)
        Risposta = DialogResult.No
        Principale.GiorniToolStripMenuItem3.PerformClick()
        ' Refusing the next range leaves N_GIORNI_LOAD at 3 with the first range item checked, and
        ' the list no longer contains id 9.
        Assert.Equal(3, N_GIORNI_LOAD)
        Assert.True(Principale.GiorniToolStripMenuItem.Checked)
        Assert.False(Principale.GiorniToolStripMenuItem3.Checked)
        Assert.DoesNotContain("9", Colonna(Principale.lvElencoNonConformi, 2))
    End Sub

    <Fact>
    Public Sub DettagliMessaggio()
        Accedi()
        Dim letti As New List(Of String)
        ' Azione receives the Dettagli form as it opens, so its labels can be read before it
        ' closes.
        Azione = Sub(f)
                     Dim d As Dettagli = CType(f, Dettagli)
                     letti.AddRange({d.lblID.Text, d.lblDa.Text, d.lblA.Text, d.lblOggetto.Text, d.lblClasse.Text, d.lblPunteggio.Text, CStr(d.lblPunteggio.Visible), d.lblNL.Text})
                     Assert.Equal(SetColorFromTipo("S"), d.lblStato.BackColor)
                 End Sub
        Scegli(Principale.lvElencoNonConformi, "3")
        Principale.cxDettagli.PerformClick()
        ' Row 3 shows its id, sender, recipient, subject and class text, plus a visible score of
        ' 6.5. Its newsletter label carries the newsletter sentence.
        Assert.Equal({"3", "promo@negozio.it", Utente, "Saldi di fine anno", GetTipoMsg("S"), "6.5", "True", "messaggio proveniente da news letter"}, letti)
        letti.Clear()
        Azione = Sub(f) letti.AddRange({CType(f, Dettagli).lblID.Text, CStr(CType(f, Dettagli).lblPunteggio.Visible), CType(f, Dettagli).lblNL.Text})
        Principale.tcElenchi.SelectedIndex = 1
        Chiama(Principale, "tcelenchi_Click")
        Scegli(Principale.lvElencoConformi, "1")
        ' Double-clicking a conforming row opens the same form. There the score label is hidden
        ' and the newsletter label reads "no".
        Chiama(Principale, "lvElencoConformi_DoubleClick")
        Assert.Equal({"1", "False", "no"}, letti)
    End Sub

    <Fact>
    Public Sub ConsegnaMessaggioTrattenuto()
        Accedi()
        Scegli(Principale.lvElencoNonConformi, "4")
        ' Resending row 4 is recorded by Server.Delivered and confirmed under INVIO MESSAGGIO.
        Principale.RispedisciMessaggioAlDestToolStripMenuItem.PerformClick()
        Assert.Equal({"4"}, Server.Delivered)
        Assert.Equal({"INVIO MESSAGGIO"}, Titoli)
        ' The id is taken from the row's third cell. With 999 there, nothing new is delivered and
        ' an ATTENZIONE title follows.
        Riga(Principale.lvElencoNonConformi, "5").SubItems(2).Text = "999"
        Scegli(Principale.lvElencoNonConformi, "999")
        Principale.RispedisciMessaggioAlDestToolStripMenuItem.PerformClick()
        Assert.Equal({"4"}, Server.Delivered)
        Assert.Equal({"INVIO MESSAGGIO", "ATTENZIONE"}, Titoli)
    End Sub

    ''' <summary>
    ''' The 13 context-menu items are taken in a fixed order: six white-list items, six black-list
    ''' items, then newsletter unsubscribe. Each item gives "1" if enabled and "0" if not.
    ''' </summary>
    Private Function Abilitate() As String
        Dim voci As ToolStripMenuItem() = {Principale.cxAddW, Principale.cxAddWall, Principale.cxAddDomW, Principale.cxAddDomWall, Principale.cxDelW, Principale.cxDelWall,
                                           Principale.cxAddB, Principale.cxAddBall, Principale.cxAddDomB, Principale.cxAddDomBall, Principale.cxDelB, Principale.cxDelBall, Principale.cxDisNews}
        Return String.Join("", voci.Select(Function(v) If(v.Enabled, "1", "0")))
    End Function

    <Fact>
    Public Sub ListeDalMessaggio()
        Accedi()
        Dim nc As ListView = Principale.lvElencoNonConformi
        ' For example, row 3's "1101011100001" enables cxAddW, cxAddWall, cxAddDomWall, cxDelWall,
        ' cxAddB, cxAddBall and cxDisNews.
        Dim attese As New Dictionary(Of String, String) From {
            {"3", "1101011100001"}, {"4", "1101011100000"}, {"5", "0000001100000"}, {"6", "0000000000110"}}
        For Each id As String In attese.Keys
            Scegli(nc, id)
            Assert.Equal(attese(id), Abilitate())
        Next
        Principale.tcElenchi.SelectedIndex = 1
        Chiama(Principale, "tcelenchi_Click")
        Scegli(Principale.lvElencoConformi, "2")
        Assert.Equal("0000110000000", Abilitate())
        Scegli(Principale.lvElencoConformi, "1")
        Assert.Equal("1111001111000", Abilitate())

        Scegli(nc, "3")
        ' Adding row 3 to the white list moves it to the conforming list as class W. Removing it
        ' there brings it back as S.
        Principale.cxAddW.PerformClick()
        Assert.Null(Riga(nc, "3"))
        Assert.Equal("W", Riga(Principale.lvElencoConformi, "3").SubItems(1).Text)
        Scegli(Principale.lvElencoConformi, "3")
        Principale.cxDelW.PerformClick()
        Assert.Equal("S", Riga(nc, "3").SubItems(1).Text)
        ' With DIS_ASSOP set, cxAddDomBall, which is disabled for row 4 above, now acts and turns
        ' the row into class B without any message.
        DIS_ASSOP = True
        Scegli(nc, "4")
        Principale.cxAddDomBall.PerformClick()
        Assert.Equal("B", Riga(nc, "4").SubItems(1).Text)
        Assert.Empty(Titoli)
    End Sub

    <Fact>
    Public Sub ModificaListeRifiutataOSenzaConnessione()
        Accedi()
        Scegli(Principale.lvElencoNonConformi, "7")
        ' The item is disabled for row 7, and PerformClick does nothing on a disabled item, so the
        ' row and the titles stay unchanged.
        Principale.cxDelBall.PerformClick()
        Assert.Equal("S", Riga(Principale.lvElencoNonConformi, "7").SubItems(1).Text)
        Assert.Empty(Titoli)
        DIS_ASSOP = True
        Scegli(Principale.lvElencoNonConformi, "7")
        ' With DIS_ASSOP the click goes through and ends in an ATTENZIONE title.
        Principale.cxDelBall.PerformClick()
        Assert.Equal({"ATTENZIONE"}, Titoli)
        Principale.tsSconnetti.PerformClick()
        ' While disconnected, the same click gives one more ATTENZIONE.
        Principale.cxDelBall.PerformClick()
        Assert.Equal({"ATTENZIONE", "ATTENZIONE"}, Titoli)
    End Sub

    <Fact>
    Public Sub ServerIrraggiungibile()
        ' With the server stopped, login leaves OPERATIVO False, marks the password and stores no
        ' token. The day's log records the missing answer from aristide/login.
        Server.Stop()
        Avvia()
        Principale.txtUser.Text = Utente
        Principale.txtPassword.Text = Password
        Principale.btnLogin.PerformClick()
        Assert.False(OPERATIVO)
        Assert.Equal(Color.LightCoral, Principale.txtPassword.BackColor)
        Assert.Equal("", LeggiReg("TOKEN"))
        Assert.Contains("Nessuna risposta da aristide/login", IO.File.ReadAllText(IO.Path.Combine(PathLog, Format(Now, "yyyyMMdd") & ".log")))
    End Sub

    <Fact>
    Public Sub DisiscrizioneNewsletter()
        Accedi()
        Scegli(Principale.lvElencoNonConformi, "4")
        ' Unsubscribing is disabled for row 4. Even with DIS_ASSOP it records nothing and shows
        ' nothing for that row.
        Assert.False(Principale.cxDisNews.Enabled)
        DIS_ASSOP = True
        Scegli(Principale.lvElencoNonConformi, "4")
        Principale.cxDisNews.PerformClick()
        Assert.Empty(Titoli)
        Assert.Empty(Server.Unsubscribed)
        DIS_ASSOP = False
        Scegli(Principale.lvElencoNonConformi, "3")
        ' Row 3 is unsubscribed by id and confirmed under NEWSLETTER.
        Principale.cxDisNews.PerformClick()
        Assert.Equal({"3"}, Server.Unsubscribed)
        Assert.Equal({"NEWSLETTER"}, Titoli)
    End Sub

    <Fact>
    Public Sub DatiAccount()
        Dim frm As New Account
        frm.Show()
        frm.tbUtente.Text = Utente
        ' OK without a password raises ATTENZIONE and saves not even the user name.
        frm.btnOK.PerformClick()
        Assert.Equal({"ATTENZIONE"}, Titoli)
        Assert.Equal("", LeggiReg("UTENTE"))
        frm.tbPassword.Text = Password
        frm.cbAutoLogin.Checked = True
        frm.chkRicordaPWD.Checked = False
        ' Unlike the login panel, this form stores AUTO_LOGIN as "0" when the password is not
        ' remembered.
        frm.btnOK.PerformClick()
        Assert.Equal(Utente, LeggiReg("UTENTE"))
        Assert.Equal("", LeggiReg("PWD"))
        Assert.Equal("0", LeggiReg("RICORDA_PWD"))
        Assert.Equal("0", LeggiReg("AUTO_LOGIN"))
        frm = New Account
        frm.Show()
        Assert.Equal(Utente, frm.tbUtente.Text)
        frm.tbUtente.Text = "altro@galvenia.test"
        ' Annulla discards the edited user name.
        frm.btnAnnulla.PerformClick()
        Assert.Equal(Utente, LeggiReg("UTENTE"))
    End Sub

    <Fact>
    Public Sub SalvaOpzioni()
        Accedi()
        Dim frm As New Opzioni
        frm.Show()
        Assert.Equal("Versione: " & VERSIONE, frm.lblVersione.Text)
        frm.chkAutoClose.Checked = True
        frm.chkTop.Checked = True
        frm.chkDisGuidaOperazioni.Checked = True
        frm.chkAutoStart.Checked = True
        ' OK applies TopMost and AUTO_START at once. Auto start also writes the MLNorrerio value
        ' under the current user's Run key.
        frm.btnOK.PerformClick()
        Assert.True(Principale.TopMost)
        Assert.Equal("1", LeggiReg("AUTO_START"))
        Dim run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        Assert.NotNull(run.GetValue("MLNorrerio"))
        Scegli(Principale.lvElencoNonConformi, "5")
        ' chkDisGuidaOperazioni enables all 13 menu items even for row 5, whose ordinary pattern
        ' enables only cxAddB and cxAddBall.
        Assert.Equal("1111111111111", Abilitate())
        ' With chkAutoClose, losing focus hides the main form.
        Chiama(Principale, "Main_Deactivate")
        Assert.False(Principale.Visible)
        frm = New Opzioni
        frm.Show()
        Assert.True(frm.chkTop.Checked)
        frm.chkAutoStart.Checked = False
        frm.btnOK.PerformClick()
        ' Unchecking auto start removes the Run value again.
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").GetValue("MLNorrerio"))
    End Sub

    <Fact>
    Public Sub CaselleDaGestire()
        Dim frm As New Caselle
        ' Opening the mailbox form before login raises ATTENZIONE.
        frm.Show()
        Assert.Equal({"ATTENZIONE"}, Titoli)
        ScriviReg("SPEC_EMAIL", "commerciale@galvenia.test")
        Accedi()
        frm = New Caselle
        frm.Show()
        Assert.Equal({Utente, "commerciale@galvenia.test"}, Colonna(frm.lvElenco, 0))
        Assert.Equal({"Sì", "No"}, Colonna(frm.lvElenco, 1))
        ' Only the mailbox stored in SPEC_EMAIL is checked.
        Assert.Equal({False, True}, frm.lvElenco.Items.Cast(Of ListViewItem).Select(Function(i) i.Checked).ToArray())
        Dim cella As Rectangle = frm.lvElenco.Items(0).SubItems(2).Bounds
        ' A left click inside the weekly cell of the first row changes it to Sì.
        Chiama(frm, "lvElenco_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 5, cella.Y + 5, 0))
        Assert.Equal("Sì", frm.lvElenco.Items(0).SubItems(2).Text)
        frm.lvElenco.Items(0).Checked = True
        frm.lvElenco.Items(1).Checked = False
        ' Saving takes the checked row as the new SPEC_EMAIL, in both the registry and the
        ' variable.
        frm.btnSALVA.PerformClick()
        Assert.Equal(Utente, LeggiReg("SPEC_EMAIL"))
        Assert.Equal(Utente, SPEC_EMAIL)
        frm = New Caselle
        frm.Show()
        Assert.Equal({"Sì", "Sì"}, frm.lvElenco.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text).ToArray())
        Principale.tsSconnetti.PerformClick()
        Principale.tsConnetti.PerformClick()
        ' After reconnecting, every non-conforming row is addressed to Utente alone.
        Assert.Equal({Utente}, Colonna(Principale.lvElencoNonConformi, 6).Distinct().ToArray())
        frm.lvElenco.Items(0).Checked = False
        Risposta = DialogResult.Yes
        ' With no row checked and the question answered Yes, SPEC_EMAIL is cleared in both places.
        frm.btnSALVA.PerformClick()
        Assert.Equal("", LeggiReg("SPEC_EMAIL"))
        Assert.Equal("", SPEC_EMAIL)
    End Sub

    <Fact>
    Public Sub NuovaVersione()
        Accedi()
        Assert.True(Principale.tsChangelog.Visible)
        Dim letti As New List(Of String)
        ' The changelog item opens VerAdmin, whose labels show the new version and its change log.
        Azione = Sub(f) letti.AddRange({CType(f, VerAdmin).lblNuovaVer.Text, CType(f, VerAdmin).lblChangeLog.Text})
        Principale.tsChangelog.PerformClick()
        Assert.Equal("VERSIONE 2.1.0.0", letti(0))
        Assert.StartsWith("Avviso di nuova posta", letti(1))
    End Sub

    <Fact>
    Public Sub AvvisoNuovaPosta()
        ' LAST_CHECK 50 minutes back makes the two newer non-conforming rows count as new.
        ScriviReg("LAST_CHECK", Now.AddMinutes(-50))
        Accedi()
        Assert.Equal("Nuovi messaggi non conformi: 2", Principale.Notify.BalloonTipText)
        Principale.Notify.BalloonTipText = ""
        ' Reloading the first range raises the same balloon again.
        Principale.GiorniToolStripMenuItem.PerformClick()
        Assert.Equal("Nuovi messaggi non conformi: 2", Principale.Notify.BalloonTipText)
        Principale.Notify.BalloonTipText = ""
        ' GetParam runs so the stored UNA_NOTIFICA value applies before the reload, which then
        ' shows no balloon.
        ScriviReg("UNA_NOTIFICA", "1")
        GetParam()
        Principale.GiorniToolStripMenuItem.PerformClick()
        Assert.Equal("", Principale.Notify.BalloonTipText)
    End Sub

    <Fact>
    Public Sub ListeWhiteBlack()
        Accedi()
        Dim frm As New BWliste
        frm.Show()
        ' The first mailbox row stands for all mailboxes. The rest list Utente and the second
        ' mailbox.
        Assert.Equal({"Tutte le caselle", Utente, "commerciale@galvenia.test"}, Colonna(frm.lvCaselle, 0))
        Assert.Equal({"partner@fornitore.it", "cliente.it"}, Colonna(frm.lvWhite, 0))
        Assert.Equal({"truffe.biz", "spammer@offerte.net"}, Colonna(frm.lvBlack, 0))
        ' Selecting a mailbox selects that mailbox's entries in both the white and the black list.
        frm.lvCaselle.Items(2).Selected = True
        Assert.Equal({"cliente.it"}, frm.lvWhite.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal({"spammer@offerte.net"}, frm.lvBlack.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        ' The search text paints matching rows PaleGreen and the other rows MintCream.
        frm.txtCerca.Text = "truffe"
        Assert.Equal({Color.MintCream, Color.PaleGreen}, {frm.lvBlack.Items(1).BackColor, frm.lvBlack.Items(0).BackColor})

        frm.txtBadd.Text = "nuovo@spam.it"
        ' The new black entry is tied to the selected mailbox.
        frm.btnBAdd.PerformClick()
        Dim nuova As ListViewItem = frm.lvBlack.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "nuovo@spam.it")
        Assert.Equal("commerciale@galvenia.test", nuova.SubItems(1).Text)
        frm.lvBlack.SelectedItems.Clear()
        nuova.Selected = True
        ' The context menu opened on the black list deletes only the selected new entry.
        ApriMenu(frm.lvBlack)
        frm.cxEliminaVoce.PerformClick()
        Assert.DoesNotContain("nuovo@spam.it", Colonna(frm.lvBlack, 0))
        ' The menu opened on the white list acts on it, though the mailbox selected black rows too.
        frm.lvCaselle.Items(1).Selected = True
        ApriMenu(frm.lvWhite)
        frm.cxEliminaVoce.PerformClick()
        Assert.Equal({"cliente.it"}, Colonna(frm.lvWhite, 0))
        Assert.Equal({"truffe.biz", "spammer@offerte.net"}, Colonna(frm.lvBlack, 0))
        frm.lvWhite.Items(0).Selected = True
        ' The selected white entry is added once for each mailbox, giving one row per mailbox.
        frm.AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem.PerformClick()
        Assert.Equal({"commerciale@galvenia.test", Utente}, frm.lvWhite.Items.Cast(Of ListViewItem).Where(Function(i) i.Text = "cliente.it").Select(Function(i) i.SubItems(1).Text).OrderBy(Function(b) b).ToArray())
        ' With no mailbox selected the add buttons add nothing.
        frm.lvCaselle.SelectedItems.Clear()
        frm.txtWadd.Text = "amico@nuovo.it"
        frm.btnWAdd.PerformClick()
        frm.txtBadd.Text = "nemico@nuovo.it"
        frm.btnBAdd.PerformClick()
        ' White now holds the two cliente.it rows and black its two original entries. So 4 means
        ' neither add created a row.
        Assert.Equal(4, frm.lvWhite.Items.Count + frm.lvBlack.Items.Count)
        Assert.Empty(Titoli)
    End Sub

End Class
