Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus
Imports System.Windows.Forms

''' <summary>
''' Form that asks the service for the delivery status of one earlier order code and lists one row
''' per recipient.
''' </summary>
Public Class frmStatusSMS

    ' Apre il sito internet www.brireno.it della Brireno S.p.A. 
    ' Vengono richiamate le proprietà della Libreria BrirenoSmsPlus
    Private Sub lnkBrireno_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrireno.LinkClicked
        Diagnostics.Process.Start(BrirenoConstant.LinkHomePage)
    End Sub

    ' Apre il sito internet del supporto tecnico messo a disposizione da Brireno S.p.A.
    ' Vengono richiamate le proprietà della Libreria BrirenoSmsPlus
    Private Sub lnkSupporto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupporto.LinkClicked
        Diagnostics.Process.Start(BrirenoConstant.LinkSupport)
    End Sub

    ' Apre la licenza del software BrirenoSmsPlus 
    Private Sub lnkLicenza_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLicenza.LinkClicked
        Try
            ' The path is resolved two folders above the executable's folder, so it only finds the
            ' PDF when the program runs from that folder layout. A missing file ends up in the
            ' catch below.
            Dim licenza As String = Application.StartupPath + "\..\..\Licenza\gplv3-it-final.pdf"
            Dim pPdf As New System.Diagnostics.Process
            pPdf.EnableRaisingEvents = False
            pPdf.StartInfo.FileName = licenza
            pPdf.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            ' Starting a document path instead of an executable relies on the shell opening it
            ' with the program associated with PDF files.
            pPdf.Start()
            pPdf.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ' Chiude il form di verifica e ritorna alla Maschera di Benvenuto 
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ' recupera le informazioni sull'invio degli sms
    Private Sub cmdStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatus.Click
        Try
            ' An empty order code stops here, before the library is created or the service is
            ' contacted. Text made only of spaces still passes.
            If (txtOrderid.Text.Length = 0) Then
                ' segnalazione Utente
                MessageBox.Show("Inserire codice orderid di cui verificare lo stato di notifica", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' istanza libreria Brireno
            Dim smsplus As New BrirenoSmsPlus()
            ' inserisce i valori per l'autenticazione
            smsplus.UserName = txtUsername.Text
            smsplus.Password = txtPassword.Text
            ' il codice vap è facoltativo
            smsplus.VapCode = ""
            ' impostazione proxy Windows
            ' -> impostazione inizializzata correttamente durante l'installazione di SmsPlus
            ' -> per ulteriori informazioni, contattare il proprio amministratore di rete
            smsplus.AutomaticProxy = True

            '----------------------------------------------------------------------
            '----------------------------------------------------------------------
            ' CIFRATURA SSL comunicazioni http://smsplus.brireno.it
            ' ATTENZIONE, la libreria Brireno SMS PLUS per questa comunicazione effettuerà la richiesta
            ' della generazione del certificato alla prima comunicazione con il server SSL
            ' Tale richiesta necessità di circa 30 secondi.
            '----------------------------------------------------------------------
            smsplus.EncryptSSL = True

            ' richiesta verifica stato di notifica messaggio
            ' prerequisiti: 
            '    - orderid inserito in fase di invio messaggio
            '    - orderid deve appartenere allo username inserito
            '    - N.B. verifica stato per solo 30 giorni (vedere configurazione del servizio)
            smsplus.ClearMessageToNotify()

            ' aggiunge un numero di telefono mobile
            Dim message As BrirenoMessaggio = smsplus.AddMessageToNotify(txtOrderid.Text, txtMsdn.Text)
            ' Nothing means the library did not accept the order code into the list to check.
            If (message Is Nothing) Then
                Dim user_output As String = "Orderid non inserito correttamente nella lista dei messaggi da verificare"
                user_output += " lo stato di notifica."
                MessageBox.Show(user_output, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Ricerca Orderid che con cui è stata inizializzata la classe
            ' Totle la verifica dell'orderid.
            Dim msdn As BrirenoMsdn = CType(message.listaDestinatari(0), BrirenoMsdn)
            ' The entry at index 0 tells whether the order code and recipient were accepted. Any
            ' status other than MSDN_INLIST means they were rejected.
            If (msdn.status <> BrirenoMsdnStatus.MSDN_INLIST) Then
                Dim user_output As String = "Orderid non inserito correttamente nella lista dei messaggi da verificare"
                user_output += " lo stato di notifica."
                MessageBox.Show(user_output, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Impossibile continuare la verifica perchè non sono presenti messaggi corretti nella lista
            ' degli msdn da verificare lo stato di notifica
            If (smsplus.CountMessageToNotify() <= 0) Then
                ' This check runs before the network request, so a request is never sent with an
                ' empty list.
                Dim user_output As String = "Impossibile continuare con la ricezione delle notifiche perchè non"
                user_output += " sono presenti messaggi corretti nella lista."
                MessageBox.Show(user_output, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Richiesta di verifica stato dei messaggi precedentemente inviati. 
            ' Richiesta effettuabile sui messaggi inviati nei 30 giorni precedenti.
            If Not smsplus.GetStatusNotify() Then
                ' A False result is a failure that raises no exception, so it needs its own
                ' message.
                Dim user_output As String = "Errore durante la ricezione delle notifiche"
                MessageBox.Show(user_output, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' reperimento degli orderid e relativi msdn richiesti dopo una verifica
            Dim en_message As IEnumerator = smsplus.MessageListToNotify.GetEnumerator
            ' The list is cleared only after a successful request, so every earlier exit leaves
            ' the previous results on screen.
            lstStatus.Items.Clear()
            While (en_message.MoveNext())

                Dim aMessage As Brireno.BrirenoSmsPlus.BrirenoMessaggio = CType(en_message.Current, Brireno.BrirenoSmsPlus.BrirenoMessaggio)
                Dim en_MsdnMsgs As IEnumerator = aMessage.listaDestinatari.GetEnumerator()
                While (en_MsdnMsgs.MoveNext())
                    ' Each recipient gets its own row, and every row starts with the first order
                    ' code of its message.
                    Dim row As ListViewItem = lstStatus.Items.Add(aMessage.orderid(0))
                    Dim aMsdn As Brireno.BrirenoSmsPlus.BrirenoMsdn = CType(en_MsdnMsgs.Current, Brireno.BrirenoSmsPlus.BrirenoMsdn)
                    ' Sub-items must be added in the same order as the columns: recipient, date
                    ' and time, status, reason code.
                    row.SubItems.Add(aMsdn.gsm)
                    row.SubItems.Add(aMsdn.datatimestatus)
                    row.SubItems.Add(aMsdn.status.ToString())
                    row.SubItems.Add(aMsdn.reasoncode.ToString())

                End While
            End While

        Catch ex As Brireno.BrirenoSmsPlus.BrirenoException
            ' recupera gestione degli errori della libreria Brireno
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' recupera gestione generali degli errori
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


End Class
