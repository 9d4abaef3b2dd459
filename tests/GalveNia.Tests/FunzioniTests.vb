''' <summary>
''' The module's own rules: registry, password, lists and the server's answers.
''' </summary>
Public Class FunzioniTests

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so CreaLog runs before each test
    ''' body.
    ''' </summary>
    Public Sub New()
        CreaLog()
    End Sub

    ''' <summary>
    ''' JavaScriptSerializer.DeserializeObject turns JSON objects into Dictionary(Of String, Object)
    ''' and arrays into Object(), so GetResult receives the same nested shape a parsed server answer
    ''' would have.
    ''' </summary>
    Private Function Risposta(ByVal json As String) As Object
        Return New Web.Script.Serialization.JavaScriptSerializer().DeserializeObject(json)
    End Function

    ''' <summary>
    ''' The first string becomes the item's Text, which is also SubItems(0), and the rest follow as
    ''' SubItems(1), SubItems(2) and so on.
    ''' </summary>
    Private Function Riga(ByVal ParamArray testi As String()) As ListViewItem
        Return New ListViewItem(testi)
    End Function

    <Fact>
    Public Sub RegistroRoundTripEChecks()
        ' A string "1" reads back unchanged, and SetCheckBox_regEdit is True only for that value.
        ScriviReg("PROVA", "1")
        Assert.Equal("1", LeggiReg("PROVA"))
        Assert.True(SetCheckBox_regEdit("PROVA"))
        ' An integer is stored and read back as its text, "42", which does not count as checked.
        ScriviReg("PROVA", 42)
        Assert.Equal("42", LeggiReg("PROVA"))
        Assert.False(SetCheckBox_regEdit("PROVA"))
        ' A key never written reads as an empty string rather than failing, and it counts as
        ' unchecked.
        Assert.Equal("", LeggiReg("MAI_SCRITTO"))
        Assert.False(SetCheckBox_regEdit("MAI_SCRITTO"))
    End Sub

    <Fact>
    Public Sub PasswordCifrata()
        ' The ciphertext must differ from the plain text and decrypt with the same phrase. A
        ' different phrase returns some other text instead of raising, and an empty input decrypts
        ' to an empty string.
        Dim cifrata As String = AES_Encrypt("segreta!", PassP)
        Assert.NotEqual("segreta!", cifrata)
        Assert.Equal("segreta!", AES_Decrypt(cifrata, PassP))
        Assert.NotEqual("segreta!", AES_Decrypt(cifrata, "altra frase"))
        Assert.Equal("", AES_Decrypt("", PassP))
    End Sub

    <Fact>
    Public Sub DominioDelMittente()
        ' The domain is the part of the address after the @ sign.
        Assert.Equal("example.org", GetDominio("mario.rossi@example.org"))
    End Sub

    <Fact>
    Public Sub ClassiTestiEColori()
        ' The list has six known class codes plus one unknown code, and each of the seven must map
        ' to its own text and its own colour.
        Dim codici As String() = {"C", "W", "S", "HS", "V", "B", "??"}
        Dim testi = codici.Select(Function(c) GetTipoMsg(c)).ToList()
        Dim colori = codici.Select(Function(c) SetColorFromTipo(c)).ToList()
        Assert.Equal(7, testi.Distinct().Count())
        Assert.Equal(7, colori.Distinct().Count())
        ' Any unrecognised code, such as "X", falls to the same text and colour as "??".
        Assert.Equal(GetTipoMsg("??"), GetTipoMsg("X"))
        Assert.Equal(SetColorFromTipo("??"), SetColorFromTipo("X"))
    End Sub

    <Fact>
    Public Sub OrdinamentoPerColonna()
        ' Row a is a day older than b, its score "10" is above "7.5", and its sender sorts after
        ' b's sender.
        Dim a = Riga("", "S", "1", "2026-01-09 10:00", "zeta@x.it", "b", "u", "10")
        Dim b = Riga("", "S", "2", "2026-01-10 09:00", "alfa@x.it", "a", "u", "7.5")
        Dim giu As New ListViewItemComparer(3, SortOrder.Descending)
        Dim su As New ListViewItemComparer(3, SortOrder.Ascending)
        ' On the date column, descending puts the newer row b first (Compare > 0), and ascending
        ' puts a first.
        Assert.True(giu.Compare(a, b) > 0)
        Assert.True(su.Compare(a, b) < 0)
        ' "10" ranks above "7.5" only when compared as numbers, because as text "1" < "7". So this
        ' result shows the score column is compared numerically.
        Assert.True(New ListViewItemComparer(7, SortOrder.Ascending).Compare(a, b) > 0)
        Assert.True(New ListViewItemComparer(7, SortOrder.Descending).Compare(a, b) < 0)
        Assert.True(New ListViewItemComparer(4, SortOrder.Ascending).Compare(a, b) > 0)
        Assert.True(New ListViewItemComparer(4, SortOrder.Descending).Compare(a, b) < 0)
    End Sub

    <Fact>
    Public Sub LarghezzaColonne()
        ' With extra the list gets all eight widths, and without it only the first seven.
        For Each extra As Boolean In {True, False}
            Dim lista As New ListView With {.View = View.Details, .Width = 600, .Height = 200}
            For Each larga As Integer In {20, 10, 0, 93, 92, 145, 92, 47}.Take(If(extra, 8, 7))
                lista.Columns.Add("", larga)
            Next
            DimensionaLista(lista, extra)
            ' The fixed part is 30 pixels, plus 47 for the eighth column. For example, a client
            ' width of 596 with extra gives (596 - 77) \ 4 = 129 for column 4.
            Dim fisse As Integer = 30 + If(extra, 47, 0)
            Assert.Equal(20, lista.Columns(0).Width)
            ' A column created with width 0 stays hidden after resizing.
            Assert.Equal(0, lista.Columns(2).Width)
            Assert.Equal((lista.ClientSize.Width - fisse) \ 4, lista.Columns(4).Width)
            ' Column 6 is sized the same as column 3.
            Assert.Equal(lista.Columns(3).Width, lista.Columns(6).Width)
            If extra Then Assert.Equal(47, lista.Columns(7).Width)
        Next
    End Sub

    <Fact>
    Public Sub RispostaKO()
        Dim lista As New ListView
        lista.Items.Add("resta")
        ' A KO answer makes GetResult return False and leaves the list's existing row in place.
        Assert.False(GetResult(Risposta("{""result"":""KO"",""message"":""token scaduto""}"), "aristide/list_boxes", lista, Nothing))
        Assert.Equal(1, lista.Items.Count)
    End Sub

    <Fact>
    Public Sub MessaggiDivisiPerClasse()
        ' The first list gets eight columns and the second gets seven. The row layout depends on
        ' the target list's column count.
        Dim nc As New ListView, c As New ListView
        For n As Integer = 1 To 8 : nc.Columns.Add("") : Next
        For n As Integer = 1 To 7 : c.Columns.Add("") : Next
        Dim json As String = "{""result"":""OK"",""data"":[" &
            "{""id"":""1"",""date"":""2026-01-01 10:00"",""from"":""a@x.it"",""subject"":""s1"",""to"":""u@y.it"",""class"":""S"",""score"":""6.1"",""newsletter"":""1""}," &
            "{""id"":""2"",""date"":""2026-01-01 11:00"",""from"":""b@x.it"",""subject"":""s2"",""to"":""u@y.it"",""class"":""W"",""score"":""0.2"",""newsletter"":""0""}," &
            "{""id"":""3"",""date"":""2026-01-01 12:00"",""from"":""c@x.it"",""subject"":""s3"",""to"":""u@y.it"",""class"":""V"",""score"":""1.0"",""newsletter"":""0""}]}"
        ' Classes S and V go to the first list and W goes to the second. Each row holds an empty
        ' cell, the class, id, date, sender, subject, recipient and score.
        Assert.True(GetResult(Risposta(json), "aristide/list_msg", nc, c))
        Assert.Equal({"S", "V"}, nc.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
        Assert.Equal({"", "S", "1", "2026-01-01 10:00", "a@x.it", "s1", "u@y.it", "6.1"}, nc.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        ' A newsletter flag of "1" paints the sender cell Coral. Each row's back colour comes from
        ' SetColorFromTipo of its class.
        Assert.Equal(Color.Coral, nc.Items(0).SubItems(4).ForeColor)
        Assert.NotEqual(Color.Coral, nc.Items(1).SubItems(4).ForeColor)
        Assert.Equal(SetColorFromTipo("V"), nc.Items(1).BackColor)
        Assert.Single(c.Items)
        ' The seven-column list gets one cell fewer: the row carries no score.
        Assert.Equal(7, c.Items(0).SubItems.Count)
        Assert.Equal("W", c.Items(0).SubItems(1).Text)
        ' Passing Nothing for the first list still fills the second. It ends with one row, not
        ' two, so it is emptied before being filled again.
        Assert.True(GetResult(Risposta(json), "aristide/list_msg", Nothing, c))
        Assert.Single(c.Items)
    End Sub

    <Fact>
    Public Sub CaselleInUnaOTreColonne()
        SPEC_EMAIL = "b@y.it"
        Dim json As String = "{""result"":""OK"",""data"":[{""box"":""a@y.it"",""daily"":""1"",""weekly"":""0""},{""box"":""b@y.it"",""daily"":""0"",""weekly"":""1""}]}"
        Dim una As New ListView
        una.Columns.Add("")
        ' A one-column list receives only the mailbox address for each row.
        Assert.True(GetResult(Risposta(json), "aristide/list_boxes", una, Nothing))
        Assert.Equal(2, una.Items.Count)
        Assert.Equal(1, una.Items(0).SubItems.Count)
        Dim tre As New ListView With {.CheckBoxes = True}
        For n As Integer = 1 To 3 : tre.Columns.Add("") : Next
        ' With three columns, the daily and weekly flags "1"/"0" appear as Sì/No. Only the row for
        ' the address in SPEC_EMAIL ends up checked.
        Assert.True(GetResult(Risposta(json), "aristide/list_boxes", tre, Nothing))
        Assert.Equal({"a@y.it", "Sì", "No"}, tre.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.Equal({"b@y.it", "No", "Sì"}, tre.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
        Assert.False(tre.Items(0).Checked)
        Assert.True(tre.Items(1).Checked)
    End Sub

    <Fact>
    Public Sub VociWhiteEBlack()
        Dim w As New ListView, b As New ListView
        ' This old row disappears, so the black list is cleared before loading.
        b.Items.Add("vecchia")
        Dim json As String = "{""result"":""OK"",""data"":[{""value"":""amico@x.it"",""box"":""u@y.it"",""wb"":""1""},{""value"":""spam.biz"",""box"":""v@y.it"",""wb"":""2""}]}"
        ' A wb value of "1" sends an entry to the first list and "2" to the second. Each row holds
        ' the value followed by its mailbox.
        Assert.True(GetResult(Risposta(json), "aristide/list_wb", w, b))
        Assert.Equal("amico@x.it", w.Items.Cast(Of ListViewItem).Single().Text)
        Assert.Equal("u@y.it", w.Items(0).SubItems(1).Text)
        Assert.Equal("spam.biz", b.Items.Cast(Of ListViewItem).Single().Text)
        Assert.Equal("v@y.it", b.Items(0).SubItems(1).Text)
    End Sub

End Class
