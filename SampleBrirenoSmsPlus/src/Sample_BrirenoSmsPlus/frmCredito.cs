using System;
 using System.Windows.Forms;
 using System.Diagnostics;
 
 using Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus;
 
 namespace Sample_BrirenoSmsPlus
 {
     public partial class frmCredit : Form
     {
         public frmCredit()
         {
             InitializeComponent();
         }
 
         //Richiama la funzione di recupero credito residuo della libreria sull'account selezionato
         //ed infine visualizza il risultato opportunamente formattato
         private void CmdCredito_Click(object sender, EventArgs e)
         {
             // Each click builds a new client from the current text boxes, so edits take effect on
             // the next request without any reset.
             try
             {
                 //create an istance for Brireno_BrirenoSmsPlus class in BrirenoSmsPlus Assembly
                 BrirenoSmsPlus sms = new BrirenoSmsPlus();
                 //Set Username property
                 sms.UserName = txtUsername.Text;
                 //Set Password property
                 sms.Password = txtPassword.Text;
                 //Set VapCode property
                 sms.VapCode = "";
                 //Set connection as Proxy automatic
                 sms.AutomaticProxy = true;
                 //Set connection as SSL or not
                 sms.EncryptSSL = true;
                 //Invio della richiesta per il credito residuo
                 string creditSMS = sms.GetCreditSMS();
                 //Visualizzazione del credito residuo
                 MessageBox.Show("Il credito residuo è: " + creditSMS, "Sample BrirenoSmsPlus",
                     MessageBoxButtons.OK, MessageBoxIcon.Information);
 
             }
             catch (BrirenoException ex)
             {
                 // Library errors show both the numeric code and the message. Any other exception
                 // shows only its own message.
                 MessageBox.Show("Errore libreria Brireno: " + ex.Codice +
                      "\r\n\r\n" + ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK,
                     MessageBoxIcon.Information);
             }
             catch (Exception ex)
             {
                 MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information);
             }
         }
 
         //Chiude il form e torna al menù
         private void cmdClose_Click(object sender, EventArgs e)
         {
             this.Close();
         }
 
         //Controllo dello stato dell'evento Click sul campo lnkBrireno per l'avvio della pagina web dell'azienda in oggetto
         private void lnkBrireno_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
         {
             Process.Start(BrirenoConstant.LinkHomePage);
         }
 
         //Controllo dello stato dell'evento Click sul campo lnkSupporto per l'avvio della pagina web del supporto tecnico online
         private void lnkSupporto_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
         {
             Process.Start(BrirenoConstant.LinkSupport);
         }
 
         //Controllo dello stato dell'evento Click sul campo lnkLicenza per l'avvio del file di definizione licenza
         private void lnkLicenza_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
         {
             try
             {
                 // The path climbs two folders above the startup directory, so the licence file is
                 // found only when the program runs from its build output folder.
                 String fullName = Application.StartupPath +
                     "\\..\\..\\Licenza\\gplv3-it-final.pdf";
                 Process program = new Process();
                 program.EnableRaisingEvents = false;
                 // Starting a .pdf path opens it in the associated viewer through the shell. A
                 // missing file or a missing viewer throws and is shown in the message box below.
                 program.StartInfo.FileName = fullName;
                 program.StartInfo.WindowStyle = ProcessWindowStyle.Maximized;
                 program.Start();
                 program.Dispose();
             }
             catch (Exception ex)
             {
                 MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information);
             }
         }
 
         //Richiama la funzione di recupero profilo utente della libreria sull'account selezionato
         //ed infine visualizza il risultato
         private void cmdInformazioni_Click(object sender, EventArgs e)
         {
             try
             {
                 //create an istance for Brireno_BrirenoSmsPlus class in BrirenoSmsPlus Assembly
                 BrirenoSmsPlus sms = new BrirenoSmsPlus();
                 //Set Username property
                 sms.UserName = txtUsername.Text;
                 //Set Password property
                 sms.Password = txtPassword.Text;
                 //Set VapCode property
                 sms.VapCode = "";
                 //Set connection as Proxy automatic
                 sms.AutomaticProxy = true;
                 //Set connection as SSL or not
                 sms.EncryptSSL = true;
                 //Invio della richiesta del profilo esteso utente
                 BrirenoProfiloUtente profileUser = sms.GetProfile();
                 //Il risultato riporta a video soltanto una informazione parziale
                 MessageBox.Show("Il profilo utente è : " + profileUser.profilo, "Sample BrirenoSmsPlus",
                     MessageBoxButtons.OK, MessageBoxIcon.Information);
 
             }
             catch (BrirenoException ex)
             {
                 MessageBox.Show("Errore libreria Brireno: " + ex.Codice +
                      "\r\n\r\n" + ex.Messaggio, "Sample BrirenoSmsPlus", MessageBoxButtons.OK,
                     MessageBoxIcon.Information);
             }
             catch (Exception ex)
             {
                 MessageBox.Show(ex.Message, "Sample BrirenoSmsPlus", MessageBoxButtons.OK, MessageBoxIcon.Information);
             }
         }
 
     }
 }
