/*
 * Holds the plain data types, constants and exception shared by the SMS client library.
 * BrirenoProfiloUtente, BrirenoMsdn, BrirenoMessaggio and BrirenoSender are property bags with no
 * validation: each property reads or writes one backing field, so whatever a caller assigns, null
 * included, is stored as is. BrirenoConstant gathers the gateway addresses, HTTP method, content
 * type, the accepted-character pattern and the separator characters that other code uses to build
 * requests and split replies. BrirenoException pairs a message with a BrirenoError code so callers
 * can branch on the code.
 */
using System;
namespace Brireno.BrirenoSmsPlus
{
	#region Struttura
	/// <summary>
	/// As a struct, assignment copies every field, but ChiaviRicezione is an array reference, so
	/// two copies share one array and an element changed through one shows in the other. A default
	/// instance has all strings and the array null and all three flags false.
	/// </summary>
	public struct BrirenoProfiloUtente
	{
		#region Field
		private string _profilo;
		private string _CreditoSms;
		private string _CreditoMms;
		private string _LicenzaBrirenoOffice;
		private string _MittentePredefinito;
		private bool _ServizioNotificheUtente;
		private bool _ServizioNotificheServer;
		private bool _ServizioEstero;
		private string[] _ChiaviRicezione;
		private string _MittentiBrireno;
		private string _MittentiDisabilitati;
		/// <summary>
		/// Dates and credit amounts are kept as raw strings, so no parsing or range check happens
		/// here.
		/// </summary>
		private string _DataScadenzaCredito;
		private string _ListaMittenti;
		#endregion
		#region Proprieta'
		public string profilo
		{
			get { return _profilo; }
			set { _profilo = value; }
		}
		public string CreditoSms
		{
			get { return _CreditoSms; }
			set { _CreditoSms = value; }
		}
		public string CreditoMms
		{
			get { return _CreditoMms; }
			set { _CreditoMms = value; }
		}
		public string LicenzaBrirenoOffice
		{
			get { return _LicenzaBrirenoOffice; }
			set { _LicenzaBrirenoOffice = value; }
		}
		public string MittentePredefinito
		{
			get { return _MittentePredefinito; }
			set { _MittentePredefinito = value; }
		}
		public bool ServizioNotificheUtente
		{
			get { return _ServizioNotificheUtente; }
			set { _ServizioNotificheUtente = value; }
		}
		public bool ServizioNotificheServer
		{
			get { return _ServizioNotificheServer; }
			set { _ServizioNotificheServer = value; }
		}
		public bool ServizioEstero
		{
			get { return _ServizioEstero; }
			set { _ServizioEstero = value; }
		}
		public string[] ChiaviRicezione
		{
			get { return _ChiaviRicezione; }
			set { _ChiaviRicezione = value; }
		}
		public string MittentiBrireno
		{
			get { return _MittentiBrireno; }
			set { _MittentiBrireno = value; }
		}
		public string MittentiDisabilitati
		{
			get { return _MittentiDisabilitati; }
			set { _MittentiDisabilitati = value; }
		}
		public string DataScadenzaCredito
		{
			get { return _DataScadenzaCredito; }
			set { _DataScadenzaCredito = value; }
		}
		public string ListaMittenti
		{
			get { return _ListaMittenti; }
			set { _ListaMittenti = value; }
		}
		#endregion

	}
	#endregion
	#region Class
	public class BrirenoMsdn
	{
		#region Field
		private BrirenoMsdnStatus _status;
		private string _gsm;
		private BrirenoMsdnReasonCode _reasoncode;
		private string _datatimestatus;
		#endregion
		#region Costruttore
		/// <summary>
		/// Sets the list status and an OK reason code, and makes datatimestatus an empty string so
		/// it never reads as null on a fresh instance; gsm stays null.
		/// </summary>
		public BrirenoMsdn()
		{
			_status = BrirenoMsdnStatus.MSDN_INLIST;
			_reasoncode = BrirenoMsdnReasonCode.REASONCODE_OK;
			_datatimestatus = "";
		}
		/// <summary>
		/// Sets only status and gsm, so reasoncode keeps the enum's zero value and datatimestatus
		/// stays null, unlike after the parameterless constructor.
		/// </summary>
		public BrirenoMsdn(string gsm)
		{
            _status = BrirenoMsdnStatus.MSDN_INLIST;
            _gsm= gsm;
		}
		#endregion
		#region Proprieta'
		public string gsm
		{
			get { return _gsm; }
			set { _gsm = value; }
		}
		public BrirenoMsdnStatus status
		{
			get { return _status; }
			set { _status = value; }
		}
		public BrirenoMsdnReasonCode reasoncode
		{
			get { return _reasoncode; }
			set { _reasoncode = value; }
		}
		public string datatimestatus
		{
			get { return _datatimestatus; }
			set { _datatimestatus = value; }
		}
		#endregion
	}

