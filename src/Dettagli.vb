''' <summary>
''' A form whose close button closes it, then brings the Main form back into view and focus if Main
''' is hidden or minimized.
''' </summary>
Public Class Dettagli

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
        ' Either condition is enough; setting both Visible and Normal covers both cases.
        If Main.Visible = False Or Main.WindowState = FormWindowState.Minimized Then
            Main.Visible = True
            Main.WindowState = FormWindowState.Normal
            Main.BringToFront()
            Main.Activate()
        End If
    End Sub

    Private Sub Dettagli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
