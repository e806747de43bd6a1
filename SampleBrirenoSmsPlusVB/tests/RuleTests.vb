Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus

''' <summary>The rules and error paths that the jobs rest on.</summary>
Public Class RuleTests

    <Fact>
    Sub WrongCredentialsGiveError99()
        Dim e = Assert.Throws(Of BrirenoException)(Sub() Client("demo", "sbagliata").GetCreditSMS())
        ' The wrong password is reported on the first remote call as an exception carrying this
        ' code, not as a False result.
        Assert.Equal(BrirenoError.VOLASMSPLUS_ERROR_AUTHENTICATION, e.Codice)
    End Sub

    <Fact>
    Sub TooLittleCreditRefusesTheWholeSend()
        Dim sms = Client("scarso", "scarso123")
        ' The account has a credit of 1 and this message has two recipients.
        sms.AddMessageToSend(New String() {"3281111111", "3282222222"}, "Ciao", "Scarso")
        Dim e = Assert.Throws(Of BrirenoException)(Sub() sms.SendMessageToSend())
        Assert.Equal(BrirenoError.VOLASMSPLUS_ERROR_CREDIT, e.Codice)
        ' After the refusal the credit is still 1, so no part of the send was charged.
        Assert.Equal("1", sms.GetCreditSMS())
    End Sub

    <Fact>
    Sub AWrongNumberSenderOrTextIsMarkedAndLeftOutOfTheSend()
        Dim sms = Client()
        Dim before = CInt(sms.GetCreditSMS())
        Dim numbers = sms.AddMessageToSend(New String() {"abc", "3281111111"}, "Ciao", "InfoShop")
        Dim sender = sms.AddMessageToSend("3282222222", "Ciao", "UnMittenteTroppoLungo")
        Dim text = sms.AddMessageToSend("3283333333", New String("x"c, 161), "InfoShop")
        ' These statuses are set by AddMessageToSend itself, before any send: an unreadable
        ' number, an over-long sender and a 161-character text are each marked at once.
        Assert.Equal(BrirenoMsdnStatus.MSDN_ERRPHONEGSM, Recipient(numbers, 0).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_INLIST, Recipient(numbers, 1).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_ERRSENDER, Recipient(sender).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_ERRTEXT, Recipient(text).status)

        Assert.True(sms.SendMessageToSend())
        ' Only the one valid recipient is charged. The marked ones are skipped and keep their
        ' status after the send.
        Assert.Equal(before - 1, CInt(sms.GetCreditSMS()))
        Assert.Equal(BrirenoMsdnStatus.MSDN_ERRPHONEGSM, Recipient(numbers, 0).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_SENT, Recipient(numbers, 1).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_ERRSENDER, Recipient(sender).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_ERRTEXT, Recipient(text).status)
    End Sub

    <Fact>
    Sub ARecipientTheGatewayRefusesIsMarkedAsSo()
        Dim sms = Client()
        Dim message = sms.AddMessageToSend(New String() {"+44 7911 123456", "3281111111"}, "Ciao", "InfoShop")
        ' A recipient refused by the gateway does not fail the whole send. SendMessageToSend still
        ' returns True and the other recipient is sent.
        Assert.True(sms.SendMessageToSend())
        Assert.Equal(BrirenoMsdnStatus.MSDN_ERRGATEWAY, Recipient(message, 0).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_SENT, Recipient(message, 1).status)
    End Sub

    <Fact>
    Sub StatusOfAFailedAndOfAnUnknownOrder()
        Dim sms = Client()
        Dim sent = sms.AddMessageToSend("3339999999", "Ciao", "InfoShop")
        sms.SendMessageToSend()
        Dim failed = sms.AddMessageToNotify(sent.orderid(0))
        Dim unknown = sms.AddMessageToNotify("999")
        Assert.True(sms.GetStatusNotify())
        Assert.Equal("+393339999999", Recipient(failed).gsm)
        ' A failed delivery carries both an operator error status and a reason code.
        Assert.Equal(BrirenoMsdnStatus.MSDN_ERROPERATOR, Recipient(failed).status)
        Assert.Equal(BrirenoMsdnReasonCode.REASONCODE_SIM_FULL, Recipient(failed).reasoncode)
        ' An unknown order ID still yields one recipient entry. That entry stays MSDN_INLIST, and
        ' GetStatusNotify still returns True.
        Assert.Equal(1, unknown.listaDestinatari.Count)
        Assert.Equal(BrirenoMsdnStatus.MSDN_INLIST, Recipient(unknown).status)
    End Sub

    <Fact>
    Sub AutomaticProxyTakesTheSystemProxy()
        Dim systemProxy = System.Net.WebRequest.DefaultWebProxy
        ' With AutomaticProxy set, the client takes WebRequest.DefaultWebProxy. Pointing it at a
        ' local port that does not answer makes the call fail with the network error code.
        System.Net.WebRequest.DefaultWebProxy = New System.Net.WebProxy("http://127.0.0.1:9")
        Try
            Dim e = Assert.Throws(Of BrirenoException)(Sub() Client().GetCreditSMS())
            Assert.Equal(BrirenoError.VOLASMSPLUS_ERROR_NETWORK, e.Codice)
        Finally
            ' The process-wide proxy is restored even when the assertion fails. Because tests run
            ' one at a time, no other test sees the swapped proxy.
            System.Net.WebRequest.DefaultWebProxy = systemProxy
        End Try
    End Sub

    <Fact>
    Sub AnEmptyInboxGivesNothingAndAnUnknownKeyError93()
        Dim sms = Client()
        Assert.Equal(0, sms.CheckIncomingMessages("PROMO"))
        ' An empty inbox returns Nothing rather than an empty list, so callers must check for
        ' Nothing before reading Count.
        Assert.Null(sms.GetIncomingMessages("PROMO"))
        Dim e = Assert.Throws(Of BrirenoException)(Sub() sms.GetIncomingMessages("NESSUNA"))
        Assert.Equal(BrirenoError.VOLASMSPLUS_ERROR_AUTORESPONDER, e.Codice)
    End Sub

    <Fact>
    Sub NumberSenderOutcomesAndAWrongPin()
        Dim sms = Client()
        ' AddSenderGsm returns -1 for text that is not a number, 1 for a number added directly and
        ' 0 for a number that was sent a PIN.
        Assert.Equal(-1, sms.AddSenderGsm("negozio"))
        Assert.Equal(1, sms.AddSenderGsm("3401112223"))
        Assert.Equal(0, sms.AddSenderGsm("3406667778"))
        Dim e = Assert.Throws(Of BrirenoException)(Sub() sms.AuthenticateSender("3406667778", "abc"))
        Assert.Equal(BrirenoError.VOLASMSPLUS_ERROR_SENDER_PINCODE, e.Codice)
        ' A wrong PIN throws, and the sender stays DA_AUTENTICARE, so it can still be
        ' authenticated later.
        Assert.Equal(BrirenoTypeSender.DA_AUTENTICARE, Senders(sms)("00393406667778"))
    End Sub

    <Fact>
    Sub NumbersKeepTheirCountryCodeAndNationalOnesTakeTheInstancesDefault()
        ' A number with its own country code keeps that code, and only its spaces are removed.
        Assert.Equal("+381641234567", Recipient(Client().AddMessageToSend("+381 64 1234567", "Ciao", "InfoShop")).gsm)
        Dim swiss = Client()
        ' DefaultCountry applies only to this instance. The next client, built fresh, still
        ' prefixes "+39" to the same national number.
        swiss.DefaultCountry = "+41"
        Assert.Equal("+41791234567", Recipient(swiss.AddMessageToSend("791234567", "Ciao", "InfoShop")).gsm)
        Assert.Equal("+39791234567", Recipient(Client().AddMessageToSend("791234567", "Ciao", "InfoShop")).gsm)
    End Sub

End Class
