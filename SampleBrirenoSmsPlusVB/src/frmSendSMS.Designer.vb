<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendSMS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendSMS))
        Me.lnkLicenza = New System.Windows.Forms.LinkLabel()
        Me.lnkBrireno = New System.Windows.Forms.LinkLabel()
        Me.lnkSupporto = New System.Windows.Forms.LinkLabel()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.txtOrderid = New System.Windows.Forms.TextBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.CmdInvio = New System.Windows.Forms.Button()
        Me.cmdAggiorna = New System.Windows.Forms.Button()
        Me.cmbMittente = New System.Windows.Forms.ComboBox()
        Me.chkTest = New System.Windows.Forms.CheckBox()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.MaskedTextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.txtDestinatario = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkLicenza
        '
        Me.lnkLicenza.AutoSize = True
        Me.lnkLicenza.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkLicenza.LinkVisited = True
        Me.lnkLicenza.Location = New System.Drawing.Point(76, 95)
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
        Me.lnkBrireno.Location = New System.Drawing.Point(355, 69)
        Me.lnkBrireno.Name = "lnkBrireno"
        Me.lnkBrireno.Size = New System.Drawing.Size(62, 13)
        Me.lnkBrireno.TabIndex = 47
        Me.lnkBrireno.TabStop = True
        Me.lnkBrireno.Text = "www.smsplus.example"
        Me.lnkBrireno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkSupporto
        '
        Me.lnkSupporto.AutoSize = True
        Me.lnkSupporto.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSupporto.LinkVisited = True
        Me.lnkSupporto.Location = New System.Drawing.Point(336, 95)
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
        Me.label3.Location = New System.Drawing.Point(342, 33)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(75, 13)
        Me.label3.TabIndex = 45
        Me.label3.Text = "Versione 1.0.0"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(76, 66)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(241, 16)
        Me.label2.TabIndex = 44
        Me.label2.Text = "Copyright © 2000-2009 Brireno S.p.A."
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(79, 23)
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
        Me.label1.Location = New System.Drawing.Point(133, 23)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(184, 29)
        Me.label1.TabIndex = 42
        Me.label1.Text = "BrirenoSmsPlus"
        Me.label1.UseWaitCursor = True
        '
        'txtOrderid
        '
        Me.txtOrderid.Location = New System.Drawing.Point(98, 344)
        Me.txtOrderid.Name = "txtOrderid"
        Me.txtOrderid.ReadOnly = True
        Me.txtOrderid.Size = New System.Drawing.Size(382, 20)
        Me.txtOrderid.TabIndex = 92
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label9.Location = New System.Drawing.Point(12, 345)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(56, 16)
        Me.label9.TabIndex = 91
        Me.label9.Text = "&Orderid:"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(368, 373)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(112, 32)
        Me.cmdClose.TabIndex = 90
        Me.cmdClose.Text = "&Torna al menù"
        '
        'CmdInvio
        '
        Me.CmdInvio.Location = New System.Drawing.Point(15, 373)
        Me.CmdInvio.Name = "CmdInvio"
        Me.CmdInvio.Size = New System.Drawing.Size(112, 32)
        Me.CmdInvio.TabIndex = 89
        Me.CmdInvio.Text = "&Invio SMS"
        '
        'cmdAggiorna
        '
        Me.cmdAggiorna.Location = New System.Drawing.Point(344, 162)
        Me.cmdAggiorna.Name = "cmdAggiorna"
        Me.cmdAggiorna.Size = New System.Drawing.Size(136, 21)
        Me.cmdAggiorna.TabIndex = 88
        Me.cmdAggiorna.Text = "&Aggiorna lista"
        '
        'cmbMittente
        '
        Me.cmbMittente.FormattingEnabled = True
        Me.cmbMittente.Location = New System.Drawing.Point(98, 162)
        Me.cmbMittente.Name = "cmbMittente"
        Me.cmbMittente.Size = New System.Drawing.Size(240, 21)
        Me.cmbMittente.TabIndex = 87
        '
        'chkTest
        '
        Me.chkTest.AutoSize = True
        Me.chkTest.Checked = True
        Me.chkTest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTest.Location = New System.Drawing.Point(12, 314)
        Me.chkTest.Name = "chkTest"
        Me.chkTest.Size = New System.Drawing.Size(462, 19)
        Me.chkTest.TabIndex = 86
        Me.chkTest.Text = "Modalità di Test (se impostata, il messaggio non viene effettivamente recapitato)"
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(12, 243)
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(468, 63)
        Me.txtText.TabIndex = 85
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.Location = New System.Drawing.Point(12, 221)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(46, 16)
        Me.label8.TabIndex = 84
        Me.label8.Text = "&Testo:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(344, 124)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(136, 20)
        Me.txtPassword.TabIndex = 80
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.Location = New System.Drawing.Point(267, 124)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(71, 16)
        Me.label7.TabIndex = 79
        Me.label7.Text = "&Password:"
        '
        'txtDestinatario
        '
        Me.txtDestinatario.Location = New System.Drawing.Point(98, 195)
        Me.txtDestinatario.Name = "txtDestinatario"
        Me.txtDestinatario.Size = New System.Drawing.Size(382, 20)
        Me.txtDestinatario.TabIndex = 83
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.Location = New System.Drawing.Point(12, 193)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(83, 16)
        Me.label6.TabIndex = 82
        Me.label6.Text = "&Destinatario:"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.Location = New System.Drawing.Point(12, 161)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(57, 16)
        Me.label5.TabIndex = 81
        Me.label5.Text = "&Mittente:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(98, 124)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(136, 20)
        Me.txtUsername.TabIndex = 78
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(12, 123)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(74, 16)
        Me.label4.TabIndex = 77
        Me.label4.Text = "&Username:"
        '
        'frmSendSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 410)
        Me.Controls.Add(Me.txtOrderid)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.CmdInvio)
        Me.Controls.Add(Me.cmdAggiorna)
        Me.Controls.Add(Me.cmbMittente)
        Me.Controls.Add(Me.chkTest)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.txtDestinatario)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label5)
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
        Me.Name = "frmSendSMS"
        Me.ShowInTaskbar = False
        Me.Text = "frmSendSMS"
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
    Private WithEvents txtOrderid As System.Windows.Forms.TextBox
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents cmdClose As System.Windows.Forms.Button
    Private WithEvents CmdInvio As System.Windows.Forms.Button
    Private WithEvents cmdAggiorna As System.Windows.Forms.Button
    Private WithEvents cmbMittente As System.Windows.Forms.ComboBox
    Private WithEvents chkTest As System.Windows.Forms.CheckBox
    Private WithEvents txtText As System.Windows.Forms.TextBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents txtPassword As System.Windows.Forms.MaskedTextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents txtDestinatario As System.Windows.Forms.TextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents txtUsername As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
End Class
