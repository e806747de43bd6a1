Namespace Brireno.BrirenoSmsPlus 

    ''' <summary>
    ''' One outgoing message. The recipient list starts empty, but the setter accepts Nothing. Its
    ''' element type is not enforced by ArrayList. orderid stays Nothing until it is set.
    ''' </summary>
    Public Class BrirenoMessaggio

        Private _listaDestinatari As ArrayList
        Private _mittente As String
        Private _testo As String
        Private _dataora As String
        Private _cid As Integer
        Private _key As String
        Private _orderId() As String

        Public Sub New()
            _listaDestinatari = New ArrayList
        End Sub

        '''<summary>
        '''Proprietà che restituisce o imposta la lista dei destinatario.
        '''</summary>
        Public Property listaDestinatari() As ArrayList
            Get
                Return _listaDestinatari
            End Get
            Set(ByVal Value As ArrayList)
                _listaDestinatari = Value
            End Set
        End Property

        '''<summary>
        '''Proprietà che restituisce o imposta il mittente.
        '''</summary>
        Public Property mittente() As String
            Get
                Return _mittente
            End Get
            Set(ByVal Value As String)
                _mittente = Value
            End Set
        End Property

        '''<summary>
        '''Proprietà che restituisce o imposta il valore della chiave.
        '''</summary>
        Public Property key() As String
            Get
                Return _key
            End Get
            Set(ByVal Value As String)
                _key = Value
            End Set
        End Property

        '''<summary>
        '''Proprietà che restituisce o imposta il testo che conterrà l'sms.
        '''</summary>
        Public Property testo() As String
            Get
                Return _testo
            End Get
            Set(ByVal Value As String)
                _testo = Value
            End Set
        End Property

        '''<summary>
        '''Proprietà che restituisce o imposta il valore della data e ora di invio del messaggio.
        '''</summary>
        Public Property dataora() As String
            Get
                Return _dataora
            End Get
            Set(ByVal Value As String)
                _dataora = Value
            End Set
        End Property

        '''<summary>
        '''Proprietà che resituisce o imposta il parametro utile al chiamate per festire le operazioni in seguito al ricevimento del risultato.
        '''</summary>
        Public Property cid() As Integer
            Get
                Return _cid
            End Get
            Set(ByVal Value As Integer)
                _cid = Value
            End Set
        End Property

        '''<summary>
        '''Proprietà che restituisce o imposta gli identificativi d'ordine.
        '''</summary>
        Public Property orderid() As String()
            Get
                Return _orderId
            End Get
            Set(ByVal Value() As String)
                _orderId = Value
            End Set
        End Property

    End Class

End Namespace
