' MSDN_INLIST is zero, so an unset field reads as it; the error members are all negative.
Namespace Brireno.BrirenoSmsPlus

#Region "Enumerazioni"

    Public Enum BrirenoMsdnStatus
        MSDN_INLIST = 0
        MSDN_SENT = 1
        MSDN_SMSC = 2
        MSDN_DELIVERED = 3
        MSDN_ERROPERATOR = 4

        MSDN_ERRTEXT = -1
        MSDN_ERRSENDER = -2
        MSDN_ERRDATETIME = -3
        MSDN_ERRPHONEGSM = -4
        MSDN_ERRGATEWAY = -5
    End Enum

#End Region

End Namespace
