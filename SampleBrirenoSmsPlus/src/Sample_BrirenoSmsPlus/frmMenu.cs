/*
 * Main menu form of the sample: each command button opens one of the other sample forms as a modal
 * dialog and disposes it when the dialog closes. The two web links open pages whose addresses come
 * from BrirenoConstant, and the licence link opens a PDF stored relative to the program folder.
 * Only the licence handler catches exceptions, reporting them in a message box titled with the
 * form's caption.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Diagnostics;
using Sample_BrirenoSmsPlus_VB;
namespace Sample_BrirenoSmsPlus
{
	/// <summary>
	/// Menu principale del sample.
	/// </summary>
	public class frmMenu : System.Windows.Forms.Form
	{
		#region Structure_Component
		private System.Windows.Forms.Button cmdSender;
		private System.Windows.Forms.Button CmdEsci;
		private System.Windows.Forms.Button CmdStatusSMS;
		private System.Windows.Forms.Button CmdReciveSMS;
		private System.Windows.Forms.Button CmdSendSMS;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.LinkLabel lnkLicenza;
		private System.Windows.Forms.LinkLabel lnkBrireno;
		private System.Windows.Forms.LinkLabel lnkSupporto;
		private System.Windows.Forms.Button btnCredito;
		/// <summary>
		/// Required designer variable.
		/// </summary>
        private System.ComponentModel.IContainer components = null;
		#endregion
		#region Costruttore_Form
		public frmMenu()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}
		#endregion
		#region Status_Command

		/// <summary>
		/// Gestisce il Command Esci
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void CmdEsci_Click(object sender, System.EventArgs e)
		{
            // Close on a form shown non-modally disposes it afterwards, which runs the Dispose
            // override below.
            Close();
		}
		/// <summary>
		/// Gestisce il Command Invia SMS
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void CmdSendSMS_Click(object sender, System.EventArgs e)
		{
            // ShowDialog blocks until the dialog closes, and a form shown that way is not disposed
            // on close, so the using block releases it; the other command handlers follow the same
            // pattern.
            using (frmSendSMS frmsendSms = new frmSendSMS())
                frmsendSms.ShowDialog();
		}
		/// <summary>
		/// Gestisce il Link Brireno S.p.A
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void lnkBrireno_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			// Process.Start with an https address hands the page to the shell's default browser;
			// the address is built from BrirenoConstant, so a change there changes this link too.
			Process.Start(BrirenoConstant.LinkHomePage);
		}
		/// <summary>
		/// Gestisce il link supporto BrirenoSmsPlus
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void lnkSupporto_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			Process.Start(BrirenoConstant.LinkSupport);
		}
		/// <summary>
		/// Gestisce il link licenza Brireno
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void lnkLicenza_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{

            try
            {
                // Goes two folders up from the executable's folder, so the PDF is found only when
                // the program runs two levels below the folder holding Licenza.
                string fullName = Application.StartupPath + "\\..\\..\\Licenza\\gplv3-it-final.pdf";
                Process cmd = new Process();
                // The Exited event will not be raised, so nothing reacts to the viewer closing.
                cmd.EnableRaisingEvents = false;
                // Using a document as FileName relies on shell execution, which the code leaves
                // on, so the PDF opens in the program associated with its file type; with no file
                // or no association, Start throws and the catch shows the message.
                cmd.StartInfo.FileName = fullName;
                cmd.StartInfo.WindowStyle = ProcessWindowStyle.Maximized;
                cmd.Start();
                // Dispose releases only this Process object's resources; the started viewer keeps
                // running.
                cmd.Dispose();

            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }

		}
		/// <summary>
		/// Gestisce il command informazioni utente BrirenoSmsPlus
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void btnCredito_Click(object sender, System.EventArgs e)
		{
            using (frmCredit frmcredit = new frmCredit())
                frmcredit.ShowDialog();

		}
		/// <summary>
		/// Gestisce il command sender BrirenoSmsPlus
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void cmdSender_Click(object sender, System.EventArgs e)
		{
            using (frmSender frmsender = new frmSender())
                frmsender.ShowDialog();
		}
		/// <summary>
		/// Gestisce il command Status SMS
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void CmdStatusSMS_Click(object sender, System.EventArgs e)
		{
            using (frmStatusSMS frmstatussms = new frmStatusSMS())
                frmstatussms.ShowDialog();
		}
		/// <summary>
		/// Gestisce il command  Recive SMS
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void CmdReciveSMS_Click(object sender, System.EventArgs e)
		{
            using (frmReciveSMS frmrecivesms = new frmReciveSMS())
                frmrecivesms.ShowDialog();
		}
		#endregion
		#region Codido Generato
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
        protected override void Dispose(bool disposing)
		{
			// components stays null when the designer created no components that need a container,
			// hence the check.
			if (disposing && components != null) 
			{
				components.Dispose();
			}
			// The base call must still run to release the form and its controls.
			base.Dispose(disposing);
		}
		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMenu));
			this.cmdSender = new System.Windows.Forms.Button();
			this.CmdEsci = new System.Windows.Forms.Button();
			this.CmdStatusSMS = new System.Windows.Forms.Button();
			this.CmdReciveSMS = new System.Windows.Forms.Button();
			this.CmdSendSMS = new System.Windows.Forms.Button();
			this.label3 = new System.Windows.Forms.Label();
			this.label2 = new System.Windows.Forms.Label();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.label1 = new System.Windows.Forms.Label();
			this.lnkLicenza = new System.Windows.Forms.LinkLabel();
			this.lnkBrireno = new System.Windows.Forms.LinkLabel();
			this.lnkSupporto = new System.Windows.Forms.LinkLabel();
			this.btnCredito = new System.Windows.Forms.Button();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
			this.SuspendLayout();
			// 
			// cmdSender
			// 
			this.cmdSender.Location = new System.Drawing.Point(20, 151);
			this.cmdSender.Name = "cmdSender";
			this.cmdSender.Size = new System.Drawing.Size(112, 32);
			this.cmdSender.TabIndex = 31;
			this.cmdSender.Text = "&Gestione Mittenti";
			this.cmdSender.Click += new System.EventHandler(this.cmdSender_Click);
			// 
			// CmdEsci
			// 
			this.CmdEsci.Location = new System.Drawing.Point(244, 189);
			this.CmdEsci.Name = "CmdEsci";
			this.CmdEsci.Size = new System.Drawing.Size(112, 32);
			this.CmdEsci.TabIndex = 29;
			this.CmdEsci.Text = "&Esci";
			this.CmdEsci.Click += new System.EventHandler(this.CmdEsci_Click);
			// 
			// CmdStatusSMS
			// 
			this.CmdStatusSMS.Location = new System.Drawing.Point(246, 113);
			this.CmdStatusSMS.Name = "CmdStatusSMS";
			this.CmdStatusSMS.Size = new System.Drawing.Size(112, 32);
			this.CmdStatusSMS.TabIndex = 28;
			this.CmdStatusSMS.Text = "Ricevi &stato notifica";
			this.CmdStatusSMS.Click += new System.EventHandler(this.CmdStatusSMS_Click);
			// 
			// CmdReciveSMS
			// 
			this.CmdReciveSMS.Location = new System.Drawing.Point(246, 151);
			this.CmdReciveSMS.Name = "CmdReciveSMS";
			this.CmdReciveSMS.Size = new System.Drawing.Size(112, 32);
			this.CmdReciveSMS.TabIndex = 27;
			this.CmdReciveSMS.Text = "&Ricevi SMS";
			this.CmdReciveSMS.Click += new System.EventHandler(this.CmdReciveSMS_Click);
			// 
			// CmdSendSMS
			// 
			this.CmdSendSMS.Location = new System.Drawing.Point(20, 113);
			this.CmdSendSMS.Name = "CmdSendSMS";
			this.CmdSendSMS.Size = new System.Drawing.Size(112, 32);
			this.CmdSendSMS.TabIndex = 26;
			this.CmdSendSMS.Text = "&Invia SMS";
			this.CmdSendSMS.Click += new System.EventHandler(this.CmdSendSMS_Click);
			// 
			// label3
			// 
			this.label3.AutoSize = true;
			this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.label3.Location = new System.Drawing.Point(281, 22);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(75, 13);
			this.label3.TabIndex = 25;
			this.label3.Text = "Versione 1.0.0";
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.label2.Location = new System.Drawing.Point(15, 55);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(241, 16);
			this.label2.TabIndex = 24;
			this.label2.Text = "Copyright © 2000-2009 Brireno S.p.A.";
			// 
			// pictureBox1
			// 
			this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
			this.pictureBox1.Location = new System.Drawing.Point(18, 12);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new System.Drawing.Size(36, 31);
			this.pictureBox1.TabIndex = 23;
			this.pictureBox1.TabStop = false;
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Font = new System.Drawing.Font("Verdana", 18F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.label1.ForeColor = System.Drawing.Color.Coral;
			this.label1.Location = new System.Drawing.Point(72, 12);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(184, 29);
			this.label1.TabIndex = 22;
			this.label1.Text = "BrirenoSmsPlus";
			this.label1.UseWaitCursor = true;
			// 
			// lnkLicenza
			// 
			this.lnkLicenza.AutoSize = true;
			this.lnkLicenza.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
			this.lnkLicenza.LinkVisited = true;
			this.lnkLicenza.Location = new System.Drawing.Point(15, 84);
			this.lnkLicenza.Name = "lnkLicenza";
			this.lnkLicenza.Size = new System.Drawing.Size(132, 13);
			this.lnkLicenza.TabIndex = 34;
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
			this.lnkBrireno.Location = new System.Drawing.Point(294, 58);
			this.lnkBrireno.Name = "lnkBrireno";
			this.lnkBrireno.Size = new System.Drawing.Size(62, 13);
			this.lnkBrireno.TabIndex = 33;
			this.lnkBrireno.TabStop = true;
			this.lnkBrireno.Text = "www.smsprovider.example";
			this.lnkBrireno.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			this.lnkBrireno.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkBrireno_LinkClicked);
			// 
			// lnkSupporto
			// 
			this.lnkSupporto.AutoSize = true;
			this.lnkSupporto.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
			this.lnkSupporto.LinkVisited = true;
			this.lnkSupporto.Location = new System.Drawing.Point(275, 84);
			this.lnkSupporto.Name = "lnkSupporto";
			this.lnkSupporto.Size = new System.Drawing.Size(81, 13);
			this.lnkSupporto.TabIndex = 32;
			this.lnkSupporto.TabStop = true;
			this.lnkSupporto.Text = "Supporto online";
			this.lnkSupporto.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			this.lnkSupporto.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkSupporto_LinkClicked);
			// 
			// btnCredito
			// 
			this.btnCredito.Location = new System.Drawing.Point(20, 189);
			this.btnCredito.Name = "btnCredito";
			this.btnCredito.Size = new System.Drawing.Size(112, 32);
			this.btnCredito.TabIndex = 35;
			this.btnCredito.Text = "&Informazioni utente";
			this.btnCredito.Click += new System.EventHandler(this.btnCredito_Click);
			// 
			// frmMenu
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(370, 233);
			this.Controls.Add(this.btnCredito);
			this.Controls.Add(this.lnkLicenza);
			this.Controls.Add(this.lnkBrireno);
			this.Controls.Add(this.lnkSupporto);
			this.Controls.Add(this.cmdSender);
			this.Controls.Add(this.CmdEsci);
			this.Controls.Add(this.CmdStatusSMS);
			this.Controls.Add(this.CmdReciveSMS);
			this.Controls.Add(this.CmdSendSMS);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.pictureBox1);
			this.Controls.Add(this.label1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmMenu";
			this.Text = "Sample BrirenoSmsPlus";
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion
		#endregion
	}
}
