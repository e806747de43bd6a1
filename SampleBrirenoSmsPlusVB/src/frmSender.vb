' Manages the sender names of an SMS account through the BrirenoSmsPlus library. Each button
' handler builds its own BrirenoSmsPlus from the username and password boxes, with an empty
' VapCode, automatic proxy and SSL, and calls one operation: authenticate, add or remove. Each of
' these handlers then calls AggiornaListaMittenti, which reloads the list from the service into
' the combo box, the default-sender box and the box for the sender awaiting authentication. Apart
' from the controls' contents, no state is kept between calls. Library and other errors are caught
' in each handler and shown in message boxes.
Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus
Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus.BrirenoCheckGsm

Imports System.Security.Cryptography
Imports System.Web

Imports System.Windows.Forms

Imports System.IO

Public Partial Class frmSender
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Funzioni click sui link"
    Private Sub lnkBrireno_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrireno.LinkClicked
        ' Process.Start with a link string hands it to the shell, which opens it in the default
        ' handler.
        Process.Start(BrirenoConstant.LinkHomePage)
    End Sub
    Private Sub lnkSupporto_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupporto.LinkClicked
        Process.Start(BrirenoConstant.LinkSupport)
    End Sub
    Private Sub lnkLicenza_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLicenza.LinkClicked
        Try
            ' The path points two folders above the executable's folder, so the PDF is found only
            ' when the program runs from a build folder that has Licenza two levels up.
            Dim path As String = Application.StartupPath & "\..\..\Licenza\gplv3-it-final.pdf"
            Dim prc As New Process
            prc.EnableRaisingEvents = False
            prc.StartInfo.FileName = path
            prc.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            prc.Start()
            ' Dispose frees only this Process object; the program that opened the PDF keeps
            ' running.
            prc.Dispose()
        Catch ex As Exception
            ' Any failure to start, such as a missing file, is shown as a plain information
            ' message.
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region

