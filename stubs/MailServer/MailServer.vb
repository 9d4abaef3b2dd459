' Stand-in for the mail-filter server that the client calls (../../../shared/PROTOCOL.md): an
' HttpListener on 127.0.0.1 that answers the client's JSON calls from the state in dati.txt, kept
' in memory while it runs, and serves the new client's file. Not the real service.
' Run: mono MailServer.exe PORT [NEW_CLIENT_FILE]

Public Class Server

    Private user, password, token, version, changelog As String
    Private boxes As New List(Of String())      ' mailbox, daily, weekly
    Private wb As New List(Of String())         ' mailbox, entry, "1" white / "2" black
    Private msgs As New List(Of String())       ' id, date, from, to, subject, score, virus, newsletter
    Public Delivered As New List(Of String)
    Public Unsubscribed As New List(Of String)
    Private listener As New Net.HttpListener
    Private newClient As String
    Private json As New Web.Script.Serialization.JavaScriptSerializer

    Public Sub New(ByVal dataFile As String, ByVal newClientFile As String)
        newClient = newClientFile
        Dim start As Date = Now
        For Each line As String In IO.File.ReadAllLines(dataFile)
            If line = "" OrElse line.StartsWith("#") Then Continue For
            Dim f As String() = line.Split("|"c)
            Select Case f(0)
                Case "user" : user = f(1) : password = f(2)
                Case "version" : version = f(1) : changelog = f(2)
                Case "box" : boxes.Add(f.Skip(1).ToArray())
                Case "wb" : wb.Add(f.Skip(1).ToArray())
                Case "msg" : msgs.Add({f(1), start.AddMinutes(-CInt(f(2))).ToString("yyyy-MM-dd HH:mm"), f(3), f(4), f(5), f(6), f(7), f(8)})
            End Select
        Next
    End Sub

    ''' <summary>Listens on 127.0.0.1:port and points the client's URL_SERVER at it.</summary>
    Public Sub Start(ByVal port As Integer)
        Dim address As String = "http://127.0.0.1:" & port & "/"
        listener.Prefixes.Add(address)
        listener.Start()
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\GalveNia")
            key.SetValue("URL_SERVER", address)
        End Using
        Dim worker As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        While listener.IsListening
            Dim ctx As Net.HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Dim body As Byte()
            If ctx.Request.HttpMethod = "GET" Then
                If ctx.Request.Url.AbsolutePath = "/public/aristide/aristide_client.new" AndAlso newClient <> "" Then
                    body = IO.File.ReadAllBytes(newClient)
                Else
                    ctx.Response.StatusCode = 404
                    body = {}
                End If
            Else
                Dim request As String = New IO.StreamReader(ctx.Request.InputStream, Text.Encoding.UTF8).ReadToEnd()
                Dim answer As Dictionary(Of String, Object)
                SyncLock Me
                    answer = Handle(ctx.Request.Url.AbsolutePath.Substring(ctx.Request.Url.AbsolutePath.LastIndexOf("/") + 1), json.Deserialize(Of Dictionary(Of String, String))(request))
                End SyncLock
                body = Text.Encoding.UTF8.GetBytes(json.Serialize(answer))
                ctx.Response.ContentType = "application/json"
            End If
            ctx.Response.OutputStream.Write(body, 0, body.Length)
            ctx.Response.Close()
        End While
    End Sub

    Private Function Ko(ByVal message As String) As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {{"result", "KO"}, {"message", message}}
    End Function

    Private Function Field(ByVal call_ As Dictionary(Of String, String), ByVal name As String) As String
        Dim value As String = ""
        call_.TryGetValue(name, value)
        Return If(value, "")
    End Function

    Private Function UserBoxes() As List(Of String)
        Return boxes.Select(Function(b) b(0)).ToList()
    End Function

    ''' <summary>"" stands for every mailbox of the user; else a comma list.</summary>
    Private Function Targets(ByVal spec_email As String) As List(Of String)
        If spec_email = "" Then Return UserBoxes()
        Return spec_email.Split(","c).Where(Function(b) b <> "").ToList()
    End Function

    ''' <summary>B or W from the recipient's lists (sender or its domain), then V, HS, S, C.</summary>
    Public Function ClassOf(ByVal m As String()) As String
        Dim domain As String = m(2).Substring(m(2).IndexOf("@") + 1)
        Dim listed = Function(kind As String) wb.Any(Function(e) e(0) = m(3) AndAlso e(2) = kind AndAlso (e(1) = m(2) OrElse e(1) = domain))
        If listed("2") Then Return "B"
        If listed("1") Then Return "W"
        If m(6) = "1" Then Return "V"
        Dim score As Double = Double.Parse(m(5), Globalization.CultureInfo.InvariantCulture)
        If score >= 10 Then Return "HS"
        If score >= 5 Then Return "S"
        Return "C"
    End Function

    Private Function Handle(ByVal endpoint As String, ByVal c As Dictionary(Of String, String)) As Dictionary(Of String, Object)
        If endpoint = "login" Then
            If Field(c, "username") <> user OrElse Field(c, "password") <> password Then Return Ko("credenziali non valide")
            token = Guid.NewGuid().ToString("N")
            Return New Dictionary(Of String, Object) From {{"result", "OK"}, {"token", token}, {"version", version}, {"changelog", changelog}}
        End If
        If token Is Nothing OrElse Field(c, "username") <> user OrElse Field(c, "token") <> token Then Return Ko("token non valido")
        Dim ok As New Dictionary(Of String, Object) From {{"result", "OK"}}
        Dim data As New List(Of Dictionary(Of String, String))
        Select Case endpoint
            Case "check_token"
                ok("version") = version
                ok("changelog") = changelog
            Case "list_msg"
                Dim flags As String() = Field(c, "lists_to_get").Split(","c)
                Dim classes As String() = {"C", "W", "S", "HS", "V", "B"}
                Dim wanted = Targets(Field(c, "spec_email"))
                Dim since As String = Now.AddDays(-CInt(Field(c, "days"))).ToString("yyyy-MM-dd HH:mm")
                For Each m In msgs.Where(Function(x) wanted.Contains(x(3)) AndAlso String.CompareOrdinal(x(1), since) >= 0)
                    Dim cls As String = ClassOf(m)
                    If flags(Array.IndexOf(classes, cls)) <> "1" Then Continue For
                    data.Add(New Dictionary(Of String, String) From {{"id", m(0)}, {"date", m(1)}, {"from", m(2)}, {"subject", m(4)}, {"to", m(3)}, {"class", cls}, {"score", m(5)}, {"newsletter", m(7)}})
                Next
            Case "resend_msg", "dis_newsletter"
                Dim m = msgs.FirstOrDefault(Function(x) x(0) = Field(c, "id") AndAlso UserBoxes().Contains(x(3)))
                If m Is Nothing Then Return Ko("messaggio sconosciuto")
                If endpoint = "resend_msg" Then
                    Delivered.Add(m(0))
                Else
                    If m(7) <> "1" Then Return Ko("il messaggio non proviene da una newsletter")
                    Unsubscribed.Add(m(0))
                End If
            Case "list_boxes"
                For Each b In boxes
                    data.Add(New Dictionary(Of String, String) From {{"box", b(0)}, {"daily", b(1)}, {"weekly", b(2)}})
                Next
            Case "set_report"
                Dim names As String() = Field(c, "spec_email").Split(","c)
                Dim daily As String() = Field(c, "daily").Split(","c)
                Dim weekly As String() = Field(c, "weekly").Split(","c)
                If names.Any(Function(n) n <> "" AndAlso Not UserBoxes().Contains(n)) Then Return Ko("casella non dell'utente")
                For n As Integer = 0 To names.Length - 1
                    Dim name As String = names(n)
                    If name = "" Then Continue For
                    Dim b = boxes.First(Function(x) x(0) = name)
                    b(1) = daily(n)
                    b(2) = weekly(n)
                Next
            Case "list_wb"
                Dim flags As String() = Field(c, "lists_to_get").Split(","c)
                Dim wanted = Targets(Field(c, "spec_email"))
                For Each e In wb.Where(Function(x) wanted.Contains(x(0)) AndAlso flags(CInt(x(2)) - 1) = "1")
                    data.Add(New Dictionary(Of String, String) From {{"value", e(1)}, {"box", e(0)}, {"wb", e(2)}})
                Next
            Case "mod_wb"
                Dim entry As String = Field(c, "from_val")
                Dim kind As String = Field(c, "WB")
                Dim found As Boolean = False
                For Each box As String In Targets(Field(c, "spec_email"))
                    Dim e = wb.FirstOrDefault(Function(x) x(0) = box AndAlso x(1) = entry AndAlso x(2) = kind)
                    If Field(c, "operation") = "1" Then
                        If e Is Nothing Then wb.Add({box, entry, kind})
                        found = True
                    ElseIf e IsNot Nothing Then
                        wb.Remove(e)
                        found = True
                    End If
                Next
                If Not found Then Return Ko("voce non presente")
            Case Else
                Return Ko("endpoint sconosciuto")
        End Select
        If data.Count > 0 OrElse endpoint.StartsWith("list_") Then ok("data") = data
        Return ok
    End Function

End Class

Module Program
    Sub Main(ByVal args As String())
        Dim here As String = IO.Path.GetDirectoryName(GetType(Server).Assembly.Location)
        Dim server As New Server(IO.Path.Combine(here, "dati.txt"), If(args.Length > 1, IO.Path.GetFullPath(args(1)), ""))
        server.Start(CInt(args(0)))
        Console.WriteLine("Stand-in mail-filter server on http://127.0.0.1:" & args(0) & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