	public class BrirenoMessaggio
	{
		#region Field
		/// <summary>
		/// An untyped ArrayList stores recipients as object, so any type can be added and readers
		/// must cast each element.
		/// </summary>
		private System.Collections.ArrayList _listaDestinatari;
		private string _mittente;
		private string _testo;
		private string _dataora;
		private int _cid;
		private string _key;
		/// <summary>
		/// Null until a caller assigns an array, since the constructor creates only the recipient
		/// list; cid likewise starts at 0.
		/// </summary>
		private string[] _orderId;
		#endregion
		#region Constructor
		public BrirenoMessaggio()
		{
			// Creating the list here lets callers add recipients at once; it becomes null only if
			// null is assigned through the setter.
			_listaDestinatari = new System.Collections.ArrayList();
		}
		#endregion
		#region Property
		/// <summary>
		/// Lista dei destinatari
		/// </summary>
		public System.Collections.ArrayList listaDestinatari
		{
			get { return _listaDestinatari; }
			set { _listaDestinatari = value; }
		}
		/// <summary>
		/// Mittente del messaggio
		/// </summary>
		public string mittente
		{
			get { return _mittente; }
			set { _mittente = value; }
		}
		/// <summary>
		/// Chiave utilizzata per la notifica
		/// </summary>
		public string key
		{
			get { return _key; }
			set { _key = value; }
		}
		/// <summary>
		/// Testo del messaggio
		/// </summary>
		public string testo
		{
			get { return _testo; }
			set { _testo = value; }
		}
		/// <summary>
		/// Data/Ora
		/// </summary>
		public string dataora
		{
			get { return _dataora; }
			set { _dataora = value; }
		}
		/// <summary>
		/// ID chiamante 
		/// </summary>
		public int cid
		{
			get { return _cid; }
			set { _cid = value; }
		}

