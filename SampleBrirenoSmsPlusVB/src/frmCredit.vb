' Backs a form that opens web links and a license PDF, and asks the BrirenoSmsPlus library for an
' account's remaining SMS credit or user profile. The two query handlers share no state: each
' builds its own BrirenoSmsPlus object from the username and password boxes, sets session options,
' makes one call and shows the result in a message box. Library errors are caught as
' BrirenoException ahead of the general handler, so they show their code and message.
Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus

Public Class frmCredit

    Private Sub lnkBrireno_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrireno.LinkClicked
        ' Process.Start with a plain string lets the shell open the target with its registered
        ' default handler.
        System.Diagnostics.Process.Start(BrirenoConstant.LinkHomePage)
    End Sub

    Private Sub lnkSupporto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupporto.LinkClicked
        System.Diagnostics.Process.Start(BrirenoConstant.LinkSupport)
    End Sub

    Private Sub lnkLicenza_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLicenza.LinkClicked
        Try
            ' The path climbs two folders above the executable's folder, so a program running from
            ' bin\Debug finds Licenza beside bin in the project folder.
            Dim Path As String = Application.StartupPath & "\..\..\Licenza\gplv3-it-final.pdf"
            Dim myProcess As Diagnostics.Process = New Diagnostics.Process()
            myProcess.EnableRaisingEvents = False
            myProcess.StartInfo.FileName = Path
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            myProcess.Start()
            ' Disposing only frees this Process object; the launched viewer keeps running.
            myProcess.Dispose()

        Catch ex As Exception
            ' A missing file or a missing PDF viewer ends up here as a message instead of an
            ' unhandled exception.
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub CmdInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdInfo.Click

        Try
            ' ----------------------------------
            ' 1) Verifica Credito SMS Disponibile
            ' ----------------------------------
            Dim creditSMS As String

            ' 1.1) Instanzio la libreria sender BrirenoSmsPlus
            Dim SMSPlus As Brireno.BrirenoSmsPlus.BrirenoSmsPlus = New Brireno.BrirenoSmsPlus.BrirenoSmsPlus()

            ' 1.2) Configurazione dei dati di sessione BrirenoSmsPlus
            SMSPlus.UserName = txtUsername.Text
            SMSPlus.Password = txtPassword.Text
            SMSPlus.VapCode = ""
            SMSPlus.AutomaticProxy = True
            SMSPlus.EncryptSSL = True

            ' 1.3) Verifica Credito SMS Disponibile
            creditSMS = SMSPlus.GetCreditSMS()

            ' The credit arrives as a string and is shown as it is, without parsing.
            MessageBox.Show("Il credito residuo è: " & creditSMS, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Brireno.BrirenoSmsPlus.BrirenoException
            ' This catch must stay above the general one, because the first matching catch wins
            ' and Exception would otherwise hide Codice and Messaggio.
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub cmdInformazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInformazioni.Click

        Try
            ' ----------------------------------
            ' 1) Restituisce il Profilo Utente
            ' ----------------------------------

            ' 1.1) Instanzio la libreria sender BrirenoSmsPlus
            Dim SMSPlus As Brireno.BrirenoSmsPlus.BrirenoSmsPlus = New Brireno.BrirenoSmsPlus.BrirenoSmsPlus()

            ' 1.2) Configurazione dei dati di sessione BrirenoSmsPlus
            SMSPlus.UserName = txtUsername.Text
            SMSPlus.Password = txtPassword.Text
            SMSPlus.VapCode = ""
            SMSPlus.AutomaticProxy = True
            SMSPlus.EncryptSSL = True

            Dim ProfileUser As Brireno.BrirenoSmsPlus.BrirenoProfiloUtente
            ' 1.3) Restituisce il Profilo Utente
            ProfileUser = SMSPlus.GetProfile()

            ' Only the profilo field is shown; if GetProfile returned Nothing, reading it would
            ' throw and reach the general handler.
            MessageBox.Show("Il profilo utente è : " & ProfileUser.profilo, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Brireno.BrirenoSmsPlus.BrirenoException
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

End Class
