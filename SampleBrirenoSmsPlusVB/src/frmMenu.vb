''' <summary>
''' Main menu form that opens the other sample forms modally, launches the home page and support
''' links from BrirenoConstant, and opens the license PDF. Each handler acts independently, and no
''' state is shared between them.
''' </summary>
Public Class FrmMenu

    ''' Gestione eventi
    Private Sub CmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub

    Private Sub lnkBrireno_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrireno.LinkClicked
        ' The link string is passed directly to Process.Start, which relies on the shell to open
        ' it with the default handler.
        System.Diagnostics.Process.Start(Brireno.BrirenoSmsPlus.BrirenoConstant.LinkHomePage)
    End Sub


    Private Sub lnkSupporto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSupporto.LinkClicked
        System.Diagnostics.Process.Start(Brireno.BrirenoSmsPlus.BrirenoConstant.LinkSupport)
    End Sub


    Private Sub lnkLicenza_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLicenza.LinkClicked

        Try

            Dim sFile As String
            Dim myProcess As Process

            ' The path climbs two folders above the executable. For example, a StartupPath of
            ' X\bin\Debug resolves to X\Licenza\gplv3-it-final.pdf.
            sFile = Application.StartupPath & "\..\..\Licenza\gplv3-it-final.pdf"
            myProcess = New Process
            myProcess.EnableRaisingEvents = False
            myProcess.StartInfo.FileName = sFile
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            myProcess.Start()
            ' Dispose releases only this Process object, and the opened viewer keeps running.
            myProcess.Dispose()

        Catch ex As Exception
            ' A failure, such as a missing file or no PDF handler, is shown to the user instead of
            ' propagating.
            MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


    ''' Visualizzazione e chiusura delle varie form
    Private Sub CmdSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSendSMS.Click
        ' ShowDialog blocks the menu until the child form closes.
        frmSendSMS.ShowDialog()
    End Sub

    Private Sub CmdStatusSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStatusSMS.Click
        frmStatusSMS.ShowDialog()
    End Sub

    Private Sub CmdSender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSender.Click
        frmSender.ShowDialog()
    End Sub

    Private Sub CmdReciveSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReciveSMS.Click
        frmReciveSMS.ShowDialog()
    End Sub

    Private Sub CmdCredit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCredit.Click
        frmCredit.ShowDialog()
    End Sub

End Class
