Namespace Brireno.BrirenoSmsPlus

    ''' <summary>
    ''' As a Structure it is copied by value, so editing a copy taken from a list does not change
    ''' the stored item. type defaults to 0, which is not an BrirenoTypeSender member.
    ''' </summary>
    Public Structure BrirenoSender
        Private _mittente As String
        Private _type As BrirenoTypeSender
        Public Property mittente() As String
            Get
                Return _mittente
            End Get
            Set(ByVal value As String)
                _mittente = value
            End Set
        End Property
        Public Property type() As BrirenoTypeSender
            Get
                Return _type
            End Get
            Set(ByVal value As BrirenoTypeSender)
                _type = value
            End Set
        End Property

    End Structure

End Namespace
