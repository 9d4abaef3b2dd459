''' <summary>
''' Account login settings form that loads the saved user name and checkbox states, then saves the
''' user and, if asked, the AES-encrypted password under PassP on OK. Cancel discards changes.
''' </summary>
Public Class Account

    ''' <summary>
    ''' The password box is not filled here, so the user must retype it before OK will accept.
    ''' </summary>
    Private Sub Account_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.tbUtente.Text = LeggiReg("UTENTE")
        Me.cbAutoLogin.Checked = SetCheckBox_regEdit("AUTO_LOGIN")
        Me.chkRicordaPWD.Checked = SetCheckBox_regEdit("RICORDA_PWD")

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Validation stops at the first empty field, and nothing is saved in that case.
        If Me.tbUtente.Text.Length = 0 Then
            MessageBox.Show("Non è stato indicato l'utente", "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            Exit Sub
        End If
        If Me.tbPassword.Text.Length = 0 Then
            MessageBox.Show("Non è stata indicata la password", "ATTENZIONE", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            Exit Sub
        End If

        ScriviReg("UTENTE", Me.tbUtente.Text)

        If Me.chkRicordaPWD.Checked = True Then
            ScriviReg("RICORDA_PWD", "1")
            ScriviReg("PWD", AES_Encrypt(Me.tbPassword.Text, PassP))

            ' Auto-login can only be stored as "1" when the password is also remembered.
            If Me.cbAutoLogin.Checked = True Then
                ScriviReg("AUTO_LOGIN", "1")
            Else
                ScriviReg("AUTO_LOGIN", "0")
            End If
        Else
            ' Unticking remember clears the stored password and forces auto-login off, even if its
            ' box was ticked.
            ScriviReg("RICORDA_PWD", "0")
            ScriviReg("PWD", "")
            ScriviReg("AUTO_LOGIN", "0")
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without writing any setting.
    ''' </summary>
    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()

    End Sub

End Class
