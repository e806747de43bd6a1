' A Windows Forms screen that sends an SMS through the BrirenoSmsPlus library and opens related
' web pages and a license PDF. The refresh handler fills the sender combo box, and its selected
' text is later passed as the sender when a message is queued. The send handler builds a fresh
' client from the username and password boxes, queues one message for the comma-separated
' recipients, sends it, and reports the outcome. The outcome is read from the first recipient's
' status. Library errors arrive as BrirenoException and are shown with their code and text; any
' other exception shows only its message.
Option Strict On
Option Explicit On 

Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus

Public Class frmSendSMS

    Private Sub lnkBrireno_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrireno.LinkClicked
        Process.Start(BrirenoConstant.LinkHomePage)
    End Sub

    Private Sub lnkSupporto_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupporto.LinkClicked
        Process.Start(BrirenoConstant.LinkSupport)
    End Sub

    Private Sub lnkLicenza_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLicenza.LinkClicked
        Try
            Dim fileName As String = Application.StartupPath
            ' The two "\.." segments climb two folders above the startup folder, so a startup path
            ' of X\bin\Debug resolves to X\Licenza\gplv3-it-final.pdf.
            fileName = fileName & "\..\..\Licenza\gplv3-it-final.pdf"

            Dim myProcess As New Process
            myProcess.EnableRaisingEvents = False
            myProcess.StartInfo.FileName = fileName
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            myProcess.Start()
            ' Disposing only releases this Process component; the viewer started for the PDF keeps
            ' running.
            myProcess.Dispose()
        Catch ex As Exception
            ' A missing file or absent PDF handler lands here and is shown as an information box,
            ' not a crash.
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub CmdInvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInvio.Click
        Try
            ' A new client is created on every click, so credentials and settings are read from
            ' the form each time and nothing carries over from earlier sends.
            Dim smsPlus As New BrirenoSmsPlus
            smsPlus.UserName = Me.txtUsername.Text
            smsPlus.Password = Me.txtPassword.Text
            smsPlus.VapCode = ""
            smsPlus.AutomaticProxy = True
            smsPlus.EncryptSSL = True

            If chkTest.Checked Then
                smsPlus.TestMode = True
            Else
                smsPlus.TestMode = False
            End If

            'prepara l'invio
            smsPlus.ClearMessageToSend()
            ' Set after clearing the queue and before the message is added, so the setting is
            ' already in place when AddMessageToSend queues the message.
            smsPlus.LongMessage = True
            'inserisce il messaggio nella lista dei messaggi da inviare
            Dim message = smsPlus.AddMessageToSend(txtDestinatario.Text.Split(","c), txtText.Text, Me.cmbMittente.Text, Now)

            Dim _text As String
            If message Is Nothing Then
                _text = "Messaggio non inserito correttamente nella lista dei messaggi da inviare."
                MessageBox.Show(_text, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End If
            ' Only the first entry of listaDestinatari is checked, so with several recipients the
            ' report below describes item 0 alone.
            Dim msdn As BrirenoMsdn = CType(message.listaDestinatari.Item(0), BrirenoMsdn)
            ' A status other than MSDN_INLIST right after queuing means the library did not accept
            ' this recipient, so sending is skipped.
            If msdn.status <> BrirenoMsdnStatus.MSDN_INLIST Then
                _text = "Messaggio non inserito correttamente nella lista dei messaggi da inviare."
                MessageBox.Show(_text, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End If
            'controllo sul contenuto del messaggio da inviare
            If smsPlus.CountMessageToSend() <= 0 Then
                _text = "Impossibile continuare con l'invio di SMS perchè non sono presenti messaggi corretti nella lista."
                MessageBox.Show(_text, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End If

            ' A False result stops here; the per-recipient status below is examined only when the
            ' whole send succeeded.
            If (smsPlus.SendMessageToSend() = False) Then
                _text = "Messaggio non inviato correttamente"
                MessageBox.Show(_text, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End If

            'se il controllo di esito globale non ritorna un errore,
            'controllo lo stato del singolo msdn

            Select Case msdn.status
                ' The same msdn reference taken before sending is inspected; each case sets _text,
                ' so the message box after the Select always has text.
                Case BrirenoMsdnStatus.MSDN_ERRPHONEGSM
                    _text = "Messaggio non inviato al numero: " & msdn.gsm & " perchè il destinatarrio non è corretto"
                    Exit Select
                Case BrirenoMsdnStatus.MSDN_ERRDATETIME
                    _text = "Messaggio non inviato al numero: " & msdn.gsm & " perchè la data e ora erano nel formato non è corretto"
                    Exit Select
                Case BrirenoMsdnStatus.MSDN_ERRGATEWAY
                    _text = "Messaggio non inviato al numero: " & msdn.gsm & " perchè scartato dal Gateway"
                    Exit Select
                Case BrirenoMsdnStatus.MSDN_ERRSENDER
                    _text = "Messaggio non inviato al numero: " & msdn.gsm & " perchè il mittente è errato"
                    Exit Select
                Case BrirenoMsdnStatus.MSDN_ERRTEXT
                    _text = "Messaggio non inviato al numero: " & msdn.gsm & " perchè incompleto"
                    Exit Select
                Case BrirenoMsdnStatus.MSDN_SENT
                    Me.txtOrderid.Text = ""
                    ' Order ids are joined with a trailing comma, e.g. ids 7 and 9 give "7,9,".
                    For i As Integer = 0 To message.orderid.Length - 1
                        Me.txtOrderid.Text = Me.txtOrderid.Text & message.orderid(i) & ","
                    Next
                    ' The remaining credit is requested only on the successful path, costing one
                    ' extra library call.
                    Dim credito = smsPlus.GetCreditSMS()
                    _text = "Messaggio inoltrato. Il credito residuo di BrirenoPlus è: " & credito
                    Exit Select
                ' Any other status, including MSDN_INLIST if the entry never changed, is reported
                ' as a protocol error.
                Case Else
                    _text = "Messaggio non inviato al numero: " & msdn.gsm & " a causa di un errore nel protocollo"
                    Exit Select
            End Select

            'mostra messaggio esito invio
            MessageBox.Show(_text, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch exception As BrirenoException
            'mostra messaggio esito login
            Dim _text = "Errore libreria Brireno: " & exception.Codice & ControlChars.CrLf & ControlChars.CrLf & exception.Messaggio
            MessageBox.Show(_text, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' BrirenoException is caught first above, so only other exceptions reach this handler.
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub cmdAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiorna.Click
        Try
            Dim smsPlus As New BrirenoSmsPlus
            smsPlus.UserName = Me.txtUsername.Text
            smsPlus.Password = Me.txtPassword.Text
            smsPlus.VapCode = ""
            smsPlus.AutomaticProxy = True
            smsPlus.EncryptSSL = True

            ' The list is fetched only when CountListSender reports zero; if GetListSender fails,
            ' the error is shown but the loop still runs over whatever ListSender holds.
            If (smsPlus.CountListSender() = 0) Then
                If (smsPlus.GetListSender() = False) Then
                    MessageBox.Show("Errore nella ricezione della lista mittenti Brireno" & ControlChars.CrLf & ControlChars.CrLf, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            'reperisce il mittente associato all'account
            cmbMittente.Items.Clear()
            ' The loop is bounded by Count and the MoveNext result is ignored, so Count must match
            ' the number of items the enumerator yields.
            Dim senderEnumerator As IEnumerator = smsPlus.ListSender.GetEnumerator()
            For i As Integer = 1 To smsPlus.ListSender.Count
                senderEnumerator.MoveNext()
                Dim senderBrireno As BrirenoSender = CType(senderEnumerator.Current, BrirenoSender)
                cmbMittente.Items.Add(senderBrireno.mittente)
                ' If several senders are PREDEFINITO, the last one becomes the selected text; if
                ' none are, this loop never sets the text.
                If senderBrireno.type = BrirenoTypeSender.PREDEFINITO Then
                    cmbMittente.Text = senderBrireno.mittente
                End If
            Next

        Catch exception As BrirenoException
            'mostra messaggio esito login
            Dim _text = "Errore libreria Brireno: " & exception.Codice & ControlChars.CrLf & ControlChars.CrLf & exception.Messaggio
            ' Same reporting as in the send handler: the library code and message are separated by
            ' a blank line.
            MessageBox.Show(_text, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

End Class
