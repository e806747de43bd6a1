Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus

''' <summary>One test for each job that the forms offer.</summary>
Public Class JobTests

    <Fact>
    Sub Credit()
        ' The account read here is the one whose whole send is refused for lack of credit in the
        ' rule tests, so its credit of "1" is unchanged by any other test.
        Assert.Equal("1", Client("scarso", "scarso123").GetCreditSMS())
        ' This client never assigns VapCode, unlike the Client helper, and must still read the
        ' same credit.
        Dim noVapCode As New BrirenoSmsPlus() With {.UserName = "scarso", .Password = "scarso123", .AutomaticProxy = True, .EncryptSSL = True}
        Assert.Equal("1", noVapCode.GetCreditSMS())
    End Sub

    <Fact>
    Sub ProfileAndItsReceivingKeys()
        ' Each profile field is compared with the data the test gateway holds for the demo
        ' account.
        Dim profile As BrirenoProfiloUtente = Client().GetProfile()
        Assert.Equal("Business", profile.profilo)
        Assert.Equal("InfoShop", profile.MittentePredefinito)
        Assert.False(profile.ServizioEstero)
        ' xUnit compares the two arrays element by element, so the receiving keys must come back
        ' in this order.
        Assert.Equal(New String() {"INFO", "PROMO"}, profile.ChiaviRicezione)
    End Sub

    <Fact>
    Sub SendAnSmsToTwoRecipients()
        Dim sms = Client()
        Dim before = CInt(sms.GetCreditSMS())
        ' The draft is queued first at index 0, so the RemoveMessageToSend(0) call below drops it
        ' and only the two-recipient message is sent.
        sms.AddMessageToSend("3283333333", "Bozza", "InfoShop")
        ' One number has inner spaces and one a plus prefix. The text carries a comma, a percent
        ' sign and an accented letter, so all of these must pass unchanged.
        Dim message = sms.AddMessageToSend(New String() {"328 1111111", "+39 328 2222222"}, "Saldi: 20% di sconto, è qui!", "InfoShop", Now)
        Assert.True(sms.RemoveMessageToSend(0))
        Assert.True(sms.SendMessageToSend())
        Assert.Equal(BrirenoMsdnStatus.MSDN_SENT, Recipient(message, 0).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_SENT, Recipient(message, 1).status)
        Assert.NotEqual("0", message.orderid(0))
        ' The credit falls by one per sent recipient: two recipients, two credits, while the
        ' removed draft costs nothing.
        Assert.Equal(before - 2, CInt(sms.GetCreditSMS()))
    End Sub

    <Fact>
    Sub DeliveryStatusOfAnOrder()
        Dim sms = Client()
        Dim sent = sms.AddMessageToSend(New String() {"3281111111", "3282222222"}, "Ciao", "InfoShop")
        sms.SendMessageToSend()
        ' The order ID comes from the message just sent. The returned message is filled by
        ' GetStatusNotify with one entry per recipient of that order.
        Dim order = sms.AddMessageToNotify(sent.orderid(0))
        Assert.True(sms.GetStatusNotify())
        Assert.Equal(2, order.listaDestinatari.Count)
        ' The number was given as "3282222222" and comes back with "+39" in front.
        Assert.Equal("+393282222222", Recipient(order, 1).gsm)
        Assert.Equal(BrirenoMsdnStatus.MSDN_DELIVERED, Recipient(order, 0).status)
        Assert.Equal(BrirenoMsdnStatus.MSDN_DELIVERED, Recipient(order, 1).status)
    End Sub

    <Fact>
    Sub ReadAndSetAnAutoResponder()
        Dim sms = Client()
        Assert.Equal("Grazie, la richiamiamo al più presto.", sms.GetAutoResponder("INFO"))
        Assert.True(sms.SetAutoResponder("PROMO", "Sconto del 10%: è di 5 € fino a domenica"))
        Assert.Equal("Sconto del 10%: è di 5 € fino a domenica", sms.GetAutoResponder("PROMO"))
        Assert.True(sms.SetAutoResponder("PROMO", "È chiuso"))
        Assert.Equal("È chiuso", sms.GetAutoResponder("PROMO"))
        ' An empty text is accepted and read back as empty, after texts with the euro sign and
        ' accented letters survived the round trip unchanged.
        Assert.True(sms.SetAutoResponder("PROMO", ""))
        Assert.Equal("", sms.GetAutoResponder("PROMO"))
    End Sub

    <Fact>
    Sub CountReadAndMarkReadIncomingSms()
        Dim sms = Client()
        Assert.Equal(2, sms.CheckIncomingMessages("INFO"))
        Dim inbox = sms.GetIncomingMessages("INFO")
        Assert.Equal(2, inbox.Count)
        ' The inbox is indexed from 0, so index 1 is the second of the two messages counted above.
        Dim last = DirectCast(inbox(1), BrirenoMessaggio)
        Assert.Equal("+393477654321", last.mittente)
        Assert.Equal("Il prezzo è 15 €?", last.testo)
        Assert.Equal("2026/12/14 18:05", last.dataora)
        Assert.Equal("INFO", last.key)
        Assert.True(sms.DelIncomingMessages("INFO"))
        ' Deleting the messages under a key brings that key's count back to 0.
        Assert.Equal(0, sms.CheckIncomingMessages("INFO"))
    End Sub

    <Fact>
    Sub ListSenders()
        Dim list = Senders(Client())
        Assert.Equal(BrirenoTypeSender.PREDEFINITO, list("InfoShop"))
        Assert.Equal(BrirenoTypeSender.BRIRENO, list("SMSGATE"))
        ' Number senders are listed in the "0039" form, not the "+39" form used for recipients.
        Assert.Equal(BrirenoTypeSender.AUTENTICATO, list("00393471234567"))
    End Sub

    <Fact>
    Sub AddANameSender()
        Dim sms = Client()
        Assert.True(sms.AddSender("Negozio"))
        Assert.Equal(BrirenoTypeSender.AUTENTICATO, Senders(sms)("Negozio"))
        ' A phone number given to AddSender is refused with a library error. Numbers have to go
        ' through AddSenderGsm instead.
        Dim e = Assert.Throws(Of BrirenoException)(Sub() sms.AddSender("+39 340 5556667"))
        Assert.Equal(BrirenoError.VOLASMSPLUS_ERROR_SENDER_AUTH, e.Codice)
    End Sub

    <Fact>
    Sub AddANumberSenderAndAuthenticateItWithItsPin()
        Dim sms = Client()
        Assert.Equal(0, sms.AddSenderGsm("340 5556667"))
        ' The new number starts as DA_AUTENTICARE until its PIN is confirmed.
        Assert.Equal(BrirenoTypeSender.DA_AUTENTICARE, Senders(sms)("00393405556667"))
        ' The number is authenticated in its national form, while LastPin searches the log for the
        ' "0039" form that the sender list shows.
        Assert.True(sms.AuthenticateSender("3405556667", LastPin("00393405556667")))
        Assert.Equal(BrirenoTypeSender.AUTENTICATO, Senders(sms)("00393405556667"))
    End Sub

    <Fact>
    Sub RemoveASender()
        Dim sms = Client()
        Assert.True(sms.RemoveSender("ShopNews"))
        Assert.False(Senders(sms).ContainsKey("ShopNews"))
    End Sub

End Class
