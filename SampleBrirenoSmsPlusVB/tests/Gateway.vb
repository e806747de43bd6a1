Imports System.IO
Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus

' The tests share the accounts of the gateway stand-in, so they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Clients set up as the forms set them up, talking to the gateway stand-in that
''' stubs/start-gateway.sh starts with the accounts of stubs/gateway-data.json.
''' </summary>
Module Gateway

    Function Client(Optional ByVal user As String = "demo", Optional ByVal password As String = "demo1234") As BrirenoSmsPlus
        Dim sms As New BrirenoSmsPlus()
        sms.UserName = user
        sms.Password = password
        sms.VapCode = ""
        sms.AutomaticProxy = True
        sms.EncryptSSL = True
        Return sms
    End Function

    Function Recipient(ByVal message As BrirenoMessaggio, Optional ByVal index As Integer = 0) As BrirenoMsdn
        Return DirectCast(message.listaDestinatari(index), BrirenoMsdn)
    End Function

    Function Senders(ByVal sms As BrirenoSmsPlus) As Dictionary(Of String, BrirenoTypeSender)
        Assert.True(sms.GetListSender())
        Dim list As New Dictionary(Of String, BrirenoTypeSender)
        For Each sender As BrirenoSender In sms.ListSender
            list(sender.mittente) = sender.type
        Next
        Return list
    End Function

    ''' <summary>The PIN that the stand-in last "sent" by SMS to a number, read from its log.</summary>
    Function LastPin(ByVal number As String) As String
        Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(folder.FullName, "stubs", "gateway.log"))
            folder = folder.Parent
        End While
        Dim pin As String = Nothing
        For Each line As String In File.ReadAllLines(Path.Combine(folder.FullName, "stubs", "gateway.log"))
            If line.StartsWith("PIN ") AndAlso line.Contains(" to " & number & " ") Then pin = line.Split(" "c)(1)
        Next
        Return pin
    End Function

End Module
