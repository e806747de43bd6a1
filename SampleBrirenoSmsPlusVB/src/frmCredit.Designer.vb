<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCredit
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
	'Non modificarla nell'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCredit))
        Me.lnkLicenza = New System.Windows.Forms.LinkLabel
        Me.lnkBrireno = New System.Windows.Forms.LinkLabel
        Me.lnkSupporto = New System.Windows.Forms.LinkLabel
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.label1 = New System.Windows.Forms.Label
        Me.cmdInformazioni = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.CmdInfo = New System.Windows.Forms.Button
        Me.txtPassword = New System.Windows.Forms.MaskedTextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkLicenza
        '
        Me.lnkLicenza.AutoSize = True
        Me.lnkLicenza.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkLicenza.LinkVisited = True
        Me.lnkLicenza.Location = New System.Drawing.Point(23, 82)
        Me.lnkLicenza.Name = "lnkLicenza"
        Me.lnkLicenza.Size = New System.Drawing.Size(132, 13)
        Me.lnkLicenza.TabIndex = 55
        Me.lnkLicenza.TabStop = True
        Me.lnkLicenza.Text = "Visualizza licenza software"
        Me.lnkLicenza.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkBrireno
        '
        Me.lnkBrireno.AutoSize = True
        Me.lnkBrireno.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkBrireno.LinkVisited = True
        Me.lnkBrireno.Location = New System.Drawing.Point(302, 56)
        Me.lnkBrireno.Name = "lnkBrireno"
        Me.lnkBrireno.Size = New System.Drawing.Size(62, 13)
        Me.lnkBrireno.TabIndex = 54
        Me.lnkBrireno.TabStop = True
        Me.lnkBrireno.Text = "www.sms-provider.example"
        Me.lnkBrireno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkSupporto
        '
        Me.lnkSupporto.AutoSize = True
        Me.lnkSupporto.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSupporto.LinkVisited = True
        Me.lnkSupporto.Location = New System.Drawing.Point(283, 82)
        Me.lnkSupporto.Name = "lnkSupporto"
        Me.lnkSupporto.Size = New System.Drawing.Size(81, 13)
        Me.lnkSupporto.TabIndex = 53
        Me.lnkSupporto.TabStop = True
        Me.lnkSupporto.Text = "Supporto online"
        Me.lnkSupporto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(289, 20)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(75, 13)
        Me.label3.TabIndex = 52
        Me.label3.Text = "Versione 1.0.0"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(23, 53)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(241, 16)
        Me.label2.TabIndex = 51
        Me.label2.Text = "Copyright © 2000-2009 Brireno S.p.A."
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(26, 10)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(36, 31)
        Me.pictureBox1.TabIndex = 50
        Me.pictureBox1.TabStop = False
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Coral
        Me.label1.Location = New System.Drawing.Point(80, 10)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(184, 29)
        Me.label1.TabIndex = 49
        Me.label1.Text = "BrirenoSmsPlus"
        Me.label1.UseWaitCursor = True
        '
        'cmdInformazioni
        '
        Me.cmdInformazioni.Location = New System.Drawing.Point(138, 189)
        Me.cmdInformazioni.Name = "cmdInformazioni"
        Me.cmdInformazioni.Size = New System.Drawing.Size(112, 32)
        Me.cmdInformazioni.TabIndex = 62
        Me.cmdInformazioni.Text = "&Informazioni utente"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(262, 189)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(112, 32)
        Me.cmdClose.TabIndex = 61
        Me.cmdClose.Text = "&Torna al menù"
        '
        'CmdInfo
        '
        Me.CmdInfo.Location = New System.Drawing.Point(12, 189)
        Me.CmdInfo.Name = "CmdInfo"
        Me.CmdInfo.Size = New System.Drawing.Size(112, 32)
        Me.CmdInfo.TabIndex = 60
        Me.CmdInfo.Text = "&Credito residuo"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(93, 152)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(284, 20)
        Me.txtPassword.TabIndex = 59
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.Location = New System.Drawing.Point(9, 153)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(71, 16)
        Me.label7.TabIndex = 58
        Me.label7.Text = "&Password:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(93, 114)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(281, 20)
        Me.txtUsername.TabIndex = 57
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(9, 114)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(74, 16)
        Me.label4.TabIndex = 56
        Me.label4.Text = "&Username:"
        '
        'frmCredit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 233)
        Me.Controls.Add(Me.cmdInformazioni)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.CmdInfo)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.label4)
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
        Me.Name = "frmCredit"
        Me.ShowInTaskbar = False
        Me.Text = "Informazioni Account Brireno"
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
    Private WithEvents cmdInformazioni As System.Windows.Forms.Button
    Private WithEvents cmdClose As System.Windows.Forms.Button
    Private WithEvents CmdInfo As System.Windows.Forms.Button
    Private WithEvents txtPassword As System.Windows.Forms.MaskedTextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents txtUsername As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
End Class
