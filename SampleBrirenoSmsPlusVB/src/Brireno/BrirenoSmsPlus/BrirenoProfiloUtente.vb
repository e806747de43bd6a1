Namespace Brireno.BrirenoSmsPlus

    ''' <summary>
    ''' A Structure, so copies are separate except for ChiaviRicezione. Copying it copies only the
    ''' reference, so both copies share the same array, which is Nothing until set. Credits, expiry
    ''' date and sender lists are kept as strings with no parsing or validation. The Boolean flags
    ''' default to False.
    ''' </summary>
    Public Structure BrirenoProfiloUtente

        ''' <summary>
        ''' Each field backs exactly one property below, and each getter and setter touches only its
        ''' own field, so setting one property never changes another. String fields start as Nothing
        ''' rather than empty text, so reading Length on an unset value throws
        ''' NullReferenceException.
        ''' </summary>
        Private _profilo As String
        Private _CreditoSms As String
        Private _CreditoMms As String
        Private _LicenzaBrirenoOffice As String
        Private _MittentePredefinito As String
        Private _ServizioNotificheUtente As Boolean
        Private _ServizioNotificheServer As Boolean
        Private _ServizioEstero As Boolean
        ''' <summary>
        ''' This field holds a reference, so writing an element through the array returned by
        ''' ChiaviRicezione changes the stored keys without going through the setter.
        ''' </summary>
        Private _ChiaviRicezione() As String
        Private _MittentiBrireno As String
        Private _MittentiDisabilitati As String
        Private _DataScadenzaCredito As String
        Private _ListaMittenti As String

        ''' <summary>
        ''' Because the type is a Structure, setting this or any property on a local copy, such as
        ''' one taken from an ArrayList element or a function result, changes only that copy and not
        ''' the original.
        ''' </summary>
        Public Property profilo() As String
            Get
                Return _profilo
            End Get
            Set(ByVal value As String)
                _profilo = value
            End Set
        End Property

        ''' <summary>
        ''' The credit is kept as text, so combining two credits with &amp; joins them: "10" &amp;
        ''' "5" gives "105", not 15; convert them first to add them.
        ''' </summary>
        Public Property CreditoSms() As String
            Get
                Return _CreditoSms
            End Get
            Set(ByVal value As String)
                _CreditoSms = value
            End Set
        End Property

        Public Property CreditoMms() As String
            Get
                Return _CreditoMms
            End Get
            Set(ByVal value As String)
                _CreditoMms = value
            End Set
        End Property

        Public Property LicenzaBrirenoOffice() As String
            Get
                Return _LicenzaBrirenoOffice
            End Get
            Set(ByVal value As String)
                _LicenzaBrirenoOffice = value
            End Set
        End Property

        Public Property MittentePredefinito() As String
            Get
                Return _MittentePredefinito
            End Get
            Set(ByVal value As String)
                _MittentePredefinito = value
            End Set
        End Property

        Public Property ServizioNotificheUtente() As Boolean
            Get
                Return _ServizioNotificheUtente
            End Get
            Set(ByVal value As Boolean)
                _ServizioNotificheUtente = value
            End Set
        End Property

        Public Property ServizioNotificheServer() As Boolean
            Get
                Return _ServizioNotificheServer
            End Get
            Set(ByVal value As Boolean)
                _ServizioNotificheServer = value
            End Set
        End Property

        Public Property ServizioEstero() As Boolean
            Get
                Return _ServizioEstero
            End Get
            Set(ByVal value As Boolean)
                _ServizioEstero = value
            End Set
        End Property

        Public Property ChiaviRicezione() As String()
            Get
                Return _ChiaviRicezione
            End Get
            Set(ByVal value() As String)
                ' The setter stores the caller's array reference itself, so later changes the
                ' caller makes to that array show through this property.
                _ChiaviRicezione = value
            End Set
        End Property

        Public Property MittentiBrireno() As String
            Get
                Return _MittentiBrireno
            End Get
            Set(ByVal value As String)
                _MittentiBrireno = value
            End Set
        End Property

        Public Property MittentiDisabilitati() As String
            Get
                Return _MittentiDisabilitati
            End Get
            Set(ByVal value As String)
                _MittentiDisabilitati = value
            End Set
        End Property

        ''' <summary>
        ''' Comparing two of these values with &lt; or = compares text, not dates, so "9/1" sorts
        ''' after "10/1".
        ''' </summary>
        Public Property DataScadenzaCredito() As String
            Get
                Return _DataScadenzaCredito
            End Get
            Set(ByVal value As String)
                _DataScadenzaCredito = value
            End Set
        End Property

        Public Property ListaMittenti() As String
            Get
                Return _ListaMittenti
            End Get
            Set(ByVal value As String)
                ' Nothing is stored as given and read back as Nothing, so a caller must check for
                ' it before using the text.
                _ListaMittenti = value
            End Set
        End Property

    End Structure

End Namespace
