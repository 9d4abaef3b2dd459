''' <summary>
''' Shared state and helpers that every form calls: registry, log, password encryption, the
''' mail-filter server's JSON calls and the message lists.
''' </summary>
Public Module Funzioni

    Public UTENTE As String = ""
    Public TOKEN As String = ""
    Public OPERATIVO As Boolean = False
    Public AUTO_LOGIN As Boolean = False
    Public AUTO_CLOSE As Boolean = False
    Public DIS_ASSOP As Boolean = False
    Public UNA_NOTIFICA As Boolean = False
    Public SPEC_EMAIL As String = ""
    Public URL_SERVER As String = ""
    Public N_GIORNI_LOAD As Integer = 3
    Public LAST_CHECK_PER_LISTE As Date
    Public VERSIONE As String = GetType(Funzioni).Assembly.GetName().Version.ToString
    Public VERSIONE_NEW As String = ""
    Public NUOVA_VERSIONE As String = ""
    Public CHANGELOG As String = ""
    Public AppPath As String = IO.Path.GetDirectoryName(GetType(Funzioni).Assembly.Location)
    Public PathLog As String = IO.Path.Combine(AppPath, "LOG")
    Public Const PassP As String = "GalveNia-PWD-2011"
    Public JsonObjCall As New Dictionary(Of String, String)

    Private Const CHIAVE_REG As String = "Software\GalveNia"
    Private Annunciati As New List(Of String)

    Public Sub CreaReg(ByVal Chiave As String)
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Chiave).Close()
    End Sub

    ''' <summary>
    ''' A missing key or value reads as "".
    ''' </summary>
    Public Function LeggiReg(ByVal Nome As String) As String
        Using Chiave As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(CHIAVE_REG)
            If Chiave Is Nothing Then Return ""
            Return CStr(Chiave.GetValue(Nome, ""))
        End Using
    End Function

    ''' <summary>
    ''' Integer and Date values are stored as their text.
    ''' </summary>
    Public Sub ScriviReg(ByVal Nome As String, ByVal Valore As String)
        Using Chiave As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CHIAVE_REG)
            Chiave.SetValue(Nome, Valore)
        End Using
    End Sub

    Public Function SetCheckBox_regEdit(ByVal Nome As String) As Boolean
        Return LeggiReg(Nome) = "1"
    End Function

    ''' <summary>
    ''' Reads the stored options into the globals and applies TOP and the saved window bounds to
    ''' Main.
    ''' </summary>
    Public Sub GetParam()
        UTENTE = LeggiReg("UTENTE")
        TOKEN = LeggiReg("TOKEN")
        AUTO_LOGIN = SetCheckBox_regEdit("AUTO_LOGIN")
        AUTO_CLOSE = SetCheckBox_regEdit("AUTO_CLOSE")
        DIS_ASSOP = SetCheckBox_regEdit("DIS_ASSOP")
        UNA_NOTIFICA = SetCheckBox_regEdit("UNA_NOTIFICA")
        SPEC_EMAIL = LeggiReg("SPEC_EMAIL")
        URL_SERVER = LeggiReg("URL_SERVER")
        If URL_SERVER = "" Then URL_SERVER = "https://portal.example/"
        Main.TopMost = SetCheckBox_regEdit("TOP")
        If LeggiReg("FORM_LEFT") <> "" Then
            Main.StartPosition = FormStartPosition.Manual
            Main.SetBounds(CInt(LeggiReg("FORM_LEFT")), CInt(LeggiReg("FORM_TOP")), CInt(LeggiReg("FORM_WIDTH")), CInt(LeggiReg("FORM_HEIGHT")))
        End If
    End Sub

    Public Sub CreaLog()
        IO.Directory.CreateDirectory(PathLog)
        LOG("Avvio log")
    End Sub

    ''' <summary>
    ''' One file a day in PathLog, one timestamped line a call.
    ''' </summary>
    Public Sub LOG(ByVal Testo As String)
        IO.File.AppendAllText(IO.Path.Combine(PathLog, Format(Now, "yyyyMMdd") & ".log"), Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & Testo & vbNewLine)
    End Sub

    Private Function ChiaveAES(ByVal Frase As String) As Byte()
        Using sha As New Security.Cryptography.SHA256Managed
            Return sha.ComputeHash(Text.Encoding.UTF8.GetBytes(Frase))
        End Using
    End Function

    ''' <summary>
    ''' AES with a key hashed from the passphrase; the random IV leads the Base64 text.
    ''' </summary>
    Public Function AES_Encrypt(ByVal Testo As String, ByVal Frase As String) As String
        Using aes As New Security.Cryptography.AesManaged
            aes.Key = ChiaveAES(Frase)
            aes.GenerateIV()
            Dim dati As Byte() = Text.Encoding.UTF8.GetBytes(Testo)
            Dim cifrati As Byte() = aes.CreateEncryptor().TransformFinalBlock(dati, 0, dati.Length)
            Return Convert.ToBase64String(aes.IV.Concat(cifrati).ToArray())
        End Using
    End Function

    ''' <summary>
    ''' "" gives "", and so does a text that the passphrase can't decrypt.
    ''' </summary>
    Public Function AES_Decrypt(ByVal Testo As String, ByVal Frase As String) As String
        If Testo = "" Then Return ""
        Try
            Dim dati As Byte() = Convert.FromBase64String(Testo)
            Using aes As New Security.Cryptography.AesManaged
                aes.Key = ChiaveAES(Frase)
                aes.IV = dati.Take(16).ToArray()
                Return Text.Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(dati, 16, dati.Length - 16))
            End Using
        Catch ex As Exception
            LOG("Password non decifrabile")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Posts the call as one JSON object to URL_SERVER and endpoint; Nothing when no answer comes.
    ''' </summary>
    Public Function ChiamataJson(ByVal endpoint As String, ByVal JsonObj As Dictionary(Of String, String)) As Object
        Dim json As New Web.Script.Serialization.JavaScriptSerializer
        Try
            Using wc As New Net.WebClient
                wc.Encoding = Text.Encoding.UTF8
                wc.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
                Return json.DeserializeObject(wc.UploadString(URL_SERVER & endpoint, "POST", json.Serialize(JsonObj)))
            End Using
        Catch ex As Exception
            LOG("Nessuna risposta da " & endpoint & ": " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' True on "OK". The rows in data go into the lists handed in, by endpoint: list_msg rows
    ''' to Lista1 (S, HS, V, B) and Lista2 (C, W); list_boxes rows to Lista1; list_wb rows to
    ''' Lista1 (white) and Lista2 (black). A list passed as Nothing is left alone.
    ''' </summary>
    Public Function GetResult(ByVal result As Object, ByVal endpoint As String, ByVal Lista1 As ListView, ByVal Lista2 As ListView) As Boolean
        If result("result") <> "OK" Then
            LOG(endpoint & " KO: " & result("message"))
            Return False
        End If
        If Not result.ContainsKey("data") Then Return True
        Dim Liste As ListView() = {Lista1, Lista2}
        Select Case endpoint.Substring(endpoint.LastIndexOf("/") + 1)
            Case "list_msg"
                For Each Lista As ListView In Liste
                    If Lista IsNot Nothing Then Lista.Items.Clear()
                Next
                For Each riga As Object In result("data")
                    Dim Lista As ListView = If(riga("class") = "C" Or riga("class") = "W", Lista2, Lista1)
                    If Lista Is Nothing Then Continue For
                    Dim item As New ListViewItem("")
                    item.UseItemStyleForSubItems = False
                    item.BackColor = SetColorFromTipo(riga("class"))
                    item.SubItems.Add(riga("class"))
                    item.SubItems.Add(riga("id"))
                    item.SubItems.Add(riga("date"))
                    item.SubItems.Add(riga("from"))
                    item.SubItems.Add(riga("subject"))
                    item.SubItems.Add(riga("to"))
                    If Lista.Columns.Count = 8 Then item.SubItems.Add(riga("score"))
                    If riga("newsletter") = "1" Then item.SubItems(4).ForeColor = Color.Coral
                    Lista.Items.Add(item)
                Next
            Case "list_boxes"
                Lista1.Items.Clear()
                For Each riga As Object In result("data")
                    Dim item As ListViewItem = Lista1.Items.Add(riga("box"))
                    If Lista1.Columns.Count = 3 Then
                        item.SubItems.Add(If(riga("daily") = "1", "Sì", "No"))
                        item.SubItems.Add(If(riga("weekly") = "1", "Sì", "No"))
                        item.Checked = Array.IndexOf(SPEC_EMAIL.Split(","c), riga("box")) >= 0
                    End If
                Next
            Case "list_wb"
                Lista1.Items.Clear()
                Lista2.Items.Clear()
                For Each riga As Object In result("data")
                    Liste(If(riga("wb") = "1", 0, 1)).Items.Add(riga("value")).SubItems.Add(riga("box"))
                Next
        End Select
        Return True
    End Function

    Private Sub LeggiVersione(ByVal result As Object)
        If result("version") <> VERSIONE Then
            NUOVA_VERSIONE = result("version")
            VERSIONE_NEW = NUOVA_VERSIONE
            CHANGELOG = result("changelog")
        Else
            NUOVA_VERSIONE = ""
        End If
    End Sub

    Private Sub ChiamataBase()
        JsonObjCall.Clear()
        JsonObjCall.Add("universal", "SMART")
        JsonObjCall.Add("username", UTENTE)
        JsonObjCall.Add("token", TOKEN)
    End Sub

    ''' <summary>
    ''' Logs in as the stored UTENTE; on success keeps and stores the new TOKEN and becomes
    ''' operative.
    ''' </summary>
    Public Function SmartLogin(ByVal Password As String) As Boolean
        UTENTE = LeggiReg("UTENTE")
        JsonObjCall.Clear()
        JsonObjCall.Add("universal", "SMART")
        JsonObjCall.Add("username", UTENTE)
        JsonObjCall.Add("password", Password)
        Dim result As Object = ChiamataJson("aristide/login", JsonObjCall)
        If result IsNot Nothing AndAlso GetResult(result, "aristide/login", Nothing, Nothing) Then
            TOKEN = result("token")
            ScriviReg("TOKEN", TOKEN)
            LeggiVersione(result)
            LOG("Login effettuato per " & UTENTE)
            OperativoSet(True)
            Main.tsConnetti.Enabled = False
            Main.tsSconnetti.Enabled = True
            Return True
        End If
        LOG("Login fallito per " & UTENTE)
        OperativoSet(False)
        Return False
    End Function

    Public Function CheckToken() As Boolean
        ChiamataBase()
        Dim result As Object = ChiamataJson("aristide/check_token", JsonObjCall)
        If result Is Nothing OrElse Not GetResult(result, "aristide/check_token", Nothing, Nothing) Then Return False
        LeggiVersione(result)
        Return True
    End Function

    ''' <summary>
    ''' The status label turns green or red; becoming operative loads the Non Conformi list.
    ''' </summary>
    Public Sub OperativoSet(ByVal stato As Boolean)
        OPERATIVO = stato
        Main.tsStatusAristide.BackColor = If(stato, Color.LimeGreen, Color.Red)
        Main.tsChangelog.Visible = NUOVA_VERSIONE <> ""
        If stato Then AggiornaElenchi("0,0,1,1,1,1", SPEC_EMAIL, Main.lvElencoNonConformi, Nothing)
    End Sub

    ''' <summary>
    ''' Liste holds the six class flags C, W, S, HS, V, B; the last N_GIORNI_LOAD days are asked.
    ''' </summary>
    Public Sub AggiornaElenchi(ByVal Liste As String, ByVal spec_email As String, ByVal lvNonConformi As ListView, ByVal lvConformi As ListView)
        ChiamataBase()
        JsonObjCall.Add("lists_to_get", Liste)
        JsonObjCall.Add("spec_email", spec_email)
        JsonObjCall.Add("days", N_GIORNI_LOAD)
        Dim result As Object = ChiamataJson("aristide/list_msg", JsonObjCall)
        If result Is Nothing OrElse Not GetResult(result, "aristide/list_msg", lvNonConformi, lvConformi) Then Exit Sub
        If lvNonConformi IsNot Nothing Then AvvisaNuovi(lvNonConformi)
    End Sub

    ''' <summary>
    ''' The tray balloon tells how many listed messages are dated after LAST_CHECK_PER_LISTE; with
    ''' UNA_NOTIFICA a message is announced once only.
    ''' </summary>
    Private Sub AvvisaNuovi(ByVal Lista As ListView)
        Dim nuovi As Integer = 0
        For Each item As ListViewItem In Lista.Items
            If Date.ParseExact(item.SubItems(3).Text, "yyyy-MM-dd HH:mm", Nothing) <= LAST_CHECK_PER_LISTE Then Continue For
            If UNA_NOTIFICA And Annunciati.Contains(item.SubItems(2).Text) Then Continue For
            Annunciati.Add(item.SubItems(2).Text)
            nuovi += 1
        Next
        If nuovi = 0 Then Exit Sub
        Main.Notify.BalloonTipTitle = Main.Notify.Text
        Main.Notify.BalloonTipText = "Nuovi messaggi non conformi: " & nuovi
        Main.Notify.ShowBalloonTip(5000)
    End Sub

    ''' <summary>
    ''' Adds ("1") or removes ("2") a white ("1") or black ("2") entry for one mailbox, or for all
    ''' of them with "", then reloads Main's lists.
    ''' </summary>
    Public Sub VoceWBFly(ByVal operation As String, ByVal Casella As String, ByVal VoceWB As String, ByVal WB As String)
        If OPERATIVO = False Then
            MessageBox.Show("Non è presente una connessione al server.", "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        LOG("Modifica voce " & VoceWB & " (" & operation & "," & WB & ") per casella " & Casella)
        ChiamataBase()
        JsonObjCall.Add("from_val", VoceWB)
        JsonObjCall.Add("spec_email", Casella)
        JsonObjCall.Add("operation", operation)
        JsonObjCall.Add("WB", WB)
        Dim result As Object = ChiamataJson("aristide/mod_wb", JsonObjCall)
        If result IsNot Nothing AndAlso GetResult(result, "aristide/mod_wb", Nothing, Nothing) Then
            AggiornaElenchi("1,1,1,1,1,1", SPEC_EMAIL, Main.lvElencoNonConformi, Main.lvElencoConformi)
        Else
            MessageBox.Show("Si sono verificati errori nella modifica della voce " & VoceWB & ".", "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If
    End Sub

    Public Function GetDominio(ByVal Indirizzo As String) As String
        Return Indirizzo.Substring(Indirizzo.IndexOf("@") + 1)
    End Function

    Public Sub ReSendMsg(ByVal item As ListViewItem)
        ChiamataBase()
        JsonObjCall.Add("id", item.SubItems(2).Text)
        Dim result As Object = ChiamataJson("aristide/resend_msg", JsonObjCall)
        If result IsNot Nothing AndAlso GetResult(result, "aristide/resend_msg", Nothing, Nothing) Then
            LOG("Messaggio " & item.SubItems(2).Text & " inviato al destinatario")
            MessageBox.Show("Il messaggio è stato inviato al destinatario.", "INVIO MESSAGGIO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Non è stato possibile inviare il messaggio al destinatario.", "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Function ReqDisNewsLetter(ByVal item As ListViewItem) As Boolean
        ChiamataBase()
        JsonObjCall.Add("id", item.SubItems(2).Text)
        Dim result As Object = ChiamataJson("aristide/dis_newsletter", JsonObjCall)
        Return result IsNot Nothing AndAlso GetResult(result, "aristide/dis_newsletter", Nothing, Nothing)
    End Function

    ''' <summary>
    ''' Swaps the downloaded aristide_client.new in for the running exe (the old one is kept as
    ''' .old), starts it and ends this process.
    ''' </summary>
    Public Sub CallUpdate()
        Dim Exe As String = Application.ExecutablePath
        If IO.File.Exists(Exe & ".old") Then IO.File.Delete(Exe & ".old")
        IO.File.Move(Exe, Exe & ".old")
        IO.File.Move(IO.Path.Combine(AppPath, "aristide_client.new"), Exe)
        LOG("Aggiornamento installato, riavvio")
        Main.Notify.Dispose()
        Process.Start(Exe)
        End
    End Sub

    ''' <summary>
    ''' The icon, class, ID and (with Extra) score columns keep their widths; Data, Da, Oggetto and
    ''' A share the rest.
    ''' </summary>
    Public Sub DimensionaLista(ByVal Lista As ListView, ByVal Extra As Boolean)
        Dim Libero As Integer = Lista.ClientSize.Width - Lista.Columns(0).Width - Lista.Columns(1).Width - Lista.Columns(2).Width
        If Extra Then Libero -= Lista.Columns(7).Width
        For col As Integer = 3 To 6
            Lista.Columns(col).Width = Math.Max(Libero \ 4, 40)
        Next
    End Sub

    Public Function GetTipoMsg(ByVal Tipo As String) As String
        Select Case Tipo
            Case "C" : Return "Conforme"
            Case "W" : Return "Mittente in white list"
            Case "S" : Return "Spam"
            Case "HS" : Return "Spam con punteggio alto"
            Case "V" : Return "Virus"
            Case "B" : Return "Mittente in black list"
            Case Else : Return "Non classificato"
        End Select
    End Function

    Public Function SetColorFromTipo(ByVal Tipo As String) As Color
        Select Case Tipo
            Case "C" : Return Color.LightGreen
            Case "W" : Return Color.LightBlue
            Case "S" : Return Color.Yellow
            Case "HS" : Return Color.Orange
            Case "V" : Return Color.Red
            Case "B" : Return Color.Black
            Case Else : Return Color.LightGray
        End Select
    End Function

End Module

''' <summary>
''' Sorts a ListView by one column: as numbers where both cells are numbers (scores), else as
''' text, which is date order for "yyyy-MM-dd HH:mm".
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private col As Integer
    Private order As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        col = column
        Me.order = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = CType(x, ListViewItem).SubItems(col).Text
        Dim b As String = CType(y, ListViewItem).SubItems(col).Text
        Dim na, nb As Double
        Dim risultato As Integer
        If Double.TryParse(a, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, na) And Double.TryParse(b, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, nb) Then
            risultato = na.CompareTo(nb)
        Else
            risultato = String.Compare(a, b)
        End If
        If order = SortOrder.Descending Then risultato = -risultato
        Return risultato
    End Function
End Class
