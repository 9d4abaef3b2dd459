''' <summary>
''' Shows a form announcing a newer program version with its changelog, and lets the user close it,
''' quit the application, open a web page or start an automatic update. The update downloads the new
''' client into the application folder and hands over to CallUpdate only if the download completes.
''' A failed download is logged and reported in a message box.
''' </summary>
Public Class VerAdmin

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub VerAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblNuovaVer.Text = "VERSIONE " & NUOVA_VERSIONE
        lblChangeLog.Text = CHANGELOG
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start("https://portal.example/public/aristide/aristide_client.zip")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("https://portal.example")
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' ----------------------------------------------------------------------------------
        ' INIZIO PROCEDURA AUTO UPDATE
        ' ----------------------------------------------------------------------------------

        LOG("Aggiornamento programma da " & VERSIONE & " a " & VERSIONE_NEW & ", avvio processo.")

        Dim url As String = URL_SERVER & "public/aristide/aristide_client.new"
        Dim ore_start As Date

        LOG("Avvio download nuova versione")
        ore_start = Now()
        Try
            ' Passes empty credentials, no progress UI and a 10000 ms timeout, and allows
            ' overwriting, so a leftover file from an earlier attempt is replaced.
            My.Computer.Network.DownloadFile(url, AppPath & "\aristide_client.new", "", "", False, 10000, True)
            LOG("Download terminato in " & DateDiff(DateInterval.Second, ore_start, Now) & " secondi")
            ' Reached only when DownloadFile returned without throwing, so the new file is already
            ' on disk.
            CallUpdate()
        Catch ex As Exception
            LOG("Errore download nuova versione")
            Console.WriteLine(ex.Message)
            MessageBox.Show("Errore durante il download della nuova versione del programma.", "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
End Class
