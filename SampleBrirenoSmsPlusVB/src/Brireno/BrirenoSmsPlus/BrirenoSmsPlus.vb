Option Explicit On

Imports System
Imports System.Text
Imports System.Timers
Imports System.Web
Imports system.net.sockets
Imports system.text.regularexpressions
Imports Sample_BrirenoSmsPlus_VB.Brireno.BrirenoSmsPlus


Namespace Brireno.BrirenoSmsPlus

    ''' <summary>
    ''' Client for a remote SMS service. Every request is built as a form-style string that starts
    ''' with a CMD number and the hashed credentials. The string goes to
    ''' BrirenoUtility.InvioDatiServer, and its reply passes through BrirenoUtility.GestioneRisposta
    ''' before parsing. Outgoing messages are staged in _MessageListToSend and sent in one batch.
    ''' Delivery queries are staged in _MessageListToNotify. The sender cache _ListSender is filled
    ''' only by GetListSender and emptied by every call that changes senders.
    ''' </summary>
    Public Class BrirenoSmsPlus

        ''' <summary>
        ''' Initial capacity of both message lists. It also acts as a limit: AddMessageToSend marks
        ''' recipients with an error status once the send list holds this many messages, and
        ''' AddMessageToNotify refuses new entries.
        ''' </summary>
        Private Const MAX_DIM_ARRAY = 1000
        ''' <summary>
        ''' Used only as the initial capacity of _ListSender. ArrayList grows past its capacity, so
        ''' this sets no limit.
        ''' </summary>
        Private Const MAX_DIM_ARRAY_SENDER = 30

        ''' <summary>
        ''' Never sent as plain text. Each request carries BrirenoUtility.MD5Encode of it,
        ''' URL-encoded, as the UID parameter. _Password travels the same way as PWD.
        ''' </summary>
        Private _UserName As String
        Private _Password As String
        ''' <summary>
        ''' Read only by SendMessageToSend, which sends NOTIFY=1 or NOTIFY=0.
        ''' </summary>
        Private _Notify As Boolean
        Private _LongMessage As Boolean

        ''' <summary>
        ''' Passed to every InvioDatiServer call together with the proxy settings below, so all
        ''' requests share one connection setup.
        ''' </summary>
        Private _EncryptSSL As Boolean

        Private _AutomaticProxy As Boolean
        Private _ProxyHost As String
        Private _ProxyPort As String
        Private _ProxyUsername As String
        Private _ProxyPassword As String
        ''' <summary>
        ''' Starts empty, so most commands leave out the VCODE parameter until a code is set.
        ''' GetProfile is the one command that always appends it, even when empty.
        ''' </summary>
        Private _VapCode As String = ""

        ''' <summary>
        ''' Position matters here. Each staged message's cid equals its index in this list, and
        ''' SendMessageToSend's reply is matched back by that index.
        ''' </summary>
        Private _MessageListToSend As New ArrayList(MAX_DIM_ARRAY)
        Private _MessageListToNotify As New ArrayList(MAX_DIM_ARRAY)

        ''' <summary>
        ''' Holds BrirenoSender objects parsed by GetListSender. Every sender-changing call clears
        ''' it, so it holds only the result of the last listing.
        ''' </summary>
        Private _ListSender As New ArrayList(MAX_DIM_ARRAY_SENDER)

        Property UserName() As String
            Get
                Return _UserName
            End Get
            Set(ByVal Value As String)
                _UserName = Value
            End Set
        End Property

        Property Password() As String
            Get
                Return _Password
            End Get
            Set(ByVal Value As String)
                _Password = Value
            End Set
        End Property

        Property Notify() As Boolean
            Get
                Return _Notify
            End Get
            Set(ByVal Value As Boolean)
                _Notify = Value
            End Set
        End Property

        Property LongMessage() As Boolean
            Get
                Return _LongMessage
            End Get
            Set(ByVal Value As Boolean)
                _LongMessage = Value
            End Set
        End Property

        Property AutomaticProxy() As Boolean
            Get
                Return _AutomaticProxy
            End Get
            Set(ByVal Value As Boolean)
                _AutomaticProxy = Value
            End Set
        End Property

        Property EncryptSSL() As Boolean
            Get
                Return _EncryptSSL
            End Get
            Set(ByVal Value As Boolean)
                _EncryptSSL = Value
            End Set
        End Property

        Property ProxyHost() As String
            Get
                Return _ProxyHost
            End Get
            Set(ByVal Value As String)
                _ProxyHost = Value
            End Set
        End Property

        Property ProxyPort() As String
            Get
                Return _ProxyPort
            End Get
            Set(ByVal Value As String)
                _ProxyPort = Value
            End Set
        End Property

        Property ProxyUsername() As String
            Get
                Return _ProxyUsername
            End Get
            Set(ByVal Value As String)
                _ProxyUsername = Value
            End Set
        End Property

        Property ProxyPassword() As String
            Get
                Return _ProxyPassword
            End Get
            Set(ByVal Value As String)
                _ProxyPassword = Value
            End Set
        End Property

        ''' <summary>
        ''' When True, SendMessageToSend and GetIncomingMessages send TEST=1 instead of TEST=0.
        ''' </summary>
        Private _TestMode As Boolean = False
        Property TestMode() As Boolean
            Get
                Return _TestMode
            End Get
            Set(ByVal Value As Boolean)
                _TestMode = Value
            End Set
        End Property

        Property VapCode() As String
            Get
                Return _VapCode
            End Get
            Set(ByVal Value As String)
                ' Rejects codes longer than 10 characters or containing a space before anything is
                ' stored. A rejected value leaves the previous code in place. A Nothing value
                ' fails on .Length and surfaces as a NullReferenceException, not a
                ' BrirenoException.
                If (Value.Length > 10) OrElse (Value.Contains(" ")) Then
                    Throw New BrirenoException("Il codice VAPCODE è errato.", BrirenoError.VOLASMSPLUS_ERROR_VAPCODE)
                End If
                ' Trim removes only other whitespace here, such as tabs or line breaks, because
                ' spaces were already refused.
                _VapCode = Value.Trim
            End Set
        End Property

        Private _DefaultCountry As String = "+39"
        ''' <summary>
        ''' Prefisso internazionale usato come default durante la verifica dei numeri di telefono
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>Default value +39</remarks>
        Property DefaultCountry() As String
            Get
                Return _DefaultCountry
            End Get
            Set(ByVal Value As String)
                _DefaultCountry = Value
            End Set
        End Property

        ''' <summary>
        ''' Sends a profile request and splits the reply into thirteen positional fields. Indexes 0
        ''' to 12 are all read, so a shorter reply raises IndexOutOfRangeException, which the
        ''' generic catch wraps.
        ''' </summary>
        Public Function GetProfile() As BrirenoProfiloUtente
            Dim sRisposta As String = ""

            Try
                ' Unlike the other commands, VCODE is always present here, even when _VapCode is
                ' empty.
                Dim SendData As String = "CMD=18&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode & _
                "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                ' Fields 5, 6 and 7 are flags. Only the exact value "S" means True, so "s" or any
                ' other text gives False.
                Dim sArr As String() = sRisposta.Split(BrirenoConstant.SeparatorProfilo1)
                Dim Profilo As New BrirenoProfiloUtente
                Profilo.profilo = sArr(0)
                Profilo.CreditoSms = sArr(1)
                Profilo.CreditoMms = sArr(2)
                Profilo.LicenzaBrirenoOffice = sArr(3)
                Profilo.MittentePredefinito = sArr(4)
                If sArr(5) = "S" Then
                    Profilo.ServizioNotificheUtente = True
                Else
                    Profilo.ServizioNotificheUtente = False
                End If
                If sArr(6) = "S" Then
                    Profilo.ServizioNotificheServer = True
                Else
                    Profilo.ServizioNotificheServer = False
                End If
                If sArr(7) = "S" Then
                    Profilo.ServizioEstero = True
                Else
                    Profilo.ServizioEstero = False
                End If
                ' Field 8 is a list of keys joined by SeparatorProfilo2. An empty field, or "null"
                ' in any letter case, becomes a zero-length array instead of an array holding one
                ' empty or "null" string.
                If sArr(8).Length > 0 AndAlso sArr(8).ToUpper <> "null".ToUpper Then
                    Profilo.ChiaviRicezione = sArr(8).Split(BrirenoConstant.SeparatorProfilo2)
                Else
                    Profilo.ChiaviRicezione = New String(-1) {}
                End If
                ' Fields 9 to 12 are copied as raw strings without further parsing.
                Profilo.MittentiBrireno = sArr(9)
                Profilo.MittentiDisabilitati = sArr(10)
                Profilo.DataScadenzaCredito = sArr(11)
                Profilo.ListaMittenti = sArr(12)
                Return Profilo
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore grave durante la connessione al servizio SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try

        End Function

        ''' <summary>
        ''' Returns the reply text after GestioneRisposta unchanged. No parsing into a number is
        ''' done, so callers get whatever string the service sends.
        ''' </summary>
        Public Function GetCreditSMS() As String
            Dim sRisposta As String = ""
            Try
                Dim SendData As String = "CMD=1&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                Return sRisposta
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore grave durante la connessione al servizio SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function


        Property MessageListToSend() As ArrayList
            Get
                Return _MessageListToSend
            End Get
            Set(ByVal Value As ArrayList)
                _MessageListToSend = Value
            End Set
        End Property

        ''' <summary>
        ''' Convenience overloads all end in the array form. DateTime.MinValue stands for "no date"
        ''' and is written out as the all-zero date string.
        ''' </summary>
        Function AddMessageToSend(ByVal Gsm As String, ByVal Testo As String, ByVal Mittente As String) As BrirenoMessaggio
            Return AddMessageToSend(Gsm, Testo, Mittente, DateTime.MinValue)
        End Function

        Function AddMessageToSend(ByVal Gsm As String, ByVal Testo As String, ByVal Mittente As String, ByVal DataOra As DateTime) As BrirenoMessaggio
            ' Wraps the single number in a one-element array so validation and staging have a
            ' single code path.
            Dim arrgsm(0) As String
            arrgsm(0) = Gsm
            Return AddMessageToSend(arrgsm, Testo, Mittente, DataOra)
        End Function

        Function AddMessageToSend(ByVal Gsm As String(), ByVal Testo As String, ByVal Mittente As String) As BrirenoMessaggio
            Return AddMessageToSend(Gsm, Testo, Mittente, DateTime.MinValue)
        End Function

        ''' <summary>
        ''' Validates one message and stages it in _MessageListToSend; nothing is sent here. Every
        ''' check only downgrades res, so the message is always appended, even when invalid. Its
        ''' recipients carry the error status, and SendMessageToSend leaves them out of the request.
        ''' </summary>
        Function AddMessageToSend(ByVal Gsm As String(), ByVal Testo As String, ByVal Mittente As String, ByVal DataOra As DateTime) As BrirenoMessaggio
            Try
                ' Starts every recipient as MSDN_INLIST. Each failing check below overwrites this
                ' with its own error, so when several checks fail the last one wins. For example,
                ' bad text plus a 16-character sender ends as MSDN_ERRSENDER.
                Dim res As BrirenoMsdnStatus = BrirenoMsdnStatus.MSDN_INLIST

                Dim ss As String
                ' Windows line breaks become a single LF before the length count, so CR+LF is
                ' counted once. The stored text is also the LF version.
                Dim newTesto As String = Testo.Replace(vbCrLf, vbLf)

                'carattere che deve essere espresso esattamente
                ss = BrirenoConstant.CaractTextOK
                ' The pattern from CaractTextOK is matched against the text as given, before the
                ' line-break conversion. Any text that the pattern fails to match marks the
                ' message MSDN_ERRTEXT.
                Dim objRegex As New Regex(ss)
                Dim objMatch As Match = objRegex.Match(Testo)
                If (Not objMatch.Success) Then
                    res = BrirenoMsdnStatus.MSDN_ERRTEXT
                End If

                'carattere speciale
                ss = newTesto
                ' Each character listed in CaractDouble, comma-separated, is replaced by two
                ' placeholder characters, so it counts twice toward the limit. For example, 159
                ' ordinary characters plus one listed character count as 161 and fail the 160
                ' limit.
                For Each sp As String In BrirenoConstant.CaractDouble.Split(","c)
                    ss = ss.Replace(sp, "xx")
                Next
                ' The limit is 1440 counted characters with LongMessage, otherwise 160.
                If LongMessage Then
                    If (ss.Length > 1440) Then
                        res = BrirenoMsdnStatus.MSDN_ERRTEXT
                    End If
                Else
                    If (ss.Length > 160) Then
                        res = BrirenoMsdnStatus.MSDN_ERRTEXT
                    End If
                End If

                ' The sender must be 1 to 15 characters; its content is not otherwise checked. A
                ' Nothing sender fails on .Length and ends in the generic BrirenoException.
                Dim s_sender As String = Mittente
                If (s_sender.Length < 1 OrElse s_sender.Length > 15) Then
                    res = BrirenoMsdnStatus.MSDN_ERRSENDER
                End If

                Dim data As String = ""
                ' MaxValue is treated like MinValue, so both give the all-zero date. Any other
                ' date is sent as date and hour:minute joined by SeparatorBlock, for example
                ' 2-digit month and day then HH:mm.
                If DataOra = DateTime.MinValue OrElse DataOra = DateTime.MaxValue Then
                    data = "0000-00-00" & BrirenoConstant.SeparatorBlock & "00:00"
                Else
                    data = DataOra.ToString("yyyy-MM-dd") & BrirenoConstant.SeparatorBlock & DataOra.ToString("HH:mm")
                End If
                ' In .NET custom formats, ":" is the culture's time separator, so some cultures
                ' print HH.mm. Replacing "." restores the colon the service expects.
                data = data.Replace(".", ":")

                ' A full list does not stop the add. The new message's valid recipients get
                ' MSDN_ERRDATETIME instead, so they are not transmitted, and the list still grows
                ' by one.
                If _MessageListToSend.Count >= MAX_DIM_ARRAY Then
                    res = BrirenoMsdnStatus.MSDN_ERRDATETIME
                End If

                Dim msg As BrirenoMessaggio
                msg = New BrirenoMessaggio
                ' Numbers that CheckGSMNumber cannot normalize (empty result) always get
                ' MSDN_ERRPHONEGSM, whatever res is. Valid numbers take res. An empty Gsm array
                ' gives a message with no recipients.
                For g As Integer = 0 To Gsm.Length - 1
                    Dim msdn As New BrirenoMsdn
                    ' Normalizes to the plus-country format, using _DefaultCountry for numbers
                    ' given without an international prefix.
                    msdn.gsm = BrirenoCheckGsm.CheckGSMNumber(Gsm(g), BrirenoCheckGsm.FormatGsm.PLUS_COUNTRY_MSDN, _DefaultCountry)
                    If msdn.gsm.Length = 0 Then
                        msdn.status = BrirenoMsdnStatus.MSDN_ERRPHONEGSM
                    Else
                        msdn.status = res
                    End If
                    msg.listaDestinatari.Add(msdn)
                Next
                msg.testo = newTesto
                msg.mittente = s_sender
                msg.dataora = data
                ' The cid is the index the message will have once added. RemoveMessageToSend
                ' renumbers after a removal to keep cid equal to index.
                msg.cid = _MessageListToSend.Count
                _MessageListToSend.Add(msg)
                Return msg
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Returns False only for an index at or past the end. A negative index makes RemoveAt
        ''' throw, which comes back as the generic BrirenoException.
        ''' </summary>
        Function RemoveMessageToSend(ByVal index As Integer) As Boolean

            Try
                ' For example, removing index 1 from cids 0,1,2 leaves two messages. The loop
                ' below turns the former cid 2 into 1, so reply lookups by index still hit the
                ' right message.
                If index >= _MessageListToSend.Count Then Return False

                _MessageListToSend.RemoveAt(index)
                ' The cid of each message is its index, which the send reply is matched against.
                For i As Integer = index To _MessageListToSend.Count - 1
                    DirectCast(_MessageListToSend(i), BrirenoMessaggio).cid = i
                Next
                Return True
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Clears the whole batch. New messages start again from cid 0.
        ''' </summary>
        Function ClearMessageToSend() As Boolean
            Try
                _MessageListToSend.Clear()
                Return True
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        Function CountMessageToSend() As Integer
            Try
                Return _MessageListToSend.Count
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' ArrayList.GetEnumerator(index, 1) rejects indexes outside the list, and that error is
        ''' wrapped as a BrirenoException. A valid index returns the same staged object, so changes
        ''' to it affect the next send.
        ''' </summary>
        Function GetMessageToSend(ByVal index As Integer) As BrirenoMessaggio
            Try
                Dim enumarr As System.Collections.IEnumerator = _MessageListToSend.GetEnumerator(index, 1)
                enumarr.MoveNext()
                Return DirectCast(enumarr.Current, BrirenoMessaggio)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Sends every staged message in one request, then updates recipient statuses from the
        ''' reply. Returns False without any request when nothing is staged. The list must not
        ''' change between building the request and parsing the reply, because the reply's cids are
        ''' used as list indexes.
        ''' </summary>
        Function SendMessageToSend() As Boolean
            Try
                If (_MessageListToSend.Count = 0) Then Return False

                Dim TotalData As String = "CMD=44&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode

                If _VapCode.Length > 0 Then TotalData &= "&VCODE=" & _VapCode


                ' NOTIFY and TEST are always present, as 1 or 0.
                If _Notify Then
                    TotalData = TotalData & "&NOTIFY=1"
                Else
                    TotalData = TotalData & "&NOTIFY=0"
                End If

                If _TestMode Then
                    TotalData = TotalData & "&TEST=1"
                Else
                    TotalData = TotalData & "&TEST=0"
                End If

                TotalData = TotalData & "&SENDDATA="

                ' Each message becomes one group: cid, URL-encoded sender, recipient list,
                ' URL-encoded text and URL-encoded date string, separated by SeparatorBlock.
                ' Groups are joined by SeparatorGroup.
                For Each item As BrirenoMessaggio In _MessageListToSend
                    TotalData = TotalData & item.cid.ToString.Trim & BrirenoConstant.SeparatorBlock
                    TotalData = TotalData & BrirenoUtility.UrlEncode(item.mittente) & BrirenoConstant.SeparatorBlock


                    'trasformazione della lista
                    For Each msdn As BrirenoMsdn In item.listaDestinatari
                        'solo gli sms che partono
                        If msdn.status = BrirenoMsdnStatus.MSDN_INLIST Then
                            ' Only MSDN_INLIST recipients are included, so numbers that failed
                            ' validation never reach the service. Each number is followed by
                            ' SeparatorPhone.
                            TotalData = TotalData & BrirenoUtility.UrlEncode(msdn.gsm) & BrirenoConstant.SeparatorPhone
                        End If
                    Next
                    ' Drops the trailing phone separator after the last number. When no recipient
                    ' qualified, the last character is from SeparatorBlock, so nothing is removed
                    ' and the group has an empty recipient field.
                    If TotalData.Substring(TotalData.Length - 1, 1) = BrirenoConstant.SeparatorPhone Then
                        TotalData = TotalData.Substring(0, TotalData.Length - 1)
                    End If
                    TotalData = TotalData & BrirenoConstant.SeparatorBlock

                    TotalData = TotalData & BrirenoUtility.UrlEncode(item.testo) & BrirenoConstant.SeparatorBlock
                    TotalData = TotalData & BrirenoUtility.UrlEncode(item.dataora)

                    TotalData = TotalData & BrirenoConstant.SeparatorGroup

                Next

                ' Removes the last two characters, which is the group separator written after the
                ' final message.
                TotalData = TotalData.Substring(0, TotalData.Length - 2)

                Dim sRisposta As String = BrirenoUtility.InvioDatiServer(TotalData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                'prima si recuperano i dati
                'impostare il testo di risposta
                Dim risposta As String = ""

                ' The reply holds one entry per message, split by SeparatorRespost1. Each entry is
                ' split by SeparatorRespost2 into cid, order id list and the numbers the gateway
                ' rejected. Any entry with fewer than three parts throws and is wrapped as the
                ' generic error.
                Dim arrSMS As String() = sRisposta.Split(BrirenoConstant.SeparatorRespost1)
                For s As Integer = 0 To arrSMS.Length - 1
                    Dim arrTmp As String() = arrSMS(s).Split(BrirenoConstant.SeparatorRespost2)
                    ' Order ids that are empty or "0" are skipped. The rest are joined with ";"
                    ' after commas become ";". For example, replies "A1,A2" and "B1" give
                    ' "A1;A2;B1;".
                    If arrTmp(1).Length > 0 AndAlso Not arrTmp(1) = "0" Then
                        risposta = risposta & arrTmp(1).Replace(",", ";") & ";"
                    End If
                    ' Runs for every reply entry, including those without an order id, so statuses
                    ' are updated even when nothing is confirmed.
                    SetStatusMessage(arrTmp(0), arrTmp(2), arrTmp(1))
                Next
                ' Confirmation via ConfirmSendMessage happens only when at least one order id was
                ' returned. Otherwise the send counts as done.
                If risposta.Length > 0 Then
                    Return ConfirmSendMessage(risposta)
                Else
                    Return True
                End If
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Looks up the message by the reply's cid used as a list index, stores its order ids, and
        ''' settles each still-pending recipient.
        ''' </summary>
        Private Sub SetStatusMessage(ByVal sCID As String, ByVal PhoneGsmKO As String, ByVal sOrderId As String)
            ' A non-numeric cid throws FormatException here. A cid past the list end throws from
            ' Item. Both reach SendMessageToSend's generic catch.
            Dim iCID = Integer.Parse(sCID)
            Dim objMessage As BrirenoMessaggio = _MessageListToSend.Item(iCID)
            objMessage.orderid = sOrderId.Split(BrirenoConstant.SeparatorRespost3)

            Dim msdn As BrirenoMsdn
            For Each msdn In objMessage.listaDestinatari
                ' Recipients already carrying an error keep it. Only MSDN_INLIST ones become sent
                ' or gateway-failed.
                If msdn.status <> BrirenoMsdnStatus.MSDN_INLIST Then Continue For
                ' The test is a substring search in the raw KO text. A recipient counts as
                ' rejected when its normalized number appears anywhere in that text, otherwise it
                ' is marked MSDN_SENT.
                If PhoneGsmKO.IndexOf(msdn.gsm) = -1 Then
                    msdn.status = BrirenoMsdnStatus.MSDN_SENT
                Else
                    msdn.status = BrirenoMsdnStatus.MSDN_ERRGATEWAY
                End If
            Next
        End Sub

        ''' <summary>
        ''' Second step of a send. It passes the ";"-joined order ids collected by SendMessageToSend
        ''' back to the service, unencoded, and returns True unless GestioneRisposta or the
        ''' transport throws.
        ''' </summary>
        Private Function ConfirmSendMessage(ByVal sListaOrderID As String) As Boolean
            Dim sRisposta As String = ""
            Try
                Dim SendData As String = "CMD=45&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode & _
                "&ORDERID=" & sListaOrderID

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)
                Return True
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore grave durante la connessione al servizio SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Replacing this list also replaces what GetStatusNotify queries. Each entry there is
        ''' expected to hold at least one recipient and one order id.
        ''' </summary>
        Property MessageListToNotify() As ArrayList
            Get
                Return _MessageListToNotify
            End Get
            Set(ByVal Value As ArrayList)
                _MessageListToNotify = Value
            End Set
        End Property


        ''' <summary>
        ''' The one-argument form queries an order without a number. The empty string still goes
        ''' through CheckGSMNumber.
        ''' </summary>
        Function AddMessageToNotify(ByVal OrderId As String) As BrirenoMessaggio
            Return AddMessageToNotify(OrderId, "")
        End Function

        ''' <summary>
        ''' Stages one delivery-status query: a message holding the order id and a single recipient
        ''' marked MSDN_INLIST. Returns Nothing instead of throwing for an empty order id or when
        ''' the notify list already holds MAX_DIM_ARRAY entries.
        ''' </summary>
        Function AddMessageToNotify(ByVal OrderId As String, ByVal Gsm As String) As BrirenoMessaggio
            Try
                Dim msdn As New BrirenoMsdn
                ' Because both sides test the same length, only an empty OrderId returns Nothing
                ' here; any non-empty id passes.
                If OrderId.Length = 0 AndAlso OrderId.Length < 10 Then
                    Return Nothing
                End If

                ' The number is stored even when normalization returns an empty string.
                ' GetStatusNotify then sends an empty number for that order.
                msdn.gsm = BrirenoCheckGsm.CheckGSMNumber(Gsm, BrirenoCheckGsm.FormatGsm.PLUS_COUNTRY_MSDN, _DefaultCountry)
                msdn.status = BrirenoMsdnStatus.MSDN_INLIST

                If _MessageListToNotify.Count >= MAX_DIM_ARRAY Then
                    Return Nothing
                End If

                Dim msg As BrirenoMessaggio
                msg = New BrirenoMessaggio
                ' Exactly one recipient is added. GetStatusNotify reads only the first recipient
                ' and the first order id of each entry.
                msg.listaDestinatari.Add(msdn)
                msg.orderid = New String() {OrderId}
                _MessageListToNotify.Add(msg)
                Return msg
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Same bounds rule as RemoveMessageToSend: False past the end, wrapped exception for a
        ''' negative index. No renumbering is needed because notify entries are matched by order id,
        ''' not position.
        ''' </summary>
        Function RemoveMessageToNotify(ByVal index As Integer) As Boolean
            Try
                If index >= _MessageListToNotify.Count Then Return False

                _MessageListToNotify.RemoveAt(index)
                Return True
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        Function ClearMessageToNotify() As Boolean
            Try
                _MessageListToNotify.Clear()
                Return True
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        Function CountMessageToNotify() As Integer
            Try
                Return _MessageListToNotify.Count
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Same lookup as GetMessageToSend, on the notify list.
        ''' </summary>
        Function GetMessageToNotify(ByVal index As Integer) As BrirenoMessaggio
            Try
                Dim enumarr As System.Collections.IEnumerator = _MessageListToNotify.GetEnumerator(index, 1)
                enumarr.MoveNext()
                Return DirectCast(enumarr.Current, BrirenoMessaggio)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Sends one status query for all staged orders and rewrites each matched entry's recipient
        ''' list from the reply. Returns False when nothing is staged or the service answers empty
        ''' or "NULL". Otherwise it returns True, even when no entry matched.
        ''' </summary>
        Function GetStatusNotify() As Boolean
            Try
                If _MessageListToNotify.Count = 0 Then Return False

                Dim TotalData As String = "CMD=10&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode

                If _VapCode.Length > 0 Then TotalData &= "&VCODE=" & _VapCode

                TotalData = TotalData & "&QUERYDATA="

                ' Each entry contributes order id, SeparatorNotify1, URL-encoded number and
                ' SeparatorNotify2. An entry with no recipients makes Current throw, which is
                ' wrapped as the generic error.
                Dim enumarr As System.Collections.IEnumerator = _MessageListToNotify.GetEnumerator()
                While enumarr.MoveNext()
                    Dim itemOrd As BrirenoMessaggio = DirectCast(enumarr.Current, BrirenoMessaggio)
                    Dim enumitem As System.Collections.IEnumerator = itemOrd.listaDestinatari.GetEnumerator()
                    enumitem.MoveNext()
                    Dim itemOrdMsdn As BrirenoMsdn = DirectCast(enumitem.Current, BrirenoMsdn)
                    'loop
                    TotalData = TotalData & itemOrd.orderid(0) & BrirenoConstant.SeparatorNotify1
                    TotalData = TotalData & BrirenoUtility.UrlEncode(itemOrdMsdn.gsm) & BrirenoConstant.SeparatorNotify2
                End While
                ' Drops the single trailing SeparatorNotify2 character after the last entry.
                TotalData = TotalData.Substring(0, TotalData.Length - 1)

                Dim sRisposta As String = BrirenoUtility.InvioDatiServer(TotalData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)
                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)
                If sRisposta = "" OrElse sRisposta = "NULL" Then Return False

                'prima si recuperano i dati
                'impostare il testo di risposta

                Dim arrStatus As String() = sRisposta.Split(BrirenoConstant.SeparatorResNotify1.ToCharArray)
                Dim arr As String()

                ' One enumerator is reused and reset for each reply entry. The search is a linear
                ' scan of the staged list per status entry.
                Dim enumarr2 As System.Collections.IEnumerator = _MessageListToNotify.GetEnumerator()

                ' The reply was split on every character of SeparatorResNotify1. Each piece is
                ' then split into order id and status text.
                For ar As Integer = 0 To arrStatus.Length - 1
                    'elemento singolo
                    arr = arrStatus(ar).Split(BrirenoConstant.SeparatorResNotify2)

                    ' Pieces that do not split into exactly two parts, or whose status text is
                    ' empty or "NULL", are ignored. The matching entry then keeps its previous
                    ' recipients.
                    If arr.Length = 2 Then
                        If Not (arr(1) = "" OrElse arr(1) = "NULL") Then
                            '' Sostituzione stato
                            Dim isSetStatus As Boolean = True

                            ' Stops at the first staged entry whose first order id matches.
                            ' Duplicate order ids in the list update only the earliest one.
                            enumarr2.Reset()
                            While enumarr2.MoveNext AndAlso isSetStatus

                                Dim elem As BrirenoMessaggio = DirectCast(enumarr2.Current, BrirenoMessaggio)
                                If elem.orderid(0) = arr(0) Then
                                    Dim s As String() = arr(1).Split(BrirenoConstant.SeparatorResNotify3)
                                    Dim arrStato As String()
                                    ' The staged recipient is discarded and rebuilt from the
                                    ' reply. A reply can therefore return several numbers for one
                                    ' order, each with its own time and status.
                                    elem.listaDestinatari.Clear()
                                    For i As Integer = 0 To s.Length - 1
                                        arrStato = s(i).Split(BrirenoConstant.SeparatorResNotify4)
                                        Dim tmpMSDNStatus As New BrirenoMsdn
                                        ' Each status record holds date, time, number, state code
                                        ' and, for state 4, a reason code. The first two are
                                        ' joined with a space.
                                        tmpMSDNStatus.datatimestatus = arrStato(0) & " " & arrStato(1)
                                        tmpMSDNStatus.gsm = arrStato(2)

                                        Dim sArrStatus As String = arrStato(3)

                                        'confronto con i vari stati
                                        If sArrStatus = "1" Then 'Process
                                            tmpMSDNStatus.status = BrirenoMsdnStatus.MSDN_SENT
                                        ElseIf sArrStatus = "2" Then ' At = MSDN_SMSC
                                            tmpMSDNStatus.status = BrirenoMsdnStatus.MSDN_SMSC
                                        ElseIf sArrStatus = "3" Then 'Delivery
                                            tmpMSDNStatus.status = BrirenoMsdnStatus.MSDN_DELIVERED
                                        ElseIf sArrStatus = "4" Then 'KO
                                            tmpMSDNStatus.status = BrirenoMsdnStatus.MSDN_ERROPERATOR
                                            ' The reason code is read only for state 4. Other
                                            ' states need just four fields, but a state-4 record
                                            ' with only four fields throws and fails the whole
                                            ' call.
                                            Dim tmpArrStatus As String = arrStato(4)

                                            If tmpArrStatus = "000" Then 'ErrorDelivery
                                                tmpMSDNStatus.reasoncode = BrirenoMsdnReasonCode.REASONCODE_UNKNOW
                                            ElseIf tmpArrStatus = "101" OrElse tmpArrStatus = "108" Then 'ErrorDelivery
                                                tmpMSDNStatus.reasoncode = BrirenoMsdnReasonCode.REASONCODE_ERROR_DELIVERY
                                            ElseIf tmpArrStatus = "103" Then 'LockOperator
                                                tmpMSDNStatus.reasoncode = BrirenoMsdnReasonCode.REASONCODE_LOK_OPERATOR
                                            ElseIf tmpArrStatus = "111" Then 'LockUser
                                                tmpMSDNStatus.reasoncode = BrirenoMsdnReasonCode.REASONCODE_LOK_USER
                                            ElseIf tmpArrStatus = "120" Then 'Simfull
                                                tmpMSDNStatus.reasoncode = BrirenoMsdnReasonCode.REASONCODE_SIM_FULL
                                            ElseIf tmpArrStatus = "123" Then 'ErrorOperator
                                                tmpMSDNStatus.reasoncode = BrirenoMsdnReasonCode.REASONCODE_ERROR_OPERATOR
                                            Else 'ErrorDelivery
                                                tmpMSDNStatus.reasoncode = BrirenoMsdnReasonCode.REASONCODE_ERROR_DELIVERY
                                            End If
                                        Else
                                            ' Any state code not listed above is treated as
                                            ' MSDN_SENT.
                                            tmpMSDNStatus.status = BrirenoMsdnStatus.MSDN_SENT
                                        End If
                                        elem.listaDestinatari.Add(tmpMSDNStatus)
                                    Next

                                    ' Ends the search loop for this reply entry once its order has
                                    ' been rewritten.
                                    isSetStatus = False
                                End If
                            End While
                        End If
                    End If
                Next
                Return True
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Without a key, the count is not filtered by KEY.
        ''' </summary>
        Function CheckIncomingMessages() As Integer
            Return CheckIncomingMessages("")
        End Function

        ''' <summary>
        ''' Returns the integer reply, or -1 when the processed reply is not an integer. Service
        ''' errors still arrive as BrirenoException.
        ''' </summary>
        Function CheckIncomingMessages(ByVal Key As String) As Integer
            Dim sRisposta As String = ""
            Try
                Dim SendData As String = "CMD=6&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode

                ' The KEY parameter is sent only for a non-empty key. Empty and omitted keys
                ' behave the same.
                If Key.Length > 0 Then SendData &= "&KEY=" & BrirenoUtility.UrlEncode(Key)

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                If BrirenoUtility.IsInt(sRisposta) Then
                    Return Integer.Parse(sRisposta)
                Else
                    Return -1
                End If
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try

        End Function

        ''' <summary>
        ''' Same key handling as CheckIncomingMessages: an empty key sends no KEY parameter.
        ''' </summary>
        Function GetIncomingMessages() As ArrayList
            Return GetIncomingMessages("")
        End Function

        ''' <summary>
        ''' Fetches received messages into new BrirenoMessaggio objects. Only dataora, mittente,
        ''' testo and key are set. Returns Nothing when the reply's leading code is not an integer,
        ''' is zero, or has no body.
        ''' </summary>
        Function GetIncomingMessages(ByVal Key As String) As ArrayList

            Try
                Dim TotalData As String = "CMD=4&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode

                If Key.Length > 0 Then TotalData &= "&KEY=" & BrirenoUtility.UrlEncode(Key)

                If _VapCode.Length > 0 Then TotalData &= "&VCODE=" & _VapCode

                If _TestMode Then
                    TotalData = TotalData & "&TEST=1"
                Else
                    TotalData = TotalData & "&TEST=0"
                End If

                Dim sRisposta As String = BrirenoUtility.InvioDatiServer(TotalData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                ' Splits at the first space only, so spaces inside the message bodies stay intact.
                ' For example, "2 x…" gives code "2" and the rest as body.
                Dim parts As String() = sRisposta.Split(New Char() {" "c}, 2)
                Dim returncode As String = parts(0)
                Dim body As String = If(parts.Length > 1, parts(1), "")
                If (Not BrirenoUtility.IsInt(returncode)) Then Return Nothing
                If (Int32.Parse(returncode) = 0 OrElse body.Length = 0 OrElse body = "NULL") Then Return Nothing

                Dim listSMS As New ArrayList
                Dim arrSMS As String()
                Dim msg As BrirenoMessaggio
                ' Each record is split by SeparatorRecive2 into date, time, sender, key and text,
                ' in that order. A record with fewer than five parts throws and is wrapped as the
                ' generic error.
                arrSMS = body.Split(BrirenoConstant.SeparatorRecive1)
                Dim arr As String()
                For i As Integer = 0 To arrSMS.Length - 1
                    arr = arrSMS(i).Split(BrirenoConstant.SeparatorRecive2)
                    msg = New BrirenoMessaggio
                    msg.dataora = arr(0) & " " & arr(1) 'aaaa/mm/gg hh:mm
                    msg.mittente = arr(2)
                    msg.testo = arr(4)
                    msg.key = arr(3)
                    listSMS.Add(msg)
                Next
                Return listSMS
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Deletes received messages on the service, optionally only those for one key. Returns
        ''' True whenever no exception is raised.
        ''' </summary>
        Function DelIncomingMessages() As Boolean
            Return DelIncomingMessages("")
        End Function

        Function DelIncomingMessages(ByVal Key As String) As Boolean
            Dim sRisposta As String = ""
            Try
                Dim SendData As String = "CMD=5&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode

                If Key.Length > 0 Then SendData &= "&KEY=" & BrirenoUtility.UrlEncode(Key)

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                Return True
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try

        End Function

        ''' <summary>
        ''' Reads the auto-reply text for a key. The KEY parameter is always sent here, even when
        ''' empty.
        ''' </summary>
        Function GetAutoResponder(ByVal Key As String) As String
            Dim sRisposta As String = ""
            Try
                Dim SendData As String = "CMD=16&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode & _
                "&KEY=" & BrirenoUtility.UrlEncode(Key)

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                ' The service's disabled marker becomes an empty string. Callers see a disabled
                ' auto-reply and an empty one alike.
                If sRisposta = "AUTORESPONDER DISABLED!" Then sRisposta = ""

                Return sRisposta
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Stores the auto-reply text for a key. Returns True unless the transport or
        ''' GestioneRisposta throws.
        ''' </summary>
        Function SetAutoResponder(ByVal Key As String, ByVal TestoAutoResponder As String) As Boolean
            Dim sRisposta As String = ""
            Try
                Dim SendData As String = "CMD=17&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode & _
                "&KEY=" & BrirenoUtility.UrlEncode(Key) & _
                "&AUTORESPONDER=" & BrirenoUtility.UrlEncode(TestoAutoResponder)

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                Return True
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try

        End Function

        ''' <summary>
        ''' Filled only by GetListSender. Read it after that call, since every add, remove or
        ''' authenticate call empties it.
        ''' </summary>
        Property ListSender() As ArrayList
            Get
                Return _ListSender
            End Get
            Set(ByVal Value As ArrayList)
                _ListSender = Value
            End Set
        End Property

        Function ClearListSender() As Boolean
            Try
                _ListSender.Clear()
                Return True
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        Function CountListSender() As Integer
            Try
                Return _ListSender.Count
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Registers a sender name or number. Returns False for an empty string without a request,
        ''' and True once the service accepts it.
        ''' </summary>
        Function AddSender(ByVal Sender As String) As Boolean

            Dim sRisposta As String
            Dim sender_tmp As String
            Dim SendData As String

            Try
                If (Sender.Length < 1) Then Return False

                ' A string that validates as a phone number is sent in normalized form. Anything
                ' else, such as an alphabetic name, is sent exactly as given.
                sender_tmp = BrirenoCheckGsm.CheckGSMNumber(Sender, BrirenoCheckGsm.FormatGsm.EXISTCOUNTRY_MSDN, _DefaultCountry)

                If sender_tmp.Length = 0 Then sender_tmp = Sender

                ' The cached list is dropped before the request, so it is empty afterwards even if
                ' the request fails.
                _ListSender.Clear()

                SendData = "CMD=30&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode & _
                "&SENDER=" & BrirenoUtility.UrlEncode(sender_tmp)

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)
                Return True
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Registers a phone-number sender. Returns -1 for empty or invalid numbers, 0 when the
        ''' service asks for a PIN, and 1 when accepted. After 0, AuthenticateSender with the
        ''' received PIN completes the registration.
        ''' </summary>
        Function AddSenderGsm(ByVal Sender As String) As Integer
            Dim sRisposta As String
            Dim s_sender As String
            Dim SendData As String

            Try
                If (Sender.Length < 1) Then Return -1

                s_sender = BrirenoCheckGsm.CheckGSMNumber(Sender, BrirenoCheckGsm.FormatGsm.EXISTCOUNTRY_MSDN, _DefaultCountry)

                ' Unlike AddSender, a string that does not validate as a number is refused, not
                ' sent as-is.
                If s_sender.Length = 0 Then Return -1

                _ListSender.Clear()

                SendData = "CMD=34&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode & _
                "&SENDER=" & BrirenoUtility.UrlEncode(s_sender)

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                ' The raw reply is compared before GestioneRisposta, so the PIN-request answer
                ' becomes a return value of 0 instead of passing through the usual reply handling.
                If sRisposta = CStr(BrirenoError.VOLASMSPLUS_ERROR_SENDER_PINCODE) Then
                    Return 0
                Else
                    sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)
                End If
                Return 1
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Confirms a pending number sender with its PIN. Returns False without a request when the
        ''' number does not validate or the PIN is empty.
        ''' </summary>
        Function AuthenticateSender(ByVal Sender As String, ByVal Pincode As String) As Boolean
            Dim sRisposta As String
            Dim s_sender As String
            Dim SendData As String
            Try
                s_sender = BrirenoCheckGsm.CheckGSMNumber(Sender, BrirenoCheckGsm.FormatGsm.EXISTCOUNTRY_MSDN, _DefaultCountry)

                If s_sender.Length = 0 Then Return False

                If Pincode.Length < 1 Then Return False

                _ListSender.Clear()

                SendData = "CMD=33&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode & _
                "&SENDER=" & BrirenoUtility.UrlEncode(s_sender) & _
                "&PINCODE=" & BrirenoUtility.UrlEncode(Pincode)

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)
                Return True
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Removes a sender. Like AddSender, it falls back to the string as given when it does not
        ''' validate as a phone number, so names and numbers can both be removed.
        ''' </summary>
        Function RemoveSender(ByVal Sender As String) As Boolean
            Dim sRisposta As String
            Dim s_sender As String
            Dim SendData As String
            Try
                s_sender = BrirenoCheckGsm.CheckGSMNumber(Sender, BrirenoCheckGsm.FormatGsm.EXISTCOUNTRY_MSDN, _DefaultCountry)

                If s_sender.Length = 0 Then s_sender = Sender

                _ListSender.Clear()

                SendData = "CMD=31&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
                "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
                "&SERIAL=" & BrirenoConstant.SerialCode & _
                "&SENDER=" & BrirenoUtility.UrlEncode(s_sender)

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)
                Return True
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

        ''' <summary>
        ''' Replaces _ListSender with the service's current senders and returns True. The list is
        ''' cleared first, so a failed request leaves it empty.
        ''' </summary>
        Function GetListSender() As Boolean
            Dim sRisposta As String
            Dim SendData As String

            Try
                _ListSender.Clear()

                SendData = "CMD=32&UID=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_UserName)) & _
               "&PWD=" & BrirenoUtility.UrlEncode(BrirenoUtility.MD5Encode(_Password)) & _
               "&SERIAL=" & BrirenoConstant.SerialCode

                If _VapCode.Length > 0 Then SendData &= "&VCODE=" & _VapCode

                sRisposta = BrirenoUtility.InvioDatiServer(SendData, _EncryptSSL, _AutomaticProxy, _ProxyHost, _ProxyPort, _ProxyUsername, _ProxyPassword)

                sRisposta = BrirenoUtility.GestioneRisposta(sRisposta)

                ' Each entry is split into sender and a one-letter type. An entry without a type
                ' field, including one from an empty reply, throws on arrStat(1) and is wrapped as
                ' the generic error.
                Dim arrSender As String() = sRisposta.Split(BrirenoConstant.SeparatorSender1)

                Dim objSender As BrirenoSender
                For a As Integer = 0 To arrSender.Length - 1
                    Dim arrStat As String() = arrSender(a).Split(BrirenoConstant.SeparatorSender2)
                    objSender = New BrirenoSender
                    objSender.mittente = arrStat(0)

                    ' Only the exact letters P, A, V and T are recognised. Any other letter
                    ' becomes ERRATO and the sender is still added.
                    Dim SType As String = arrStat(1)
                    If SType = "P" Then
                        objSender.type = BrirenoTypeSender.PREDEFINITO
                    ElseIf SType = "A" Then
                        objSender.type = BrirenoTypeSender.AUTENTICATO
                    ElseIf SType = "V" Then
                        objSender.type = BrirenoTypeSender.BRIRENO
                    ElseIf SType = "T" Then
                        objSender.type = BrirenoTypeSender.DA_AUTENTICARE
                    Else
                        objSender.type = BrirenoTypeSender.ERRATO
                    End If
                    _ListSender.Add(objSender)
                Next

                Return True
            Catch ex As BrirenoException
                Throw New BrirenoException(ex.Messaggio, ex.Codice)
            Catch ex As Exception
                Throw New BrirenoException("Errore generico Brireno SMS: " + ex.Message, BrirenoError.VOLASMSPLUS_ERROR_GENERIC)
            End Try
        End Function

    End Class
End Namespace
