<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSender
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSender))
        Me.lnkLicenza = New System.Windows.Forms.LinkLabel()
        Me.lnkBrireno = New System.Windows.Forms.LinkLabel()
        Me.lnkSupporto = New System.Windows.Forms.LinkLabel()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.txtPredefinito = New System.Windows.Forms.TextBox()
        Me.CmdUpdate = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.MaskedTextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdAutentica = New System.Windows.Forms.Button()
        Me.cmdRimuovi = New System.Windows.Forms.Button()
        Me.txtAggiungi = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPincode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAutenticare = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbMittente = New System.Windows.Forms.ComboBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkLicenza
        '
        Me.lnkLicenza.AutoSize = True
        Me.lnkLicenza.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkLicenza.LinkVisited = True
        Me.lnkLicenza.Location = New System.Drawing.Point(76, 94)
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
        Me.lnkBrireno.Location = New System.Drawing.Point(355, 68)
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
        Me.lnkSupporto.Location = New System.Drawing.Point(336, 94)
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
        Me.label3.Location = New System.Drawing.Point(342, 32)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(75, 13)
        Me.label3.TabIndex = 45
        Me.label3.Text = "Versione 1.0.0"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(76, 65)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(241, 16)
        Me.label2.TabIndex = 44
        Me.label2.Text = "Copyright © 2000-2009 Brireno S.p.A."
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(79, 22)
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
        Me.label1.Location = New System.Drawing.Point(133, 22)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(184, 29)
        Me.label1.TabIndex = 42
        Me.label1.Text = "BrirenoSmsPlus"
        Me.label1.UseWaitCursor = True
        '
        'txtPredefinito
        '
        Me.txtPredefinito.Enabled = False
        Me.txtPredefinito.Location = New System.Drawing.Point(159, 183)
        Me.txtPredefinito.Name = "txtPredefinito"
        Me.txtPredefinito.Size = New System.Drawing.Size(135, 20)
        Me.txtPredefinito.TabIndex = 154
        '
        'CmdUpdate
        '
        Me.CmdUpdate.Location = New System.Drawing.Point(11, 362)
        Me.CmdUpdate.Name = "CmdUpdate"
        Me.CmdUpdate.Size = New System.Drawing.Size(112, 32)
        Me.CmdUpdate.TabIndex = 153
        Me.CmdUpdate.Text = "&Aggiorna lista"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(343, 125)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(136, 20)
        Me.txtPassword.TabIndex = 152
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.Location = New System.Drawing.Point(266, 125)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(71, 16)
        Me.label7.TabIndex = 151
        Me.label7.Text = "&Password:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(97, 125)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(136, 20)
        Me.txtUsername.TabIndex = 150
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(11, 124)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(74, 16)
        Me.label4.TabIndex = 149
        Me.label4.Text = "&Username:"
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(367, 303)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(112, 32)
        Me.cmdAggiungi.TabIndex = 148
        Me.cmdAggiungi.Text = "&Aggiungi mittente"
        '
        'cmdAutentica
        '
        Me.cmdAutentica.Enabled = False
        Me.cmdAutentica.Location = New System.Drawing.Point(367, 248)
        Me.cmdAutentica.Name = "cmdAutentica"
        Me.cmdAutentica.Size = New System.Drawing.Size(112, 32)
        Me.cmdAutentica.TabIndex = 147
        Me.cmdAutentica.Text = "&Autentica mittente"
        '
        'cmdRimuovi
        '
        Me.cmdRimuovi.Location = New System.Drawing.Point(367, 151)
        Me.cmdRimuovi.Name = "cmdRimuovi"
        Me.cmdRimuovi.Size = New System.Drawing.Size(112, 32)
        Me.cmdRimuovi.TabIndex = 146
        Me.cmdRimuovi.Text = "&Rimuovi mittente"
        '
        'txtAggiungi
        '
        Me.txtAggiungi.Location = New System.Drawing.Point(159, 307)
        Me.txtAggiungi.Name = "txtAggiungi"
        Me.txtAggiungi.Size = New System.Drawing.Size(136, 20)
        Me.txtAggiungi.TabIndex = 145
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 308)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "&Nuovo mittente:"
        '
        'txtPincode
        '
        Me.txtPincode.Enabled = False
        Me.txtPincode.Location = New System.Drawing.Point(160, 252)
        Me.txtPincode.Name = "txtPincode"
        Me.txtPincode.Size = New System.Drawing.Size(135, 20)
        Me.txtPincode.TabIndex = 143
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 16)
        Me.Label9.TabIndex = 142
        Me.Label9.Text = "&Pincode:"
        '
        'txtAutenticare
        '
        Me.txtAutenticare.Enabled = False
        Me.txtAutenticare.Location = New System.Drawing.Point(160, 226)
        Me.txtAutenticare.Name = "txtAutenticare"
        Me.txtAutenticare.Size = New System.Drawing.Size(135, 20)
        Me.txtAutenticare.TabIndex = 141
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 227)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(145, 16)
        Me.Label8.TabIndex = 140
        Me.Label8.Text = "&Mittente da autenticare:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 16)
        Me.Label6.TabIndex = 139
        Me.Label6.Text = "&Mittente predefinito:"
        '
        'cmbMittente
        '
        Me.cmbMittente.FormattingEnabled = True
        Me.cmbMittente.Location = New System.Drawing.Point(160, 156)
        Me.cmbMittente.Name = "cmbMittente"
        Me.cmbMittente.Size = New System.Drawing.Size(135, 21)
        Me.cmbMittente.TabIndex = 138
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.Location = New System.Drawing.Point(11, 161)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(88, 16)
        Me.label5.TabIndex = 137
        Me.label5.Text = "&Lista Mittente:"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(367, 362)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(112, 32)
        Me.cmdClose.TabIndex = 136
        Me.cmdClose.Text = "&Torna al menù"
        '
        'frmSender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 410)
        Me.Controls.Add(Me.txtPredefinito)
        Me.Controls.Add(Me.CmdUpdate)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.cmdAggiungi)
        Me.Controls.Add(Me.cmdAutentica)
        Me.Controls.Add(Me.cmdRimuovi)
        Me.Controls.Add(Me.txtAggiungi)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPincode)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtAutenticare)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbMittente)
        Me.Controls.Add(Me.label5)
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
        Me.Name = "frmSender"
        Me.ShowInTaskbar = False
        Me.Text = "frmSender"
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
    Friend WithEvents txtPredefinito As System.Windows.Forms.TextBox
    Friend WithEvents CmdUpdate As System.Windows.Forms.Button
    Private WithEvents txtPassword As System.Windows.Forms.MaskedTextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents txtUsername As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdAutentica As System.Windows.Forms.Button
    Friend WithEvents cmdRimuovi As System.Windows.Forms.Button
    Friend WithEvents txtAggiungi As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPincode As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAutenticare As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbMittente As System.Windows.Forms.ComboBox
    Friend WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents cmdClose As System.Windows.Forms.Button
End Class
