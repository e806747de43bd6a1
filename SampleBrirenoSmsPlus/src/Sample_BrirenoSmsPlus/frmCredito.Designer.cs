namespace Sample_BrirenoSmsPlus
{
    partial class frmCredit
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmCredit));
            this.txtPassword = new System.Windows.Forms.MaskedTextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.txtUsername = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.lnkLicenza = new System.Windows.Forms.LinkLabel();
            this.lnkBrireno = new System.Windows.Forms.LinkLabel();
            this.lnkSupporto = new System.Windows.Forms.LinkLabel();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.label1 = new System.Windows.Forms.Label();
            this.CmdInfo = new System.Windows.Forms.Button();
            this.cmdClose = new System.Windows.Forms.Button();
            this.cmdInformazioni = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.SuspendLayout();
            // 
            // txtPassword
            // 
            this.txtPassword.Location = new System.Drawing.Point(93, 152);
            this.txtPassword.Name = "txtPassword";
            this.txtPassword.PasswordChar = '*';
            this.txtPassword.Size = new System.Drawing.Size(284, 20);
            this.txtPassword.TabIndex = 44;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(9, 153);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(71, 16);
            this.label7.TabIndex = 43;
            this.label7.Text = "&Password:";
            // 
            // txtUsername
            // 
            this.txtUsername.Location = new System.Drawing.Point(93, 114);
            this.txtUsername.Name = "txtUsername";
            this.txtUsername.Size = new System.Drawing.Size(281, 20);
            this.txtUsername.TabIndex = 42;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(9, 114);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(74, 16);
            this.label4.TabIndex = 41;
            this.label4.Text = "&Username:";
            // 
            // lnkLicenza
            // 
            this.lnkLicenza.AutoSize = true;
            this.lnkLicenza.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
            this.lnkLicenza.LinkVisited = true;
            this.lnkLicenza.Location = new System.Drawing.Point(23, 84);
            this.lnkLicenza.Name = "lnkLicenza";
            this.lnkLicenza.Size = new System.Drawing.Size(132, 13);
            this.lnkLicenza.TabIndex = 51;
            this.lnkLicenza.TabStop = true;
            this.lnkLicenza.Text = "Visualizza licenza software";
            this.lnkLicenza.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lnkLicenza.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkLicenza_LinkClicked);
            // 
            // lnkBrireno
            // 
            this.lnkBrireno.AutoSize = true;
            this.lnkBrireno.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
            this.lnkBrireno.LinkVisited = true;
            this.lnkBrireno.Location = new System.Drawing.Point(302, 58);
            this.lnkBrireno.Name = "lnkBrireno";
            this.lnkBrireno.Size = new System.Drawing.Size(62, 13);
            this.lnkBrireno.TabIndex = 50;
            this.lnkBrireno.TabStop = true;
            this.lnkBrireno.Text = "www.sms-gateway.example";
            this.lnkBrireno.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lnkBrireno.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkBrireno_LinkClicked);
            // 
            // lnkSupporto
            // 
            this.lnkSupporto.AutoSize = true;
            this.lnkSupporto.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
            this.lnkSupporto.LinkVisited = true;
            this.lnkSupporto.Location = new System.Drawing.Point(283, 84);
            this.lnkSupporto.Name = "lnkSupporto";
            this.lnkSupporto.Size = new System.Drawing.Size(81, 13);
            this.lnkSupporto.TabIndex = 49;
            this.lnkSupporto.TabStop = true;
            this.lnkSupporto.Text = "Supporto online";
            this.lnkSupporto.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lnkSupporto.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkSupporto_LinkClicked);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(289, 22);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(75, 13);
            this.label3.TabIndex = 48;
            this.label3.Text = "Versione 1.0.0";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(23, 55);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(241, 16);
            this.label2.TabIndex = 47;
            this.label2.Text = "Copyright © 2000-2009 Brireno S.p.A.";
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
            this.pictureBox1.Location = new System.Drawing.Point(26, 12);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(36, 31);
            this.pictureBox1.TabIndex = 46;
            this.pictureBox1.TabStop = false;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Verdana", 18F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.Coral;
            this.label1.Location = new System.Drawing.Point(80, 12);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(184, 29);
            this.label1.TabIndex = 45;
            this.label1.Text = "BrirenoSmsPlus";
            this.label1.UseWaitCursor = true;
            // 
            // CmdInfo
            // 
            this.CmdInfo.Location = new System.Drawing.Point(12, 189);
            this.CmdInfo.Name = "CmdInfo";
            this.CmdInfo.Size = new System.Drawing.Size(112, 32);
            this.CmdInfo.TabIndex = 52;
            this.CmdInfo.Text = "&Credito residuo";
            this.CmdInfo.Click += new System.EventHandler(this.CmdCredito_Click);
            // 
            // cmdClose
            // 
            this.cmdClose.Location = new System.Drawing.Point(262, 189);
            this.cmdClose.Name = "cmdClose";
            this.cmdClose.Size = new System.Drawing.Size(112, 32);
            this.cmdClose.TabIndex = 53;
            this.cmdClose.Text = "&Torna al menù";
            this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
            // 
            // cmdInformazioni
            // 
            this.cmdInformazioni.Location = new System.Drawing.Point(138, 189);
            this.cmdInformazioni.Name = "cmdInformazioni";
            this.cmdInformazioni.Size = new System.Drawing.Size(112, 32);
            this.cmdInformazioni.TabIndex = 54;
            this.cmdInformazioni.Text = "&Informazioni utente";
            this.cmdInformazioni.Click += new System.EventHandler(this.cmdInformazioni_Click);
            // 
            // frmCredit
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(386, 233);
            this.Controls.Add(this.cmdInformazioni);
            this.Controls.Add(this.cmdClose);
            this.Controls.Add(this.CmdInfo);
            this.Controls.Add(this.lnkLicenza);
            this.Controls.Add(this.lnkBrireno);
            this.Controls.Add(this.lnkSupporto);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.txtPassword);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.txtUsername);
            this.Controls.Add(this.label4);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmCredit";
            this.ShowInTaskbar = false;
            this.Text = "Informazioni Account Brireno";
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.MaskedTextBox txtPassword;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.TextBox txtUsername;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.LinkLabel lnkLicenza;
        private System.Windows.Forms.LinkLabel lnkBrireno;
        private System.Windows.Forms.LinkLabel lnkSupporto;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button CmdInfo;
        private System.Windows.Forms.Button cmdClose;
        private System.Windows.Forms.Button cmdInformazioni;
    }
}
