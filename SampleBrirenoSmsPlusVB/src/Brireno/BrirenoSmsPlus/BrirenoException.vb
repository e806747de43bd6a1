Namespace Brireno.BrirenoSmsPlus 

    ''' <summary>
    ''' Carries the gateway code with the Italian text. Messaggio holds the same text as Message.
    ''' Codice can be a number with no BrirenoError name, such as 44 or 0.
    ''' </summary>
    Public Class BrirenoException : Inherits ApplicationException

        Private _messaggio As String
        Private _codice As BrirenoError

        Public Sub New(ByVal messaggio As String, ByVal codice As BrirenoError)
            MyBase.New(messaggio)
            _messaggio = messaggio
            _codice = codice
        End Sub

        Public ReadOnly Property Messaggio() As String
            Get
                Return _messaggio
            End Get
        End Property

        Public ReadOnly Property Codice() As BrirenoError
            Get
                Return _codice
            End Get
        End Property

    End Class

End Namespace