#Region "Funzioni click sui bottoni"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAutentica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutentica.Click
        Try
            ' An empty PIN stops the handler before any call to the service.
            If txtPincode.Text.Length = 0 Then
                MessageBox.Show("Inserire il codice PINCODE e riprovare", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim vSms As New BrirenoSmsPlus()
            vSms.UserName = txtUsername.Text
            vSms.Password = txtPassword.Text
            vSms.VapCode = ""

            vSms.AutomaticProxy = True
            vSms.EncryptSSL = True

            ' txtAutenticare is filled by AggiornaListaMittenti with the sender awaiting
            ' authentication. Both branches reload the list, so the sender's new state is shown
            ' whether or not authentication succeeded.
            If vSms.AuthenticateSender(txtAutenticare.Text, txtPincode.Text) = True Then
                AggiornaListaMittenti()

                txtAutenticare.Text = ""
                txtPincode.Text = ""

                MessageBox.Show("Mittente autenticato e pronto per essere utilizzato nell'invio di SMS.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                AggiornaListaMittenti()
                MessageBox.Show("Errore durante l'auteticazione del mittente.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As BrirenoException
            ' BrirenoException is caught before Exception so library errors show their code and
            ' message.
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub cmdAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiungi.Click
        Try
            If txtAggiungi.Text.Length = 0 Then
                MessageBox.Show("Inserire il mittente da aggiungere alla lista e riprovare", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim vSms As New BrirenoSmsPlus()
            vSms.UserName = txtUsername.Text
            vSms.Password = txtPassword.Text
            vSms.VapCode = ""

            vSms.AutomaticProxy = True
            vSms.EncryptSSL = True

            Dim NumeroNormalizzato As String

            ' The check only decides which add call runs. Both calls receive txtAggiungi.Text as
            ' typed, not NumeroNormalizzato.
            NumeroNormalizzato = BrirenoCheckGsm.CheckGSMNumber(txtAggiungi.Text, BrirenoCheckGsm.FormatGsm.PLUS_COUNTRY_MSDN)

            ' An empty check result sends the text through AddSender. A non-empty result sends it
            ' through AddSenderGsm.
            If NumeroNormalizzato.Length = 0 Then
                If vSms.AddSender(txtAggiungi.Text) = True Then
                    AggiornaListaMittenti()

                    txtAggiungi.Text = ""

                    MessageBox.Show("Mittente aggiunto correttamente.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    AggiornaListaMittenti()
                    MessageBox.Show("Errore durante l'inserimento del mittente alla lista.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            Else
                ' AddSenderGsm's result decides the outcome: -1 is reported as a failure, 0 means
                ' a PIN was sent by SMS and 1 that the number was added. Values outside the three
                ' cases show no message.
                Dim TipoMittente As Integer = vSms.AddSenderGsm(txtAggiungi.Text)

                ' The reload runs before the Select, so the list reflects the service for every
                ' returned value.
                AggiornaListaMittenti()

                Select Case TipoMittente
                    Case -1
                        MessageBox.Show("Errore durante l'inserimento del mittente alla lista.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Case 0
                        ' Only this case clears the input box. After case 1 the number stays in
                        ' the box.
                        txtAggiungi.Text = ""
                        MessageBox.Show("Al numero mittente è stato inviato un SMS con un codice PINCODE utile per autenticare l'inserimento dello stesso all'interno della lista.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Case 1
                        MessageBox.Show("Mittente aggiunto correttamente.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Select
            End If
        Catch ex As BrirenoException
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub cmdRimuovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRimuovi.Click
        Try
            ' cmbMittente.Text is checked, so a typed name is accepted as well as one chosen from
            ' the list.
            If cmbMittente.Text.Length = 0 Then
                MessageBox.Show("Selezionare il mittente da rimuovere dalla lista e riprovare", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim vSms As New BrirenoSmsPlus()
            vSms.UserName = txtUsername.Text
            vSms.Password = txtPassword.Text
            vSms.VapCode = ""

            vSms.AutomaticProxy = True
            vSms.EncryptSSL = True

            If vSms.RemoveSender(cmbMittente.Text) = True Then
                AggiornaListaMittenti()

                MessageBox.Show("Mittente rimosso correttamente.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                AggiornaListaMittenti()
                MessageBox.Show("Errore durante la rimozione del mittente.", "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As BrirenoException
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub CmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdUpdate.Click
        ' Reloads the list on demand, using the current username and password.
        AggiornaListaMittenti()
    End Sub
#End Region

#Region "Funzione interne"

    ''' <summary>
    ''' Rebuilds every sender control from the service, using a new client made from the current
    ''' credentials. It is called after every change and by the update button.
    ''' </summary>
    Private Sub AggiornaListaMittenti()
        Dim senderBrireno As BrirenoSender
        Dim enumeratore As IEnumerator
        Dim i As Integer
        Try
            Dim vSms As New BrirenoSmsPlus()
            vSms.UserName = txtUsername.Text
            vSms.Password = txtPassword.Text
            vSms.VapCode = ""

            vSms.AutomaticProxy = True
            vSms.EncryptSSL = True

            Dim vReturn As Boolean
            ' A False result only shows a message. The method still goes on to clear the controls
            ' and fill them from ListSender.
            vReturn = vSms.GetListSender

            If vReturn = False Then
                MessageBox.Show("Errore nella ricezione della lista mittenti Brireno" & vbCrLf & vbCrLf, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' The controls are cleared first so that entries removed on the service do not remain.
            cmbMittente.Items.Clear()
            txtAutenticare.Text = ""
            txtPredefinito.Text = ""

            ' The loop moves the enumerator Count times instead of using For Each, so it relies on
            ' Count matching the number of items the enumerator yields.
            enumeratore = vSms.ListSender.GetEnumerator()
            For i = 1 To vSms.ListSender.Count
                enumeratore.MoveNext()
                senderBrireno = CType(enumeratore.Current, BrirenoSender)

                ' Every sender goes into the combo box, including the default one.
                cmbMittente.Items.Add(senderBrireno.mittente)

                ' For a list of A (default), B and C, txtPredefinito gets A and the combo text
                ' ends as C. Each non-default sender overwrites the combo text, so the last one
                ' wins.
                If senderBrireno.type = BrirenoTypeSender.PREDEFINITO Then
                    txtPredefinito.Text = senderBrireno.mittente
                Else
                    cmbMittente.Text = senderBrireno.mittente
                End If
                ' If several senders await authentication, the last one in the list is the one
                ' shown.
                If senderBrireno.type = BrirenoTypeSender.DA_AUTENTICARE Then
                    txtAutenticare.Text = senderBrireno.mittente
                End If
            Next

            ' The PIN box and authenticate button are enabled only when the reload found a sender
            ' awaiting authentication.
            If txtAutenticare.Text.Length = 0 Then
                cmdAutentica.Enabled = False
                txtPincode.Enabled = False
            Else
                txtPincode.Enabled = True
                cmdAutentica.Enabled = True
            End If

        Catch ex As BrirenoException
            MessageBox.Show("Errore libreria Brireno: " & ex.Codice & vbCrLf & vbCrLf & ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region
End Class
