<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenu
	Inherits System.Windows.Forms.Form

	'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
    Friend WithEvents CmdStatusSMS As System.Windows.Forms.Button
    Friend WithEvents CmdReciveSMS As System.Windows.Forms.Button
    Friend WithEvents CmdSendSMS As System.Windows.Forms.Button
    Friend WithEvents CmdCredit As System.Windows.Forms.Button
    Friend WithEvents CmdSender As System.Windows.Forms.Button
    Friend WithEvents CmdEsci As System.Windows.Forms.Button
	'Richiesto da Progettazione Windows Form
	Private components As System.ComponentModel.IContainer

	'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
	'Può essere modificata in Progettazione Windows Form.  
	'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMenu))
        Me.CmdStatusSMS = New System.Windows.Forms.Button
        Me.CmdReciveSMS = New System.Windows.Forms.Button
        Me.CmdSendSMS = New System.Windows.Forms.Button
        Me.CmdCredit = New System.Windows.Forms.Button
        Me.CmdSender = New System.Windows.Forms.Button
        Me.CmdEsci = New System.Windows.Forms.Button
        Me.lnkLicenza = New System.Windows.Forms.LinkLabel
        Me.lnkBrireno = New System.Windows.Forms.LinkLabel
        Me.lnkSupporto = New System.Windows.Forms.LinkLabel
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.label1 = New System.Windows.Forms.Label
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdStatusSMS
        '
        Me.CmdStatusSMS.Location = New System.Drawing.Point(12, 161)
        Me.CmdStatusSMS.Name = "CmdStatusSMS"
        Me.CmdStatusSMS.Size = New System.Drawing.Size(112, 32)
        Me.CmdStatusSMS.TabIndex = 10
        Me.CmdStatusSMS.Text = "Ricevi &stato notifica"
        '
        'CmdReciveSMS
        '
        Me.CmdReciveSMS.Location = New System.Drawing.Point(238, 123)
        Me.CmdReciveSMS.Name = "CmdReciveSMS"
        Me.CmdReciveSMS.Size = New System.Drawing.Size(112, 32)
        Me.CmdReciveSMS.TabIndex = 9
        Me.CmdReciveSMS.Text = "&Ricevi SMS"
        '
        'CmdSendSMS
        '
        Me.CmdSendSMS.Location = New System.Drawing.Point(12, 123)
        Me.CmdSendSMS.Name = "CmdSendSMS"
        Me.CmdSendSMS.Size = New System.Drawing.Size(112, 32)
        Me.CmdSendSMS.TabIndex = 8
        Me.CmdSendSMS.Text = "&Invia SMS"
        '
        'CmdCredit
        '
        Me.CmdCredit.Location = New System.Drawing.Point(238, 161)
        Me.CmdCredit.Name = "CmdCredit"
        Me.CmdCredit.Size = New System.Drawing.Size(112, 32)
        Me.CmdCredit.TabIndex = 14
        Me.CmdCredit.Text = "Informazioni && Help"
        '
        'CmdSender
        '
        Me.CmdSender.Location = New System.Drawing.Point(12, 199)
        Me.CmdSender.Name = "CmdSender"
        Me.CmdSender.Size = New System.Drawing.Size(112, 32)
        Me.CmdSender.TabIndex = 16
        Me.CmdSender.Text = "&Gestione Mittenti"
        '
        'CmdEsci
        '
        Me.CmdEsci.Location = New System.Drawing.Point(238, 199)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.Size = New System.Drawing.Size(112, 32)
        Me.CmdEsci.TabIndex = 11
        Me.CmdEsci.Text = "&Esci"
        '
        'lnkLicenza
        '
        Me.lnkLicenza.AutoSize = True
        Me.lnkLicenza.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkLicenza.LinkVisited = True
        Me.lnkLicenza.Location = New System.Drawing.Point(9, 84)
        Me.lnkLicenza.Name = "lnkLicenza"
        Me.lnkLicenza.Size = New System.Drawing.Size(132, 13)
        Me.lnkLicenza.TabIndex = 41
        Me.lnkLicenza.TabStop = True
        Me.lnkLicenza.Text = "Visualizza licenza software"
        Me.lnkLicenza.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkBrireno
        '
        Me.lnkBrireno.AutoSize = True
        Me.lnkBrireno.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkBrireno.LinkVisited = True
        Me.lnkBrireno.Location = New System.Drawing.Point(288, 58)
        Me.lnkBrireno.Name = "lnkBrireno"
        Me.lnkBrireno.Size = New System.Drawing.Size(62, 13)
        Me.lnkBrireno.TabIndex = 40
        Me.lnkBrireno.TabStop = True
        Me.lnkBrireno.Text = "www.brireno.example"
        Me.lnkBrireno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkSupporto
        '
        Me.lnkSupporto.AutoSize = True
        Me.lnkSupporto.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSupporto.LinkVisited = True
        Me.lnkSupporto.Location = New System.Drawing.Point(269, 84)
        Me.lnkSupporto.Name = "lnkSupporto"
        Me.lnkSupporto.Size = New System.Drawing.Size(81, 13)
        Me.lnkSupporto.TabIndex = 39
        Me.lnkSupporto.TabStop = True
        Me.lnkSupporto.Text = "Supporto online"
        Me.lnkSupporto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(275, 22)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(75, 13)
        Me.label3.TabIndex = 38
        Me.label3.Text = "Versione 1.0.0"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(9, 55)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(241, 16)
        Me.label2.TabIndex = 37
        Me.label2.Text = "Copyright © 2000-2009 Brireno S.p.A."
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(36, 31)
        Me.pictureBox1.TabIndex = 36
        Me.pictureBox1.TabStop = False
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Coral
        Me.label1.Location = New System.Drawing.Point(66, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(184, 29)
        Me.label1.TabIndex = 35
        Me.label1.Text = "BrirenoSmsPlus"
        Me.label1.UseWaitCursor = True
        '
        'FrmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 245)
        Me.Controls.Add(Me.lnkLicenza)
        Me.Controls.Add(Me.lnkBrireno)
        Me.Controls.Add(Me.lnkSupporto)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.CmdSender)
        Me.Controls.Add(Me.CmdCredit)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.CmdStatusSMS)
        Me.Controls.Add(Me.CmdReciveSMS)
        Me.Controls.Add(Me.CmdSendSMS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMenu"
        Me.Text = "VolasmsPlus - Menù"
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
End Class
