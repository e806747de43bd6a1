' Values start at 1, so a field of this type left unset holds 0, which names no member.
Namespace Brireno.BrirenoSmsPlus

#Region "Enumerazioni"

    Public Enum BrirenoMsdnReasonCode
        REASONCODE_OK = 1
        REASONCODE_UNKNOW = 2
        REASONCODE_LOK_OPERATOR = 3
        REASONCODE_ERROR_DELIVERY = 4
        REASONCODE_LOK_USER = 5
        REASONCODE_SIM_FULL = 6
        REASONCODE_ERROR_OPERATOR = 7
    End Enum
#End Region

End Namespace
