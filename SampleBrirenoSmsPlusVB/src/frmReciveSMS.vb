' A Windows Forms screen that works with the receive keys of an SMS account through the
' BrirenoSmsPlus library, using the username and password typed into the form. The refresh handler
' loads the account profile and fills the key combo box. The autoresponder, check and receive
' handlers read the key from that combo box's text, so a key has to be loaded or typed first. Each
' service handler builds its own BrirenoSmsPlus object with the same settings, so no connection
' state carries over between clicks. A BrirenoException is shown with its code and message, and
' any other exception is shown with its message alone.
Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus

Public Class frmReciveSMS

    Private Sub lnkBrireno_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrireno.LinkClicked
        ' The constant goes straight to Process.Start, which asks the shell to open it. Unlike the
        ' licence link, there is no Try block here.
        Process.Start(BrirenoConstant.LinkHomePage)
    End Sub
    Private Sub lnkSupporto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupporto.LinkClicked
        Process.Start(BrirenoConstant.LinkSupport)
    End Sub
    Private Sub lnkLicenza_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkLicenza.LinkClicked
        Try
            ' The path is relative to the executable's folder and climbs two levels. It only
            ' resolves when the program runs two directories below the folder holding Licenza. If
            ' the file is missing, Start throws and the Catch below shows the message.
            Dim fileName As String = Application.StartupPath & "\..\..\Licenza\gplv3-it-final.pdf"
            Dim p As Process = New Process
            ' No Exited event is wanted, and the Process object is disposed right after starting.
            ' Disposing releases only this handle, not the viewer that was launched.
            p.EnableRaisingEvents = False
            p.StartInfo.FileName = fileName
            p.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            p.Start()
            p.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiorna.Click
        Try
            ' The combo box is emptied before the call, so a failed or empty profile leaves no
            ' keys from an earlier account behind.
            cmbKey.Items.Clear()
            Dim smsPlus As New BrirenoSmsPlus
            smsPlus.UserName = txtUsername.Text
            smsPlus.Password = txtPassword.Text
            ' The VapCode is left empty, and the same five settings are repeated in every service
            ' handler.
            smsPlus.VapCode = ""
            smsPlus.AutomaticProxy = True
            smsPlus.EncryptSSL = True

            Dim profilo As BrirenoProfiloUtente = smsPlus.GetProfile()
            ' An empty key array means the account has no active receive keys. The handler exits
            ' here with the combo box still empty.
            If profilo.ChiaviRicezione.Length = 0 Then
                MessageBox.Show("Non esistono chiavi di ricezioni attive", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            For i As Integer = 0 To profilo.ChiaviRicezione.Length - 1
                cmbKey.Items.Add(profilo.ChiaviRicezione(i))
            Next
            ' Index 0 is sure to exist here, because an empty array already returned above. The
            ' first key becomes the current text that the other handlers use.
            cmbKey.SelectedIndex = 0
        Catch ex As BrirenoException
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub cmdGetText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetText.Click
        Try
            ' This test looks at Text rather than SelectedIndex, so a key typed by hand also
            ' passes if the combo box is editable.
            If cmbKey.Text.Length = 0 Then
                MessageBox.Show("Selezionare una chiave di ricezione e riprovare", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim smsPlus As New BrirenoSmsPlus
            smsPlus.UserName = txtUsername.Text
            smsPlus.Password = txtPassword.Text
            smsPlus.VapCode = ""
            smsPlus.AutomaticProxy = True
            smsPlus.EncryptSSL = True
            ' The key's current autoresponder text replaces whatever is in the text box. The user
            ' can then edit it and save it with the set button.
            txtAutoresponder.Text = smsPlus.GetAutoResponder(cmbKey.Text)
        Catch ex As BrirenoException
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub cmdSetText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetText.Click
        Try
            If cmbKey.Text.Length = 0 Then
                MessageBox.Show("Selezionare una chiave di ricezione e riprovare", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim smsPlus As New BrirenoSmsPlus
            smsPlus.UserName = txtUsername.Text
            smsPlus.Password = txtPassword.Text
            smsPlus.VapCode = ""
            smsPlus.AutomaticProxy = True
            smsPlus.EncryptSSL = True
            ' The Boolean result separates an update the service refused from a library failure,
            ' which is thrown and caught below instead.
            If smsPlus.SetAutoResponder(cmbKey.Text, txtAutoresponder.Text) Then
                MessageBox.Show("Testo autoresponder attivato correttamente", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Errore durante l'impostazione del testo autoresponder", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As BrirenoException
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub cmdCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheck.Click
        Try
            If cmbKey.Text.Length = 0 Then
                MessageBox.Show("Selezionare una chiave di ricezione e riprovare", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim smsPlus As New BrirenoSmsPlus
            smsPlus.UserName = txtUsername.Text
            smsPlus.Password = txtPassword.Text
            smsPlus.VapCode = ""
            smsPlus.AutomaticProxy = True
            smsPlus.EncryptSSL = True
            ' The result is read three ways: negative means error, zero means nothing new, and
            ' positive is the count. For example, 3 shows "Ci sono 3 nuovi SMS da leggere".
            Dim nMsg As Integer = smsPlus.CheckIncomingMessages(cmbKey.Text)
            If nMsg > -1 Then
                If nMsg > 0 Then
                    MessageBox.Show("Ci sono " & nMsg.ToString() & " nuovi SMS da leggere", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Non ci sono nuovi SMS da leggere", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Errore durante la lattura del numeor dei nuovi SMS da leggere", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As BrirenoException
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub CmdRecive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRecive.Click
        Try
            If cmbKey.Text.Length = 0 Then
                MessageBox.Show("Selezionare una chiave di ricezione e riprovare", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim smsPlus As New BrirenoSmsPlus
            smsPlus.UserName = txtUsername.Text
            smsPlus.Password = txtPassword.Text
            smsPlus.VapCode = ""
            smsPlus.AutomaticProxy = True
            smsPlus.EncryptSSL = True

            ' Only Nothing is treated as "no new messages". An empty list gets past this test,
            ' clears the list view and still calls the delete step.
            Dim arrMsg As ArrayList = smsPlus.GetIncomingMessages(cmbKey.Text)
            If arrMsg Is Nothing Then
                MessageBox.Show("Non ci sono nuovi SMS da leggere", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The list is cleared only once a result arrives, so earlier rows stay visible when
            ' Nothing comes back.
            lstReciveSms.Items.Clear()
            For Each msg As BrirenoMessaggio In arrMsg
                ' Each row has five cells in this order: sender, text, the message's own
                ' date-time, local time and key.
                Dim row As ListViewItem = lstReciveSms.Items.Add(msg.mittente)
                row.SubItems.Add(msg.testo)
                row.SubItems.Add(msg.dataora)
                ' Date.Now records when this form downloaded the message, not when the message was
                ' sent.
                row.SubItems.Add(Date.Now.ToString())
                row.SubItems.Add(msg.key)
            Next

            ' Confermiamo di averli letti
            If smsPlus.DelIncomingMessages(cmbKey.Text) Then
                ' DelIncomingMessages runs only after every row has been added. If building a row
                ' throws, the call is skipped and the messages stay available for the next
                ' receive.
                MessageBox.Show("Nuovi messaggi SMS letti correttamente", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Errore durante la lettura dei nuovi messaggi SMS", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As BrirenoException
            ' A BrirenoException thrown by GetIncomingMessages or DelIncomingMessages lands here.
            ' Any rows already added stay in the list view.
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

End Class
