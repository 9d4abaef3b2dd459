''' <summary>
''' Shows the user's mailboxes from the server in a list view and saves which ones to manage, plus
''' per-mailbox daily and weekly report flags. Loading and saving both refill the shared JsonObjCall
''' with universal, username and token before calling ChiamataJson, and GetResult interprets the
''' reply. Clicking a cell that reads "No" or "Sì" flips it, and saving reads those cells back. Each
''' confirmed save ends by calling GetParam and closing the form.
''' </summary>
Public Class Caselle
    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub Caselle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without a connection, only a message is shown and the list stays empty.
        If OPERATIVO = False Then
            MessageBox.Show("Non è presente una connessione al server.", "ATTENZIONE", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' JsonObjCall is shared, so it is cleared to drop keys left by earlier calls.
        JsonObjCall.Clear()
        JsonObjCall.Add("universal", "SMART")
        JsonObjCall.Add("username", UTENTE)
        JsonObjCall.Add("token", TOKEN)

        Dim result As Object = ChiamataJson("aristide/list_boxes", JsonObjCall)

        If (Not result Is Nothing) Then
            ' lvElenco is passed so GetResult can fill it from the reply.
            If Not (GetResult(result, "aristide/list_boxes", lvElenco, Nothing)) = True Then Exit Sub
        Else
            LOG("Errore verificando il token")
        End If
    End Sub

    Private Sub btnSALVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSALVA.Click
        Dim spec_email As String = ""
        Dim daily As String = ""
        Dim weekly As String = ""

        ' With nothing checked, Yes stores an empty SPEC_EMAIL, reloads parameters and closes. No
        ' or Cancel (Cancel is the default) leaves the form open.
        If lvElenco.CheckedItems.Count = 0 Then
            If MessageBox.Show("Non è stata selezionata alcuna casella. Saranno gestite tutte le tue caselle." & vbCrLf & vbCrLf & "Confermare il salvataggio delle impostazioni ?", "ATTENZIONE", System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button3) = System.Windows.Forms.DialogResult.Yes Then
                ScriviReg("SPEC_EMAIL", "")
                GetParam()
                Close()
                Exit Sub
            End If
            Exit Sub
        End If

        Dim result As Object
        Dim itm As Object
        ' Each name is prepended with a trailing comma, so checking A then B gives "B,A,". The
        ' Substring drops the last comma, which the check above guarantees exists.
        For Each itm In lvElenco.CheckedItems
            spec_email = itm.text & "," & spec_email
        Next
        spec_email = spec_email.Substring(0, spec_email.Length - 1)
        ScriviReg("SPEC_EMAIL", spec_email)
        LOG("Modifica caselle da gestire: " & spec_email)

        spec_email = ""
        ' This loop covers every item, not only checked ones, and builds three parallel lists in
        ' reverse order, each ending with a comma. For example, A (Sì, No) and B (No, Sì) give
        ' "B,A,", daily "0,1," and weekly "1,0,".
        For Each item As ListViewItem In lvElenco.Items
            spec_email = item.Text & "," & spec_email

            ' Any text other than "Sì" counts as 0.
            If item.SubItems(1).Text = "Sì" Then
                daily = "1," & daily
            Else
                daily = "0," & daily
            End If

            If item.SubItems(2).Text = "Sì" Then
                weekly = "1," & weekly
            Else
                weekly = "0," & weekly
            End If
        Next

        LOG("Impostazioni report giornalieri e settimanali per le caselle:")
        LOG(spec_email)
        LOG("daily: " & daily)
        LOG("weekly: " & weekly)

        JsonObjCall.Clear()
        JsonObjCall.Add("universal", "SMART")
        JsonObjCall.Add("username", UTENTE)
        JsonObjCall.Add("token", TOKEN)
        JsonObjCall.Add("spec_email", spec_email)
        JsonObjCall.Add("daily", daily)
        JsonObjCall.Add("weekly", weekly)

        result = ChiamataJson("aristide/set_report", JsonObjCall)

        If (Not result Is Nothing) Then
            If (GetResult(result, "aristide/set_report", Nothing, Nothing)) = True Then
                LOG("Impostazioni report giornalieri e settimanali per le caselle: OK")
            Else
                LOG("Impostazioni report giornalieri e settimanali per le caselle: FALLITA")
                MessageBox.Show("Si sono verificati errori nel tentativo di impostazione dei report per le caselle.", "ATTENZIONE", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
        Else
            LOG("Errore verificando il token (WBL 778)")
            Me.Cursor = Cursors.Default
        End If

        ' Runs whether or not the server call succeeded.
        GetParam()

        Me.Close()
    End Sub

    Private Sub lvElenco_MouseDown(sender As Object, e As MouseEventArgs) Handles lvElenco.MouseDown
        ' SubItem is Nothing when the click misses every item. Any cell reading exactly "No" or
        ' "Sì" flips, including the name column.
        Dim row As ListViewHitTestInfo = lvElenco.HitTest(e.X, e.Y)
        If IsNothing(row.SubItem) = False Then
            If row.SubItem.Text = "No" Then
                row.SubItem.Text = "Sì"
            ElseIf row.SubItem.Text = "Sì" Then
                row.SubItem.Text = "No"
            End If
        End If
    End Sub

    Private Sub lvElenco_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvElenco.SelectedIndexChanged

    End Sub

End Class
