using System;
 using System.IO;
 using System.Net;
 using System.Security.Cryptography;
 using System.Text;
 using System.Web;
 
 namespace Brireno.BrirenoSmsPlus
 {
     //Questa classe è pensata per superare eventuali differenze nell'utilizzo del simbolo di percentuale nelle classi url-encode, per cui utilizza una funzione di sostituzione
     //dei simboli riservati in modo da poter essere in maisura di gestire i caratteri che necessitano di encoding
     internal static class BrirenoUtility
     {
         //Questa funzione è necessaria per i problemi di cui sopra
         //Restituisce la stringa url-encoded con il simbolo percentuale non variato
         internal static string UrlEncode(string text)
         {
             // Spaces and the euro sign are swapped for placeholder tokens before encoding and
             // restored afterwards as "%20" and "%80", so the encoder never chooses how those two
             // characters are written. The placeholders themselves are plain ASCII letters and
             // parentheses.
             string strVal = text.Replace(" ", "(fb_space)");
             strVal = strVal.Replace("€", "(fb_euro)");
             // Encoding as UTF-16 little-endian turns each ASCII character into its own byte plus
             // a zero byte, so every ASCII escape gets a trailing "%00". For example "(" becomes
             // "%28%00".
             strVal = HttpUtility.UrlEncode(strVal, Encoding.Unicode);
             // Removing every "%00" leaves single-byte escapes for ASCII input. A non-ASCII
             // character whose UTF-16 byte is zero loses that byte as well.
             strVal = strVal.Replace("%00", "");
             // The escapes are uppercased before the placeholders go back in, so the "%20" and
             // "%80" inserted afterwards are never scanned.
             strVal = GetUpEncodedString(strVal);
             strVal = strVal.Replace("(fb_space)", "%20");
             strVal = strVal.Replace("(fb_euro)", "%80");
             return strVal;
         }
 
         /// <summary>
         /// This uppercases the two characters after each "%" and copies everything else unchanged.
         /// For example "a%2fb%3c" becomes "a%2Fb%3C". An input with no "%" comes back as it is.
         /// </summary>
         internal static string GetUpEncodedString(string strVal)
         {
             //alcune versioni del .NET non utilizzano lettere maiuscole nelle sequenze di escape esadecimale
             //il web server di Brireno si aspetta lettere maiuscole
 
             int i = -1;
             string strR = "";
             do
             {
                 // The search starts at i + 1, right after the last "%" found, or at index 0.
                 i = strVal.IndexOf("%", i + 1);
                 // For i == Length - 2 the Substring(i, 3) call reads past the end and throws, so
                 // the input has to hold complete three-character escapes.
                 if (i != -1 && (i <= (strVal.Length - 2)))
                     strR = strR + strVal.Substring(strR.Length, i - strR.Length) + strVal.Substring(i, 3).ToUpper();
             } while (i != -1 && strVal != "");
             // If no escape was rewritten, strR is still empty and the input is returned
             // unchanged. Otherwise the tail after the last escape is appended.
             if (strR == "")
                 strR = strVal;
             else
                 strR += strVal.Substring(strR.Length);
             return strR;
         }
 
         //la funzione che calcola il codice MD5
         internal static string MD5Encode(string original)
         {
             try
             {
                 Byte[] clearBytes, hashedBytes;
                 MD5 md = new MD5CryptoServiceProvider();
                 // Encoding.Default is the machine's ANSI code page, so the hash of non-ASCII text
                 // depends on the Windows locale.
                 clearBytes = Encoding.Default.GetBytes(original);
                 hashedBytes = md.ComputeHash(clearBytes);
                 // The result is 32 uppercase hex characters without separators.
                 return BitConverter.ToString(hashedBytes).Replace("-", "");
             }
             catch (Exception ex)
             {
                 throw ex;
             }
         }
 
         //Questa funzione verifica se un valore è di tipo int in modo da usarlo al rientro come errore
         //dal server Brireno
         internal static bool IsInt(string valore)
         {
             try
             {
                 // int.Parse accepts a leading sign or whitespace, so a two-character code such as
                 // "-1" or " 5" also counts as numeric.
                 int.Parse(valore);
                 return true;
             }
             catch
             {
                 return false;
             }
         }
 
         //Questa funzione invia i dati al server Brireno e riceve la risposta
         internal static string InvioDatiServer(string Dati, bool EncryptSSL, bool AutomaticProxy,
                                                string ProxyHost, string ProxyPort, string ProxyUsername,
                                                string ProxyPassword)
         {
             string BrirenoAddress;
             HttpWebResponse HttpWebResp = null;
             string Buffer;
             WebProxy Proxy = null;
 
             //in base al tipo di connessione selezionata viene impostata l'URL di riferimento
             //del server Brireno
             if (EncryptSSL == true)
                 BrirenoAddress = BrirenoConstant.HttpsBrirenoAddressGateway;
             else
                 BrirenoAddress = BrirenoConstant.HttpBrirenoAddressGateway;
 
             try
             {
                 //viene impostata la chiamata HTTP
                 HttpWebRequest HttpWebReq = (HttpWebRequest)WebRequest.Create(BrirenoAddress);
                 //se è impostata la modalità proxy automatico, non viene impostato alcun proxy
 
                 //nel caso in cui siano attivate le impostazioni di Proxy manuali devono essere inseriti l'indirizzo e la porta del proxy
                 //utilizzati
                 if (AutomaticProxy == true)
 
                     HttpWebReq.Proxy = null;
                 else
                 {
                     // ProxyHost and ProxyPort are joined into a URI on the HTTP protocol prefix.
                     // A malformed host or port ends up in the UriFormatException handler as code
                     // 13.
                     Uri proxyURI = new Uri(BrirenoConstant.HttpProtocol + ProxyHost + ":" + ProxyPort);
                     Proxy = new WebProxy();
                     // Credentials are attached only when a user name is given. A null
                     // ProxyUsername throws here and is reported as code 10.
                     if (ProxyUsername.Length > 0)
                         Proxy.Credentials = new NetworkCredential(ProxyUsername, ProxyPassword);
                     Proxy.Address = proxyURI;
                     HttpWebReq.Proxy = Proxy;
                 }
 
                 //viene preparata la "busta" della chiamata HTTP
                 //viene impostata la codifica dei dati da inviare
                 byte[] data = Encoding.UTF8.GetBytes(Dati);
                 //viene impostato il metodo di comunicazione
                 HttpWebReq.Method = BrirenoConstant.Methode;
                 HttpWebReq.ContentType = BrirenoConstant.ContentType;
                 HttpWebReq.ContentLength = data.Length;
                 // A 30000 ms timeout surfaces as a WebException and is reported as code 10.
                 HttpWebReq.Timeout = 30000;
                 HttpWebReq.KeepAlive = true;
                 //viene preparata l'invio della chiamata HTTP
                 Stream PostData = HttpWebReq.GetRequestStream();
                 PostData.Write(data, 0, data.Length);
                 PostData.Close();
                 //invio al server la chiamata
                 HttpWebResp = (HttpWebResponse)HttpWebReq.GetResponse();
                 StreamReader Reader = new StreamReader(HttpWebResp.GetResponseStream(), System.Text.Encoding.UTF8);
                 //si preleva la risposta del server
                 Buffer = Reader.ReadToEnd();
                 // An empty body is reported as code 10, the same as a network failure.
                 if (Buffer.Length == 0)
                 {
                     return (int)BrirenoError.VOLASMSPLUS_ERROR_NETWORK + " Messaggio vuoto";
                 }
                 //se non ci sono stati errori, chiudiamo le connessioni
                 HttpWebResp.Close();
                 //e ripuliamo la risposta del server di tutti i tag XML
                 Buffer = Buffer.Substring(16, (Buffer.Length - 36));
 
                 return Buffer;
 
             }
             catch (WebException webEx)
             {
                 // Every failure comes back as a string beginning with a two-digit code, which
                 // GestioneRisposta reads from its first two characters.
                 return (int)BrirenoError.VOLASMSPLUS_ERROR_NETWORK + " " + webEx.Message;
             }
             catch (UriFormatException uriEx)
             {
                 return (int)BrirenoError.VOLASMSPLUS_ERROR_PROXY + " " + uriEx.Message;
             }
             catch (Exception Ex)
             {
                 return (int)BrirenoError.VOLASMSPLUS_ERROR_NETWORK + " " + Ex.Message;
             }
             finally
             {
                 // This covers the early return on an empty body and the exception paths. On
                 // success the response has already been closed, and closing it again here is
                 // harmless.
                 if (HttpWebResp != null)
                 {
                     HttpWebResp.Close();
                 }
             }
         }
 
         //Questa funzione gestisce il tipo di risposta del server Brireno e restituisce un eventuale stringa
         internal static string GestioneRisposta(string Risposta)
         {
             BrirenoError Errore = default(BrirenoError); string results = ""; string strCode = "";
             string strMessage = "";
 
             // The reply must be at least two characters long, or Substring throws an
             // ArgumentOutOfRangeException that is not an BrirenoException. Non-numeric codes are
             // treated as a CGI error.
             strCode = Risposta.Substring(0, 2);
             if (IsInt(strCode))
                 Errore = (BrirenoError)Convert.ToInt32(strCode);
             else
                 Errore = BrirenoError.VOLASMSPLUS_ERROR_CGI;
 
             switch (Errore)
             {
                 case BrirenoError.VOLASMSPLUS_ERROR_GENERIC:
                     strMessage = "Errore generico nel funzionamento di BrirenoSmsPlus. Contattare il supporto tecnico\r\n";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_NETWORK:
                     strMessage = "Si è verificato un problema di connessione ad Internet.\r\nChiudere e riavviare l'applicazione. Se il problema persiste, controllare:\r\n\t- la connessione ad Internet\r\n;\t- le impostazioni del Proxy Server (se esistente) dal Menu File|Opzioni..";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_AUTHENTICATION:
                     strMessage = "Username o Password inserita errata. Riprovare.\r\nSi ricorda che i campi sono case sensitive, di conseguenza sia il nome utente che la password devono essere immessi con le lettere minuscole o maiuscole come sono state inserite in origine.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_CGI:
                     strMessage = "Errore CGI. Sono stati passati parametri errati. Contattare il supporto tecnico.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_AUTORESPONDER:
                     strMessage = "Errore nel testo dell'autoresponder o chiave di ricezione scaduta.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_CREDIT:
                     strMessage = "Credito insufficiente. E' necessario acquistare una ricarica.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_COMMAND:
                     strMessage = "Errore di comunicazione col Gateway SMS; i parametri ricevuti hanno provocato un errore.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_GATEWAY:
                     strMessage = "Errore grave del gateway di Brireno. Contattare il supporto tecnico!";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_VAPCODE:
                     strMessage = "L'applicazione contiene un VAPCODE errato. Contattare il supporto tecnico.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_SENTSMS:
                     strMessage = "Si è tentato di inviare uno o più messaggi uguali, sarà inviato un solo messaggio di quelli uguali.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_WRONG:
                     strMessage = "I dati inseriti non sono corretti per l'operazione da effettuare.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_SENDER_LIMIT_REACHED:
                     strMessage = "Impossibile aggiungere nuovi mittenti poichè si è raggiunto il limite massimo del numero dei mittenti impostabili per ogni singolo account. Per aggiungere un nuovo mittente è necessario prima cancellarne uno già presente nella lista dei mittenti disponibili.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_SENDER_AUTH:
                     strMessage = "Impossibile aggiungere il mittente poichè il numero inserito richiede l'autenticazione con il codice di sblocco.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_SENDER_PINCODE:
                     strMessage = "Il mittente che si è cercato di inserire non è stato aggiunto alla lista poichè non è corretto.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_SENDER_PINCODE2:
                     strMessage = "Si è verificato un problema per cui non è stato possibile inviare il pincode sul numero di cellulare da autenticare.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_SENDER_LIST_KO:
                     strMessage = "Il mittente richiesto esiste già nella lista dei mittenti impostati per l’account.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_SENDER_BLOCK:
                     strMessage = "Il mittente richiesto non ha una lunghezza valida (11 caratteri alfanumerici oppure 16 numerici)";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_SENDER_INVALID:
                     strMessage = "Non è acconsentito aggiungere il mittente richiesto.";
                     break;
                 case BrirenoError.VOLASMSPLUS_ERROR_PROXY:
                     strMessage = "ATTENZIONE, le impostazioni proxy sono errate, se non si conoscono informarmarsi presso il proprio amministratore di rete.";
                     break;
                 // On success, any payload starts at index 3, after the two-digit code and one
                 // separator character. A reply of length exactly 3 gives an empty result.
                 case BrirenoError.VOLASMSPLUS_OK:
                     strMessage = "";
                     if (Risposta.Length <= 2)
                         results = "";
                     else
                         results = Risposta.Substring(3);
                     break;
                 // A numeric code that matches no known value still throws, so callers only ever
                 // receive a result on the OK code.
                 default:
                     strMessage = "Errore grave di comunicazione col server contattare il supporto tecnico.";
                     break;
             }
             //viene restituito l'errore con il suo messaggio
             if (strMessage.Length > 0)
             {
                 // Every code except OK has a non-empty message, so it always ends up here as an
                 // exception carrying both the code and the text.
                 throw new BrirenoException(strMessage, Errore);
             }
 
             return results;
         }
 	}
 }
