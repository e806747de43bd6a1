' Stored as Short; values run 1 through 5, with no zero member.
Namespace Brireno.BrirenoSmsPlus

    Public Enum BrirenoTypeSender As Short
        PREDEFINITO = 1
        BRIRENO = 2
        AUTENTICATO = 3
        DA_AUTENTICARE = 4
        ERRATO = 5
    End Enum

End Namespace
