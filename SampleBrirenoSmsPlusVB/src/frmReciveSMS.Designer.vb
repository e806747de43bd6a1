<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReciveSMS
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReciveSMS))
        Me.lnkLicenza = New System.Windows.Forms.LinkLabel
        Me.lnkBrireno = New System.Windows.Forms.LinkLabel
        Me.lnkSupporto = New System.Windows.Forms.LinkLabel
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.label1 = New System.Windows.Forms.Label
        Me.cmdCheck = New System.Windows.Forms.Button
        Me.cmdSetText = New System.Windows.Forms.Button
        Me.cmdGetText = New System.Windows.Forms.Button
        Me.txtAutoresponder = New System.Windows.Forms.TextBox
        Me.label6 = New System.Windows.Forms.Label
        Me.cmdAggiorna = New System.Windows.Forms.Button
        Me.cmbKey = New System.Windows.Forms.ComboBox
        Me.label5 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.MaskedTextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.CmdRecive = New System.Windows.Forms.Button
        Me.lstReciveSms = New System.Windows.Forms.ListView
        Me.Mittente = New System.Windows.Forms.ColumnHeader
        Me.Testo = New System.Windows.Forms.ColumnHeader
        Me.DataOraInvio = New System.Windows.Forms.ColumnHeader
        Me.DataOraRicezione = New System.Windows.Forms.ColumnHeader
        Me.ChiaveRicezione = New System.Windows.Forms.ColumnHeader
        Me.cmdClose = New System.Windows.Forms.Button
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkLicenza
        '
        Me.lnkLicenza.AutoSize = True
        Me.lnkLicenza.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkLicenza.LinkVisited = True
        Me.lnkLicenza.Location = New System.Drawing.Point(93, 81)
        Me.lnkLicenza.Name = "lnkLicenza"
        Me.lnkLicenza.Size = New System.Drawing.Size(132, 13)
        Me.lnkLicenza.TabIndex = 48
        Me.lnkLicenza.TabStop = True
        Me.lnkLicenza.Text = "Visualizza licenza software"
        Me.lnkLicenza.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkBrireno
        '
        Me.lnkBrireno.AutoSize = True
        Me.lnkBrireno.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkBrireno.LinkVisited = True
        Me.lnkBrireno.Location = New System.Drawing.Point(372, 55)
        Me.lnkBrireno.Name = "lnkBrireno"
        Me.lnkBrireno.Size = New System.Drawing.Size(62, 13)
        Me.lnkBrireno.TabIndex = 47
        Me.lnkBrireno.TabStop = True
        Me.lnkBrireno.Text = "www.brireno.example"
        Me.lnkBrireno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkSupporto
        '
        Me.lnkSupporto.AutoSize = True
        Me.lnkSupporto.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSupporto.LinkVisited = True
        Me.lnkSupporto.Location = New System.Drawing.Point(353, 81)
        Me.lnkSupporto.Name = "lnkSupporto"
        Me.lnkSupporto.Size = New System.Drawing.Size(81, 13)
        Me.lnkSupporto.TabIndex = 46
        Me.lnkSupporto.TabStop = True
        Me.lnkSupporto.Text = "Supporto online"
        Me.lnkSupporto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(359, 19)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(75, 13)
        Me.label3.TabIndex = 45
        Me.label3.Text = "Versione 1.0.0"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(93, 52)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(241, 16)
        Me.label2.TabIndex = 44
        Me.label2.Text = "Copyright © 2000-2009 Brireno S.p.A."
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(96, 9)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(36, 31)
        Me.pictureBox1.TabIndex = 43
        Me.pictureBox1.TabStop = False
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Coral
        Me.label1.Location = New System.Drawing.Point(150, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(184, 29)
        Me.label1.TabIndex = 42
        Me.label1.Text = "BrirenoSmsPlus"
        Me.label1.UseWaitCursor = True
        '
        'cmdCheck
        '
        Me.cmdCheck.Location = New System.Drawing.Point(13, 431)
        Me.cmdCheck.Name = "cmdCheck"
        Me.cmdCheck.Size = New System.Drawing.Size(149, 32)
        Me.cmdCheck.TabIndex = 111
        Me.cmdCheck.Text = "&Numero SMS da ricevere"
        '
        'cmdSetText
        '
        Me.cmdSetText.Location = New System.Drawing.Point(380, 242)
        Me.cmdSetText.Name = "cmdSetText"
        Me.cmdSetText.Size = New System.Drawing.Size(136, 21)
        Me.cmdSetText.TabIndex = 110
        Me.cmdSetText.Text = "&Imposta testo"
        '
        'cmdGetText
        '
        Me.cmdGetText.Location = New System.Drawing.Point(380, 215)
        Me.cmdGetText.Name = "cmdGetText"
        Me.cmdGetText.Size = New System.Drawing.Size(136, 21)
        Me.cmdGetText.TabIndex = 109
        Me.cmdGetText.Text = "&Leggi testo"
        '
        'txtAutoresponder
        '
        Me.txtAutoresponder.Location = New System.Drawing.Point(13, 215)
        Me.txtAutoresponder.Multiline = True
        Me.txtAutoresponder.Name = "txtAutoresponder"
        Me.txtAutoresponder.Size = New System.Drawing.Size(350, 44)
        Me.txtAutoresponder.TabIndex = 108
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.Location = New System.Drawing.Point(10, 196)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(137, 16)
        Me.label6.TabIndex = 107
        Me.label6.Text = "&Testo autoresponder:"
        '
        'cmdAggiorna
        '
        Me.cmdAggiorna.Location = New System.Drawing.Point(380, 160)
        Me.cmdAggiorna.Name = "cmdAggiorna"
        Me.cmdAggiorna.Size = New System.Drawing.Size(136, 21)
        Me.cmdAggiorna.TabIndex = 106
        Me.cmdAggiorna.Text = "&Aggiorna lista"
        '
        'cmbKey
        '
        Me.cmbKey.FormattingEnabled = True
        Me.cmbKey.Location = New System.Drawing.Point(167, 160)
        Me.cmbKey.Name = "cmbKey"
        Me.cmbKey.Size = New System.Drawing.Size(196, 21)
        Me.cmbKey.TabIndex = 105
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.Location = New System.Drawing.Point(10, 161)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(148, 16)
        Me.label5.TabIndex = 104
        Me.label5.Text = "&Lista chiavi di ricezione:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(380, 117)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(136, 20)
        Me.txtPassword.TabIndex = 103
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.Location = New System.Drawing.Point(292, 117)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(71, 16)
        Me.label7.TabIndex = 102
        Me.label7.Text = "&Password:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(90, 117)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(136, 20)
        Me.txtUsername.TabIndex = 101
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(10, 121)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(74, 16)
        Me.label4.TabIndex = 100
        Me.label4.Text = "&Username:"
        '
        'CmdRecive
        '
        Me.CmdRecive.Location = New System.Drawing.Point(168, 431)
        Me.CmdRecive.Name = "CmdRecive"
        Me.CmdRecive.Size = New System.Drawing.Size(112, 32)
        Me.CmdRecive.TabIndex = 99
        Me.CmdRecive.Text = "&Ricevi SMS"
        '
        'lstReciveSms
        '
        Me.lstReciveSms.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Mittente, Me.Testo, Me.DataOraInvio, Me.DataOraRicezione, Me.ChiaveRicezione})
        Me.lstReciveSms.Location = New System.Drawing.Point(13, 269)
        Me.lstReciveSms.Name = "lstReciveSms"
        Me.lstReciveSms.Size = New System.Drawing.Size(503, 156)
        Me.lstReciveSms.TabIndex = 98
        Me.lstReciveSms.UseCompatibleStateImageBehavior = False
        Me.lstReciveSms.View = System.Windows.Forms.View.Details
        '
        'Mittente
        '
        Me.Mittente.Text = "Mittente"
        Me.Mittente.Width = 79
        '
        'Testo
        '
        Me.Testo.Text = "Testo"
        Me.Testo.Width = 93
        '
        'DataOraInvio
        '
        Me.DataOraInvio.Text = "DataOra Invio"
        Me.DataOraInvio.Width = 92
        '
        'DataOraRicezione
        '
        Me.DataOraRicezione.Text = "DataOra Ricezione"
        Me.DataOraRicezione.Width = 116
        '
        'ChiaveRicezione
        '
        Me.ChiaveRicezione.Text = "Chiave Ricezione"
        Me.ChiaveRicezione.Width = 99
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(404, 431)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(112, 32)
        Me.cmdClose.TabIndex = 97
        Me.cmdClose.Text = "&Torna al menù"
        '
        'frmReciveSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 475)
        Me.Controls.Add(Me.cmdCheck)
        Me.Controls.Add(Me.cmdSetText)
        Me.Controls.Add(Me.cmdGetText)
        Me.Controls.Add(Me.txtAutoresponder)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.cmdAggiorna)
        Me.Controls.Add(Me.cmbKey)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.CmdRecive)
        Me.Controls.Add(Me.lstReciveSms)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lnkLicenza)
        Me.Controls.Add(Me.lnkBrireno)
        Me.Controls.Add(Me.lnkSupporto)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReciveSMS"
        Me.ShowInTaskbar = False
        Me.Text = "frmReciveSMS"
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lnkLicenza As System.Windows.Forms.LinkLabel
    Private WithEvents lnkBrireno As System.Windows.Forms.LinkLabel
    Private WithEvents lnkSupporto As System.Windows.Forms.LinkLabel
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents cmdCheck As System.Windows.Forms.Button
    Private WithEvents cmdSetText As System.Windows.Forms.Button
    Private WithEvents cmdGetText As System.Windows.Forms.Button
    Private WithEvents txtAutoresponder As System.Windows.Forms.TextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents cmdAggiorna As System.Windows.Forms.Button
    Private WithEvents cmbKey As System.Windows.Forms.ComboBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents txtPassword As System.Windows.Forms.MaskedTextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents txtUsername As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents CmdRecive As System.Windows.Forms.Button
    Private WithEvents lstReciveSms As System.Windows.Forms.ListView
    Private WithEvents Mittente As System.Windows.Forms.ColumnHeader
    Private WithEvents Testo As System.Windows.Forms.ColumnHeader
    Private WithEvents DataOraInvio As System.Windows.Forms.ColumnHeader
    Private WithEvents DataOraRicezione As System.Windows.Forms.ColumnHeader
    Private WithEvents ChiaveRicezione As System.Windows.Forms.ColumnHeader
    Private WithEvents cmdClose As System.Windows.Forms.Button
End Class
