' Options dialog that shows the program's settings as checkboxes and saves them again. On load,
' each checkbox is filled from SetCheckBox_regEdit. OK writes every option back through ScriviReg
' and adds or removes the executable in the current user's startup Run key. It then calls
' GetParam, closes the dialog and restores the Main window. Cancel closes without saving.
Imports Microsoft.Win32

Public Class Opzioni

    Private Sub Opzioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersione.Text = "Versione: " & VERSIONE

        ' Each key name here must match the one btnOK_Click writes, or the checkbox will not
        ' reflect the saved value.
        chkAutoClose.Checked = SetCheckBox_regEdit("AUTO_CLOSE")
        chkTop.Checked = SetCheckBox_regEdit("TOP")
        chkAutoStart.Checked = SetCheckBox_regEdit("AUTO_START")
        chkDisGuidaOperazioni.Checked = SetCheckBox_regEdit("DIS_ASSOP")
        chkUnaNotifica.Checked = SetCheckBox_regEdit("UNA_NOTIFICA")
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()

        ' Main is brought back as a normal, active window whether it was hidden or only minimized.
        If Not Main.Visible Or Main.WindowState = FormWindowState.Minimized Then
            Main.Visible = True
            Main.WindowState = FormWindowState.Normal
            Main.BringToFront()
            Main.Activate()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Every option is stored as the string "1" when checked and "0" otherwise.
        If chkAutoClose.Checked Then
            ScriviReg("AUTO_CLOSE", "1")
        Else
            ScriviReg("AUTO_CLOSE", "0")
        End If
        If chkTop.Checked Then
            ScriviReg("TOP", "1")
        Else
            ScriviReg("TOP", "0")
        End If

        If chkDisGuidaOperazioni.Checked Then
            ScriviReg("DIS_ASSOP", "1")
        Else
            ScriviReg("DIS_ASSOP", "0")
        End If

        If chkUnaNotifica.Checked Then
            ScriviReg("UNA_NOTIFICA", "1")
        Else
            ScriviReg("UNA_NOTIFICA", "0")
        End If

        If chkAutoStart.Checked Then
            ScriviReg("AUTO_START", "1")

            Dim AppRunReg As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' The path is wrapped in quotes so that Windows can start the program even when the
            ' path contains spaces.
            AppRunReg.SetValue("MLNorrerio", ControlChars.Quote & Application.ExecutablePath & ControlChars.Quote) 'scrive la stringa
            AppRunReg.Close()
        Else
            ScriviReg("AUTO_START", "0")

            Dim AppRunReg As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing False makes DeleteValue skip a missing value instead of throwing, so
            ' unchecking works even if the entry was never written.
            AppRunReg.DeleteValue("MLNorrerio", False) 'rimuove la stringa
            AppRunReg.Close()
        End If

        ' GetParam runs only after all writes, so it sees the new values.
        GetParam()

        Main.Activate()
        Me.Close()

        If Not Main.Visible Or Main.WindowState = FormWindowState.Minimized Then
            Main.Visible = True
            Main.WindowState = FormWindowState.Normal
            Main.BringToFront()
            Main.Activate()
        End If
    End Sub

    Private Sub linkLog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLog.LinkClicked
        ' Process.Start opens the log at PathLog with whatever program is associated with it.
        System.Diagnostics.Process.Start(PathLog)
    End Sub
End Class
