Namespace Brireno.BrirenoSmsPlus

    ''' <summary>
    ''' Holds only shared read-only values for the gateway address, request format, allowed
    ''' characters and field separators.
    ''' </summary>
    Public Structure BrirenoConstant

        Private Brireno As String
        Private Const LinkBrireno As String = "www.sms-provider.example"
        Private Const Gateway As String = "sms.sms-provider.example"

        Private Const LinkHome As String = "/index.php"
        Private Const Support As String = "/supporto/index.php"

        Private Const _BrirenoAddressGateway As String = Gateway & "/cgi/volasms_gw_plus2.php"

        Private Const _SerialCode As String = "YOUR_SERIAL_CODE"

        ''' <summary>
        ''' Also used for the proxy address in InvioDatiServer, so the proxy is always addressed
        ''' over http.
        ''' </summary>
        Private Const _HttpProtocol As String = "http://"
        Private Const _HttpsProtocol As String = "https://"

        Private Const _Methode As String = "POST"
        ''' <summary>
        ''' The body sent is form-urlencoded, matching what UrlEncode produces.
        ''' </summary>
        Private Const _ContentType As String = "application/x-www-form-urlencoded"

        ''' <summary>
        ''' A regular-expression character class matching one allowed character. "\]" keeps the
        ''' inner bracket from closing the class. vbLf is the only line-break character listed, so
        ''' CR is not allowed.
        ''' </summary>
        Private Const _CaractOK As String = "[A-Za-z0-9" & vbLf & " !""#$%&'()+,-./:;<=>?@[\]^_`{|}~ÀÁÂÃÄÅÆÇÈÉÊËÌÍÎÏÑÒÓÔÕÖØÙÚÛÜáâãäåæçèéêëìíîïñóôõöøùúûü¡¿£¥¤ß§€]"

        ''' <summary>
        ''' A comma-separated list of 9 characters that count double. The commas are separators, not
        ''' members; the members are [ \ ] ^ { | } ~ €.
        ''' </summary>
        Private Const _CaractDouble As String = "[,\,],^,{,|,},~,€"

        ''' <summary>
        ''' On the send side, fields are separated by tab, phone numbers by comma and groups by
        ''' CRLF. Tab is not in _CaractOK, so it cannot appear inside message text.
        ''' </summary>
        Private Const _SeparatorBlock As String = vbTab
        Private Const _SeparatorPhone As String = ","
        Private Const _SeparatorGroup As String = vbCrLf

        Private Const _SeparatorNotify1 As String = ":"
        Private Const _SeparatorNotify2 As String = ";"

        Private Const _SeparatorSender1 As Char = ","
        Private Const _SeparatorSender2 As Char = ":"

        Private Const _SeparatorRespost1 As Char = vbTab
        Private Const _SeparatorRespost2 As Char = ";"
        Private Const _SeparatorRespost3 As Char = ","

        Private Const _SeparatorProfilo1 As Char = vbTab
        Private Const _SeparatorProfilo2 As Char = ","

        ''' <summary>
        ''' Chr(31) is the ASCII unit separator. It is not in _CaractOK either, so it cannot clash
        ''' with received text.
        ''' </summary>
        Private Const _SeparatorRecive1 As Char = Chr(31)
        Private Const _SeparatorRecive2 As Char = vbTab

        ''' <summary>
        ''' This is a String rather than a Char because CRLF is two characters, so replies must be
        ''' split on the whole string.
        ''' </summary>
        Private Const _SeparatorResNotify1 As String = vbCrLf
        Private Const _SeparatorResNotify2 As Char = vbTab
        Private Const _SeparatorResNotify3 As Char = ";"
        Private Const _SeparatorResNotify4 As Char = ","

        Public Shared ReadOnly Property SeparatorResNotify4() As Char
            Get
                Return _SeparatorResNotify4
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorResNotify3() As Char
            Get
                Return _SeparatorResNotify3
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorResNotify2() As Char
            Get
                Return _SeparatorResNotify2
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorResNotify1() As String
            Get
                Return _SeparatorResNotify1
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorRecive1() As Char
            Get
                Return _SeparatorRecive1
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorRecive2() As Char
            Get
                Return _SeparatorRecive2
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorProfilo1() As Char
            Get
                Return _SeparatorProfilo1
            End Get
        End Property

        '''<summary>
        '''Risponde con il carattere da usare come separatore per gestire la risposta in arrivo. (Blocco separaziene record)
        '''</summary>
        Public Shared ReadOnly Property SeparatorProfilo2() As Char
            Get
                Return _SeparatorProfilo2
            End Get
        End Property

        '''<summary>
        '''Risponde con il carattere da usare come separatore per gestire la risposta in arrivo. (Blocco separaziene record)
        '''</summary>
        Public Shared ReadOnly Property SeparatorRespost1() As Char
            Get
                Return _SeparatorRespost1
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorRespost2() As Char
            Get
                Return _SeparatorRespost2
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorRespost3() As Char
            Get
                Return _SeparatorRespost3
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorSender2() As Char
            Get
                Return _SeparatorSender2
            End Get
        End Property

        Public Shared ReadOnly Property SeparatorSender1() As Char
            Get
                Return _SeparatorSender1
            End Get
        End Property

        '''<summary>
        '''Risponde con il carattere da usare come separatore delle chiavi di notifica
        '''</summary>
        Public Shared ReadOnly Property SeparatorNotify1() As String
            Get
                Return _SeparatorNotify1
            End Get
        End Property

        '''<summary>
        '''Risponde con il carattere da usare come separatore delle chiavi di notifica
        '''</summary>
        Public Shared ReadOnly Property SeparatorNotify2() As String
            Get
                Return _SeparatorNotify2
            End Get
        End Property

        '''<summary>
        '''Risponde con il carattere da usare come separatore tra i gruppi.
        '''</summary>
        Public Shared ReadOnly Property SeparatorGroup() As String
            Get
                Return _SeparatorGroup
            End Get
        End Property

        '''<summary>
        '''Risponde con il carattere da usare come separatore tra i numeri di telefono.
        '''</summary>
        Public Shared ReadOnly Property SeparatorPhone() As String
            Get
                Return _SeparatorPhone
            End Get
        End Property

        '''<summary>
        '''Risponde con il carattere da usare come separatore tra gli elementi da passare per l'invio, verso il server.
        '''</summary>
        Public Shared ReadOnly Property SeparatorBlock() As String
            Get
                Return _SeparatorBlock
            End Get
        End Property

        '''<summary>
        '''Rispone con l'elenco dei caratteri ammessi.
        '''</summary>
        Public Shared ReadOnly Property CaractTextOK() As String
            Get
                Return _CaractOK
            End Get
        End Property

        '''<summary>
        '''Rispone con i caratteri che conteggiano il doppio con la codifica GSM7 caratteri speciali che occupano il USC2
        '''</summary>
        Public Shared ReadOnly Property CaractDouble() As String
            Get
                Return _CaractDouble
            End Get
        End Property

        '''<summary>
        '''Rispone con il metodo di chiamata della richiesta.
        '''</summary>
        Public Shared ReadOnly Property Methode() As String
            Get
                Return _Methode
            End Get
        End Property

        '''<summary>
        '''Rispone con il tipo di chiamata.
        '''</summary>
        Public Shared ReadOnly Property ContentType() As String
            Get
                Return _ContentType
            End Get
        End Property

        '''<summary>
        '''Rispone con la prima parte della stringa di connessione al Web Service di BrirenoSmsPlus.
        '''</summary>
        Public Shared ReadOnly Property HttpProtocol() As String
            Get
                Return _HttpProtocol
            End Get
        End Property

        '''<summary>
        '''Rispone con la prima parte di url del gateway brireno
        '''</summary>
        Public Shared ReadOnly Property HttpBrirenoAddressGateway() As String
            Get
                ' The http and https gateway addresses differ only in the protocol prefix.
                Return HttpProtocol & _BrirenoAddressGateway
            End Get
        End Property

        '''<summary>
        '''Rispone con la prima parte di url SSL del gateway brireno
        '''</summary>
        Public Shared ReadOnly Property HttpsBrirenoAddressGateway() As String
            Get
                Return _HttpsProtocol & _BrirenoAddressGateway
            End Get
        End Property

        '''<summary>
        '''Rispone con la prima parte di url del sito
        '''</summary>
        Public Shared ReadOnly Property LinkHomePage() As String
            Get
                ' Site links are always built with https.
                Return _HttpsProtocol & LinkBrireno
            End Get
        End Property

        '''<summary>
        '''Rispone con la prima parte di url del Web Suppot relativo a Brireno.
        '''</summary>
        Public Shared ReadOnly Property LinkSupport() As String
            Get
                Return _HttpsProtocol & LinkBrireno & Support
            End Get
        End Property

        '''<summary>
        '''Rispone con lìidentificativo seriale di BrirenoSmsPlus.
        '''</summary>
        Public Shared ReadOnly Property SerialCode() As String
            Get
                Return _SerialCode
            End Get
        End Property

    End Structure

End Namespace