		public string[] orderid
		{
			get { return _orderId; }
			set { _orderId = value; }
		}
		#endregion
	}
	#endregion
	#region Costanti
	/// <summary>
	/// Used only as a holder: every value is a private const exposed through a static getter, so an
	/// instance carries no state of its own.
	/// </summary>
	public struct BrirenoConstant
	{
		#region Field
		private const string LinkBrireno = "www.smsprovider.example";
		private const string Gateway = "sms.smsprovider.example";
		private const string LinkHome = "/index.php";
		private const string Support = "/supporto/index.php";
		private const string _BrirenoAddressGateway = "sms.smsprovider.example/cgi/sms_gw_plus2.php";
		private const string _SerialCode = "YOUR_SERIAL_CODE";
		private const string _HttpProtocol = "http://";
		private const string _HttpsProtocol = "https://";
		private const string _Methode = "POST";
		private const string _ContentType = "application/x-www-form-urlencoded";
		/// <summary>
		/// Read as a regular expression this is a single character class, so one match tests one
		/// character. It includes newline and space, and inside it ",-." is a range from comma to
		/// period, which also admits the hyphen. The C# escape \\] becomes \] so the closing
		/// bracket is matched literally instead of ending the class.
		/// </summary>
		private const string _CaractOK = "[A-Za-z0-9\n !\"#$%&'()*+,-./:;<=>?@[\\]^_`{|}~ÀÁÂÃÄÅÆÇÈÉÊËÌÍÎÏÑÒÓÔÕÖØÙÚÛÜáâãäåæçèéêëìíîïñóôõöøùúûü¡¿£¥¤ß§€]";
		/// <summary>
		/// Verbatim string, so the backslash is literal; split on ',' it yields nine one-character
		/// entries: [ \ ] ^ { | } ~ €.
		/// </summary>
		private const string _CaractDouble = @"[,\,],^,{,|,},~,€";
		/// <summary>
		/// String separators such as _SeparatorGroup hold the two-character CR LF pair and must be
		/// matched as strings, while the char ones suit single-character splitting; keep each
		/// constant's type, because the public getters return those types.
		/// </summary>
		private const string _SeparatorBlock = "\t";
		private const string _SeparatorPhone = ",";
		private const string _SeparatorGroup = "\r\n";
		private const string _SeparatorNotify1 = ":";
		private const string _SeparatorNotify2 = ";";
		private const char _SeparatorSender1 = ',';
		private const char _SeparatorSender2 = ':';
		private const char _SeparatorRespost1 = '\t';
		private const char _SeparatorRespost2 = ';';
		private const char _SeparatorRespost3 = ',';
		private const char _SeparatorProfilo1 = '\t';
		private const char _SeparatorProfilo2 = ',';
		/// <summary>
		/// U+001F is the ASCII unit separator control character, not a printable one.
		/// </summary>
		private const char _SeparatorRecive1 = '\u001F';
		private const char _SeparatorRecive2 = '\t';
		private const string _SeparatorResNotify1 = "\r\n";
		private const char _SeparatorResNotify2 = '\t';
		private const char _SeparatorResNotify3 = ';';
		private const char _SeparatorResNotify4 = ',';
		#endregion
		#region Proprieta'
		public static char SeparatorResNotify4
		{
            get { return _SeparatorResNotify4; }
		}
		public static char SeparatorResNotify3
		{
            get { return _SeparatorResNotify3; }
		}
		public static char SeparatorResNotify2
		{
            get { return _SeparatorResNotify2; }
		}
		public static string SeparatorResNotify1
		{
            get { return _SeparatorResNotify1; }
		}
		public static char SeparatorRecive1
		{
            get { return _SeparatorRecive1; }
		}
		public static char SeparatorRecive2
		{
            get { return _SeparatorRecive2; }
		}
		public static char SeparatorProfilo1
		{
            get { return _SeparatorProfilo1; }
		}
		public static char SeparatorProfilo2
		{
            get { return _SeparatorProfilo2; }
		}
		public static char SeparatorRespost1
		{
            get { return _SeparatorRespost1; }
		}
		public static char SeparatorRespost2
		{
            get { return _SeparatorRespost2; }
		}
		public static char SeparatorRespost3
		{
            get { return _SeparatorRespost3; }
		}
		public static char SeparatorSender2
		{
            get { return _SeparatorSender2; }
		}
		public static char SeparatorSender1
		{
            get { return _SeparatorSender1; }
		}
		public static string SeparatorNotify1
		{
            get { return _SeparatorNotify1; }
		}
		public static string SeparatorNotify2
		{
            get { return _SeparatorNotify2; }
		}
		/// <summary>
		/// Tipo di separatore tra i gruppi di destinatari
		/// </summary>
		public static string SeparatorGroup
		{
            get { return _SeparatorGroup; }
		}
		/// <summary>
		/// Tipo di separatore tra i destinatari
		/// </summary>
		public static string SeparatorPhone
		{
            get { return _SeparatorPhone; }
		}
		/// <summary>
		/// Tipo di separatore del blocco dei caratteri della stringa Testo
		/// </summary>
		public static string SeparatorBlock
		{
            get { return _SeparatorBlock; }
		}
		/// <summary>
		/// Caratteri accettati per la stringa Testo
		/// </summary>
		public static string CaractTextOK
		{
            get { return _CaractOK; }
		}
		/// <summary>
		/// Caratteri che occupano 2 spazi nella stringa Testo
		/// </summary>
		public static string CaractDouble
		{
            get { return _CaractDouble; }
		}
		/// <summary>
		/// Tipo di metodo per l'intero protocollo
		/// </summary>
		public static string Methode
		{
            get { return _Methode; }
		}
		/// <summary>
		/// Tipo di Content type per l'intero protocollo
		/// </summary>
		public static string ContentType
		{
            get { return _ContentType; }
		}
		/// <summary>
		/// Protocollo di connessione per il gateway
		/// </summary>
		public static string HttpProtocol
		{
            get { return _HttpProtocol; }
		}
		/// <summary>
		/// Indirizzo del Gateway
		/// </summary>
		public static string HttpBrirenoAddressGateway
		{
            // Built on every read by putting the scheme in front of the shared gateway path, so
            // this and HttpsBrirenoAddressGateway differ only in scheme and a change to
            // _BrirenoAddressGateway affects both.
            get { return HttpProtocol + _BrirenoAddressGateway; }
		}
		/// <summary>
		/// Indirizzo HTTPS del Gateway
		/// </summary>
		public static string HttpsBrirenoAddressGateway
		{
            get { return _HttpsProtocol + _BrirenoAddressGateway; }
		}
		/// <summary>
		/// Codice seriale
		/// </summary>
		public static string SerialCode
		{
            get { return _SerialCode; }
		}
		public static string LinkHomePage
		{
            // Both web links use the HTTPS scheme whatever HttpProtocol holds; LinkSupport appends
            // the support path to the same host.
            get { return _HttpsProtocol + LinkBrireno; }
		}
		public static string LinkSupport
		{
            get { return _HttpsProtocol + LinkBrireno + Support; }
		}
		#endregion
	}
	#endregion
	#region Exception
	/// <summary>
	/// Derives from ApplicationException, so a catch for that type or for Exception also catches
	/// it; Messaggio holds the same text given to the base Message.
	/// </summary>
	public class BrirenoException : ApplicationException
	{
		#region Field
		private string _messaggio;
		private BrirenoError _codice;
		#endregion
		#region Costruttore
		public BrirenoException(string messaggio, BrirenoError codice)
			: base(messaggio)
		{
			_messaggio = messaggio;
			_codice = codice;
		}
		#endregion
		#region Proprieta'
		public string Messaggio
		{
			get { return _messaggio; }
		}
		public BrirenoError Codice
		{
			get { return _codice; }
		}
		#endregion
	}
	#endregion
	#region Oggetto
	/// <summary>
	/// Pairs a sender string with its BrirenoTypeSender kind; the default value has a null mittente
	/// and the enum's zero value as type.
	/// </summary>
	public struct BrirenoSender
	{
        private string _mittente;
        private BrirenoTypeSender _type;
		public string mittente
		{
			get { return _mittente; }
			set { _mittente = value; }
		}
		public BrirenoTypeSender type
		{
			get { return _type; }
			set { _type = value; }
		}
	}
	#endregion
}
