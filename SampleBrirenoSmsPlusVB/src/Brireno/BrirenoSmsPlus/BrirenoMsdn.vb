' Holds one phone number's delivery state within a message: its status, a reason code, and the
' time of that status as text.
Namespace Brireno.BrirenoSmsPlus

    Public Class BrirenoMsdn

        ''' <summary>
        ''' Both constructors start from this status, because the field initializer runs before
        ''' either constructor body.
        ''' </summary>
        Private _status As BrirenoMsdnStatus = BrirenoMsdnStatus.MSDN_INLIST
        Private _gsm As String
        Private _reasoncode As BrirenoMsdnReasonCode
        Private _datatimestatus As String

        ''' <summary>
        ''' Starts with an OK reason and an empty time string.
        ''' </summary>
        Public Sub New()
            _datatimestatus = ""
            _reasoncode = BrirenoMsdnReasonCode.REASONCODE_OK
        End Sub

        ''' <summary>
        ''' Sets only the number, so reasoncode stays 0, which names no BrirenoMsdnReasonCode
        ''' member, and datatimestatus stays Nothing rather than empty.
        ''' </summary>
        Public Sub New(ByVal gsm As String)
            _gsm = gsm
        End Sub

        Public Property gsm() As String
            Get
                Return _gsm
            End Get
            Set(ByVal Value As String)
                _gsm = Value
            End Set
        End Property

        '''<summary>
        '''Restituisce lo stato corrente del numero di cellulare inserito in lista messaggi.
        '''</summary>
        Public Property status() As BrirenoMsdnStatus
            Get
                Return _status
            End Get
            Set(ByVal Value As BrirenoMsdnStatus)
                _status = Value
            End Set
        End Property

        Public Property reasoncode() As BrirenoMsdnReasonCode
            Get
                Return _reasoncode
            End Get
            Set(ByVal Value As BrirenoMsdnReasonCode)
                _reasoncode = Value
            End Set
        End Property

        ''' <summary>
        ''' Kept as plain text, so no date format is checked here.
        ''' </summary>
        Public Property datatimestatus() As String
            Get
                Return _datatimestatus
            End Get
            Set(ByVal Value As String)
                _datatimestatus = Value
            End Set
        End Property

    End Class

End Namespace
