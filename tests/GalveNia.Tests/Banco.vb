''' <summary>
''' Base of the tests that run the forms against the stand-in: each test starts from an empty
''' registry, a fresh stand-in on a free port and a new Main; the modal boxes that open meanwhile
''' are answered with Risposta after Azione has looked at them, and their titles kept in Titoli.
''' </summary>
Public MustInherit Class Banco
    Implements IDisposable

    Protected Const Utente As String = "mario@galvenia.test"
    Protected Const Password As String = "Segreta1"
    Protected Server As MailServer.Server
    Protected Risposta As DialogResult = DialogResult.OK
    Protected Azione As Action(Of Form)
    Protected Titoli As New List(Of String)
    Private Avviate As New List(Of Form)
    Private WithEvents Orologio As New Timer With {.Interval = 200}

    Public Sub New()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\GalveNia", False)
        Dim porta As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        porta.Start()
        Dim numero As Integer = CType(porta.LocalEndpoint, Net.IPEndPoint).Port
        porta.Stop()
        Server = New MailServer.Server(IO.Path.Combine(AppPath, "dati.txt"), "")
        Server.Start(numero)
        OPERATIVO = False
        TOKEN = ""
        NUOVA_VERSIONE = ""
        DIS_ASSOP = False
        N_GIORNI_LOAD = 3
        CreaLog()
        Orologio.Start()
    End Sub

    Protected ReadOnly Property Principale As Main
        Get
            Return GalveNia.My.MyProject.Forms.Main
        End Get
    End Property

    ''' <summary>A new Main, as at a program start.</summary>
    Protected Sub Avvia()
        GalveNia.My.MyProject.Forms.Main = Nothing
        OPERATIVO = False
        Avviate.Add(Principale)
        Principale.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Starts, then logs in from the panel with the remembered password.</summary>
    Protected Sub Accedi()
        Avvia()
        Principale.txtUser.Text = Utente
        Principale.txtPassword.Text = Password
        Principale.chkRicordaPWD.Checked = True
        Principale.btnLogin.PerformClick()
    End Sub

    ''' <summary>Runs a form's private handler, as its event would.</summary>
    Protected Sub Chiama(ByVal oggetto As Object, ByVal nome As String, Optional ByVal e As EventArgs = Nothing, Optional ByVal mittente As Object = Nothing)
        oggetto.GetType().GetMethod(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oggetto, {If(mittente, oggetto), If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Opens a list's context menu, as the user's right click (WM_CONTEXTMENU) does.</summary>
    Protected Sub ApriMenu(ByVal lista As ListView)
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {Message.Create(lista.Handle, &H7B, lista.Handle, IntPtr.Zero)})
    End Sub

    ''' <summary>Clicks the row with that ID in one of Main's lists, as the user does.</summary>
    Protected Sub Scegli(ByVal lista As ListView, ByVal id As String)
        Principale.lvElencoNonConformi.SelectedItems.Clear()
        Principale.lvElencoConformi.SelectedItems.Clear()
        Riga(lista, id).Selected = True
        Chiama(Principale, lista.Name & "_Click")
    End Sub

    Protected Function Colonna(ByVal lista As ListView, ByVal n As Integer) As String()
        Return lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(n).Text).ToArray()
    End Function

    Protected Function Riga(ByVal lista As ListView, ByVal id As String) As ListViewItem
        Return lista.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems(2).Text = id)
    End Function

    Private Sub Orologio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Orologio.Tick
        For Each modale As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            Titoli.Add(modale.Text)
            If Azione IsNot Nothing Then Azione(modale)
            modale.DialogResult = Risposta
            modale.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Orologio.Stop()
        Server.Stop()
        ' Hiding the tray icon first keeps Mono from reaching for the X display when it finalizes it.
        For Each avviata As Main In Avviate
            avviata.Notify.Visible = False
        Next
        For Each aperta As Form In Application.OpenForms.Cast(Of Form).Concat(Avviate).ToList()
            aperta.Dispose()
        Next
        GalveNia.My.MyProject.Forms.Main = Nothing
    End Sub

End Class
