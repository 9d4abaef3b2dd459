' Shows per-mailbox white and black lists held on a server and lets the user edit them. On load it
' fetches the user's mailboxes into lvCaselle, then fetches both lists for those mailboxes into
' lvWhite and lvBlack. Every request is built in the shared JsonObjCall with the user and token.
' Adds come from the two text boxes plus the mailbox selection, while deletes and add-to-all come
' from the context menu on either list. All changes go through GestVoceWB, which sends one mod_wb
' request and, on success, re-runs the load handler to refresh the lists.
Imports System.Windows.Forms

Public Class BWliste

    ''' <summary>
    ''' GestVoceWB also calls this handler directly after each change, with Nothing arguments. The
    ''' mailbox request runs only while lvCaselle is empty, so on such a reload SearchValueCasella
    ''' stays empty and the list request is sent with an empty spec_email.
    ''' </summary>
    Private Sub BWliste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Dim SearchValueCasella As String = ""

        If lvCaselle.Items.Count = 0 Then
            'Carica le caselle associate all'utenza
            LOG("Recupero caselle dell'utente per gestione liste BeW")
            'Costruisco la chiamata al server e restituisco una variabile struttura con tutti i risultati
            JsonObjCall.Clear()
            ' Each request starts from the cleared, shared JsonObjCall and carries the same
            ' universal, username and token fields; only the endpoint-specific keys added after
            ' them differ.
            JsonObjCall.Add("universal", "SMART")
            JsonObjCall.Add("username", UTENTE)
            JsonObjCall.Add("token", TOKEN)
            Dim ret As Object = ChiamataJson("aristide/list_boxes", JsonObjCall)
            ' A Nothing result is handled as a connection problem; otherwise the reply goes to
            ' GetResult with lvCaselle as its target list.
            If Not ret Is Nothing Then
                If GetResult(ret, "aristide/list_boxes", lvCaselle, Nothing) Then
                Else
                End If
            Else
                'Si è verificato un problema con la connessione
                LOG("Errore verificando il token (WBL 778)")
                Me.Cursor = Cursors.Default
            End If
            If lvCaselle.Items.Count > 0 Then
                For Each item In lvCaselle.Items
                    ' Each name is put in front with a comma after it, so mailboxes a then b give
                    ' "a," and then "b,a,".
                    SearchValueCasella = item.text & "," & SearchValueCasella
                Next
                ' The list is non-empty here, so the string always ends in a comma, and dropping
                ' the last character turns "b,a," into "b,a".
                SearchValueCasella = SearchValueCasella.Substring(0, SearchValueCasella.Length - 1)
                ' The catch-all entry is added only when the server returned at least one mailbox,
                ' after the mailboxes sent to the server are taken. It is selected so the add
                ' buttons have a mailbox to read.
                lvCaselle.Items.Insert(0, "Tutte le caselle").Selected = True
            End If
        End If

        LOG("Recupero liste WB per le caselle: " & SearchValueCasella)
        JsonObjCall.Clear()
        JsonObjCall.Add("universal", "SMART")
        JsonObjCall.Add("username", UTENTE)
        JsonObjCall.Add("token", TOKEN)
        JsonObjCall.Add("lists_to_get", "1,1")
        ' Carries the comma-joined mailbox names built above, or an empty string when the mailbox
        ' fetch was skipped.
        JsonObjCall.Add("spec_email", SearchValueCasella)
        Dim ret1 As Object = ChiamataJson("aristide/list_wb", JsonObjCall)
        'Costruisco la chiamata al server e restituisco una variabile struttura con tutti i risultati

        If Not ret1 Is Nothing Then
            ' GetResult receives both target lists, white first and black second.
            If GetResult(ret1, "aristide/list_wb", lvWhite, lvBlack) Then
            Else
            End If
        Else
            'Si è verificato un problema con la connessione
            LOG("Errore verificando il token (WBL 123)")
        End If
        ' Reset once at the end, covering both the success and the failure path of the list
        ' request.
        Me.Cursor = Cursors.Default

    End Sub


    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
        ' The form closes first. Main is restored only when it is hidden or minimized, so a
        ' visible, maximized Main keeps its window state.
        If Main.Visible = False Or (Main.WindowState = FormWindowState.Minimized) Then
            Main.Visible = True
            Main.WindowState = FormWindowState.Normal
            Main.BringToFront()
            Main.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Selecting a mailbox also selects its rows in both lists. The context menu acts on the list
    ''' it was opened on.
    ''' </summary>
    Private Sub lvCaselle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvCaselle.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the selection is cleared; with no single selection
        ' nothing changes, so rows and labels keep their last state.
        If lvCaselle.SelectedItems.Count = 1 Then
            Dim Casella As String = lvCaselle.SelectedItems(0).Text
            For Each item As ListViewItem In lvWhite.Items
                ' Column 1 holds the row's mailbox and is compared exactly, case included, so
                ' choosing the catch-all entry deselects every row unless one carries that same
                ' text.
                If item.SubItems(1).Text = Casella Then
                    item.Selected = True
                Else
                    item.Selected = False
                End If
            Next
            For Each item As ListViewItem In lvBlack.Items
                If item.SubItems(1).Text = Casella Then
                    item.Selected = True
                Else
                    item.Selected = False
                End If
            Next
            lblWadd.Text = "aggiungi in white list per " & lvCaselle.SelectedItems(0).Text
            lblBadd.Text = "aggiungi in black list per " & lvCaselle.SelectedItems(0).Text
        End If
    End Sub

    Private Sub btnCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtCerca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCerca.TextChanged
        ' Highlighting starts at three characters; shorter text, empty included, resets every row
        ' in both lists to MintCream.
        If txtCerca.Text <> "" And txtCerca.Text.Length > 2 Then
            For Each item As ListViewItem In lvWhite.Items
                If item.Text.ToUpper.IndexOf(txtCerca.Text.ToUpper) >= 0 Or item.SubItems(1).Text.ToUpper.IndexOf(txtCerca.Text.ToUpper) >= 0 Then
                    item.BackColor = Drawing.Color.PaleGreen
                    item.SubItems(1).BackColor = Drawing.Color.PaleGreen
                Else
                    item.BackColor = Drawing.Color.MintCream
                    item.SubItems(1).BackColor = Drawing.Color.MintCream
                End If

            Next
            For Each item As ListViewItem In lvBlack.Items
                If item.Text.ToUpper.IndexOf(txtCerca.Text.ToUpper) >= 0 Or item.SubItems(1).Text.ToUpper.IndexOf(txtCerca.Text.ToUpper) >= 0 Then
                    item.BackColor = Drawing.Color.PaleGreen
                    item.SubItems(1).BackColor = Drawing.Color.PaleGreen
                Else
                    item.BackColor = Drawing.Color.MintCream
                    item.SubItems(1).BackColor = Drawing.Color.MintCream
                End If

            Next
        Else
            For Each item As ListViewItem In lvWhite.Items
                item.BackColor = Drawing.Color.MintCream
                item.SubItems(1).BackColor = Drawing.Color.MintCream
            Next
            For Each item As ListViewItem In lvBlack.Items
                item.BackColor = Drawing.Color.MintCream
                item.SubItems(1).BackColor = Drawing.Color.MintCream
            Next
        End If
    End Sub

    Private Sub cxEliminaVoce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxEliminaVoce.Click
        Dim lvTarget As ListView
        ' The menu acts on the list it was opened on, and WBID below repeats the same test.
        If cxMenu.SourceControl Is lvBlack Then lvTarget = lvBlack Else lvTarget = lvWhite
        ' Only the first selected row is acted on.
        If lvTarget.SelectedItems.Count = 0 Then Exit Sub
        Dim CasellaSelezionata As String = lvTarget.SelectedItems(0).SubItems(1).Text
        Dim WBID As String
        ' The black list maps to WB "2" and the white list to "1", matching btnBAdd and btnWAdd;
        ' operation "2" takes the delete path in GestVoceWB.
        If lvTarget Is lvBlack Then WBID = "2" Else WBID = "1"
        ' Sends the row's value from its first column and its mailbox from column 1.
        GestVoceWB(lvTarget, "2", CasellaSelezionata, lvTarget.SelectedItems(0).Text, WBID)
    End Sub

    Private Sub cxEliminaVoceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cxEliminaVoceAll.Click
        Dim lvTarget As ListView
        If cxMenu.SourceControl Is lvBlack Then lvTarget = lvBlack Else lvTarget = lvWhite
        If lvTarget.SelectedItems.Count = 0 Then Exit Sub
        ' The mailbox is left empty instead of taken from the row, which is the same value the add
        ' buttons send for the catch-all entry.
        Dim CasellaSelezionata As String = ""
        Dim WBID As String
        If lvTarget Is lvBlack Then WBID = "2" Else WBID = "1"
        GestVoceWB(lvTarget, "2", CasellaSelezionata, lvTarget.SelectedItems(0).Text, WBID)
    End Sub

    ''' <summary>
    ''' Sends one mod_wb request for value VoceWB in list WB, where callers pass "1" for white and
    ''' "2" for black. Operation "1" is logged and reported as adding, and any other value as
    ''' deleting. Callers pass an empty CasellaSelezionata from the catch-all entry,
    ''' cxEliminaVoceAll and the add-to-all menu item.
    ''' </summary>
    Sub GestVoceWB(ByVal ElencoSel As ListView, ByVal operation As String, ByVal CasellaSelezionata As String, ByVal VoceWB As String, ByVal WB As String)
        Dim Tipoperazione As String
        If operation = "1" Then Tipoperazione = "aggiungere" Else Tipoperazione = "eliminare"
        ' With no connection nothing is sent, and only a notice is shown.
        If OPERATIVO = False Then
            'Non siamo connessi, informiamo la ricerca non è possibile senza connessione
            MessageBox.Show("Non è presente una connessione al server.", "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        LOG(Tipoperazione & " voce " & VoceWB & " per casella " & CasellaSelezionata)
        'Costruisco la chiamata al server e restituisco una variabile struttura con tutti i risultati
        JsonObjCall.Clear()
        JsonObjCall.Add("universal", "SMART")
        JsonObjCall.Add("username", UTENTE)
        JsonObjCall.Add("token", TOKEN)
        JsonObjCall.Add("from_val", VoceWB)
        JsonObjCall.Add("spec_email", CasellaSelezionata)
        JsonObjCall.Add("operation", operation)
        JsonObjCall.Add("WB", WB)
        Dim ret1 As Object = ChiamataJson("aristide/mod_wb", JsonObjCall)
        If Not ret1 Is Nothing Then
            If GetResult(ret1, "aristide/mod_wb", lvCaselle, Nothing) Then
                LOG(Tipoperazione & " voce " & VoceWB & " per casella " & CasellaSelezionata)
                'Abbiamo modificato la voce, ricarichiamo i dati dal server
                BWliste_Load(Nothing, Nothing)
                Exit Sub
            Else
                LOG("Errore " & Tipoperazione & " voce " & VoceWB & " per casella " & CasellaSelezionata)
                ' A failed GetResult is reported to the user in a dialog with the operation, value
                ' and mailbox.
                MessageBox.Show("Si sono verificati errori nel tentativo di " & Tipoperazione & " la voce " & VoceWB & " per la casella " & CasellaSelezionata, "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
        Else
            'Si è verificato un problema con la connessione
            LOG("Errore verificando il token (WBL 778)")
            ' Unlike a failed GetResult, this path only logs and shows no dialog.
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
    End Sub

    Private Sub AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiungiQuestaVocePerTutteLeMieCaselleToolStripMenuItem.Click
        Dim lvTarget As ListView
        If cxMenu.SourceControl Is lvBlack Then lvTarget = lvBlack Else lvTarget = lvWhite
        If lvTarget.SelectedItems.Count = 0 Then Exit Sub
        Dim CasellaSelezionata As String = ""
        Dim WBID As String
        If lvTarget Is lvBlack Then WBID = "2" Else WBID = "1"
        ' Adds the selected row's value to the same list it was picked from (operation "1"), with
        ' an empty mailbox.
        GestVoceWB(lvTarget, "1", CasellaSelezionata, lvTarget.SelectedItems(0).Text, WBID)
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub txtWadd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWadd.TextChanged
        ' The add button is enabled from three characters on, so typing "ab" keeps it disabled.
        If txtWadd.Text.Length > 2 Then
            btnWAdd.Enabled = True
        Else
            btnWAdd.Enabled = False
        End If
    End Sub

    Private Sub txtBadd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBadd.TextChanged
        ' Uses the same three-character rule for the black-list add button.
        If txtBadd.Text.Length > 2 Then
            btnBAdd.Enabled = True
        Else
            btnBAdd.Enabled = False
        End If
    End Sub

    Private Sub btnWAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWAdd.Click
        If txtWadd.Text <> "" Then
            'Deve aggiungere le caselle
            Dim CasellaSelezionata As String = ""
            ' This requires a selected mailbox: with none selected nothing is added. MultiSelect is
            ' off, so there is at most one.
            If lvCaselle.SelectedItems.Count = 0 Then Exit Sub
            ' The catch-all entry maps to an empty mailbox; any other entry is sent by its name.
            If lvCaselle.SelectedItems(0).Text = "Tutte le caselle" Then
                CasellaSelezionata = ""
            Else
                CasellaSelezionata = lvCaselle.SelectedItems(0).Text
            End If
            ' WB "1" targets the white list and operation "1" adds.
            GestVoceWB(Nothing, "1", CasellaSelezionata, txtWadd.Text, "1")
            ' The box is cleared whether or not the request succeeded, since GestVoceWB returns no
            ' status; clearing also fires txtWadd_TextChanged, which disables btnWAdd again.
            txtWadd.Text = ""
            txtWadd.Focus()
        End If
    End Sub

    Private Sub btnBAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBAdd.Click
        If txtBadd.Text <> "" Then
            'Deve aggiungere le caselle
            Dim CasellaSelezionata As String = ""
            ' Follows the same flow as btnWAdd_Click, with WB "2" for the black list.
            If lvCaselle.SelectedItems.Count = 0 Then Exit Sub
            If lvCaselle.SelectedItems(0).Text = "Tutte le caselle" Then
                CasellaSelezionata = ""
            Else
                CasellaSelezionata = lvCaselle.SelectedItems(0).Text
            End If
            GestVoceWB(Nothing, "1", CasellaSelezionata, txtBadd.Text, "2")
            ' Clearing fires txtBadd_TextChanged, which disables btnBAdd until three characters
            ' are typed again.
            txtBadd.Text = ""
            txtBadd.Focus()
        End If
    End Sub
End Class
