' InvioDatiServer posts a body that is already encoded to the gateway. It returns either the
' trimmed reply or, on any failure, a string made of a local error code followed by a message.
' GestioneRisposta reads the first two characters of such text as a status code, then either
' returns the payload or throws. UrlEncode prepares text with the percent escapes used in a body
' and relies on GetUpEncodedString to uppercase them. The module keeps no state between calls.
Namespace Brireno.BrirenoSmsPlus

#Region "Module BrirenoUtility"
    ''' <summary>
    ''' Helpers shared by the client: hashing, form encoding, posting to the gateway, and turning
    ''' its reply codes into text or an BrirenoException.
    ''' </summary>
    Friend Module BrirenoUtility
        ''' <summary>
        ''' Returns the MD5 as 32 uppercase hex digits: BitConverter gives dashed pairs such as
        ''' "9E-10-..." and the dashes are removed. Bytes come from Encoding.Default, the machine's
        ''' ANSI code page, so non-ASCII text can hash differently on machines with different
        ''' settings.
        ''' </summary>
        Friend Function MD5Encode(ByVal original As String) As String

            Try
                Dim md As System.Security.Cryptography.MD5 = New System.Security.Cryptography.MD5CryptoServiceProvider()

                Dim originalBytes As Byte() = System.Text.Encoding.[Default].GetBytes(original)

                Dim encodedBytes As Byte() = md.ComputeHash(originalBytes)

                'Converte dinuovo la stringa
                Return BitConverter.ToString(encodedBytes).Replace("-", "")

            Catch ex As Exception
                Throw ex
            End Try

        End Function


        ''' <summary>
        ''' Integer.Parse accepts surrounding whitespace and a sign, so "-5" or " 7" count as
        ''' numbers; Nothing or an overflowing value makes Parse throw and gives False.
        ''' </summary>
        Friend Function IsInt(ByVal valore As String) As Boolean

            Try
                Integer.Parse(valore)
                Return True
            Catch
                Return False
            End Try

        End Function


        ''' <summary>
        ''' Every exception is caught and turned into a returned string, so the caller must inspect
        ''' the text rather than expect a throw; the proxy values are used only when AutomaticProxy
        ''' is False.
        ''' </summary>
        Friend Function InvioDatiServer(ByVal Dati As String, ByVal EncryptSSL As Boolean, ByVal AutomaticProxy As Boolean, ByVal ProxyHost As String, ByVal ProxyPort As String, ByVal ProxyUsername As String, ByVal ProxyPassword As String) As String

            Dim HttpCGI As String

            Dim uriProxy As Uri
            Dim proxyToUse As System.Net.WebProxy

            Dim risposta As System.Net.HttpWebResponse = Nothing

            Dim risString As String
            proxyToUse = Nothing


            ' EncryptSSL only switches the scheme; both URLs share the host and path taken from
            ' BrirenoConstant.
            If (EncryptSSL) Then
                HttpCGI = BrirenoConstant.HttpsBrirenoAddressGateway
            Else
                HttpCGI = BrirenoConstant.HttpBrirenoAddressGateway
            End If

            Try

                Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(HttpCGI)

                ' The automatic mode takes the system's default proxy, and connects directly where
                ' none is set.
                If (AutomaticProxy) Then
                    req.Proxy = System.Net.WebRequest.DefaultWebProxy
                Else
                    uriProxy = New Uri(BrirenoConstant.HttpProtocol & ProxyHost & ":" & ProxyPort)
                    proxyToUse = New System.Net.WebProxy

                    ' An empty username sends no credentials, so ProxyPassword is then ignored.
                    If (ProxyUsername.Length > 0) Then
                        proxyToUse.Credentials = New Net.NetworkCredential(ProxyUsername, ProxyPassword)
                    End If

                    proxyToUse.Address = uriProxy
                    req.Proxy = proxyToUse

                End If

                ' ContentLength must be the byte count of the UTF-8 body, not its character count,
                ' since accented letters take two bytes.
                Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(Dati)

                req.Method = BrirenoConstant.Methode
                req.ContentType = BrirenoConstant.ContentType
                req.ContentLength = data.Length

                ' Timeout is in milliseconds, so the request gives up after 30 seconds and the
                ' resulting WebException becomes a network error string.
                req.Timeout = 30000
                req.KeepAlive = True

                ' The body is written and the stream closed before GetResponse, which sends the
                ' request and waits for the reply.
                Dim stream As System.IO.Stream = req.GetRequestStream()
                stream.Write(data, 0, data.Length)
                stream.Close()

                risposta = req.GetResponse()

                ' Risposta di BrirenoWS
                Dim reader As New System.IO.StreamReader(risposta.GetResponseStream, System.Text.Encoding.UTF8)
                risString = reader.ReadToEnd()

                ' An empty reply still yields the code-then-text form, built locally.
                If risString.Length = 0 Then
                    ' Se la risposta era vuota imposto codice errore vuoto
                    Return BrirenoError.VOLASMSPLUS_ERROR_NETWORK & " Messaggio vuoto"
                Else
                    ' Se la risposta non era vuota decodifico i caratteri di contorno "OK:Risposa"
                    risposta.Close()

                    ' Keeps only the middle of the reply: 16 characters are dropped from the start
                    ' and 20 from the end, so a 50-character reply yields the 14 characters from
                    ' index 16. A reply shorter than 36 characters makes Substring throw, and the
                    ' last Catch returns that as a network error.
                    risString = risString.Substring(16, risString.Length - 36)
                    Return risString

                End If

            Catch ex As System.Net.WebException
                ' Joining the enum with & writes its number, so the caller gets a leading code
                ' followed by the exception text.
                Return BrirenoError.VOLASMSPLUS_ERROR_NETWORK & " " & ex.Message
            Catch ex As UriFormatException
                Return BrirenoError.VOLASMSPLUS_ERROR_PROXY & " " & ex.Message
            Catch ex As Exception
                Return BrirenoError.VOLASMSPLUS_ERROR_NETWORK & " " & ex.Message
            Finally
                ' Runs on every path, including the early returns, so a response that was obtained
                ' is always closed.
                If Not risposta Is Nothing Then
                    risposta.Close()
                End If
            End Try

        End Function


        ''' <summary>
        ''' The first two characters are the status code. "01" returns the text after the third
        ''' character, and every other code throws BrirenoException with Italian text and the code.
        ''' Risposta must have at least two characters.
        ''' </summary>
        Friend Function GestioneRisposta(ByVal Risposta As String) As String

            Dim err As BrirenoError
            Dim volaerr As Integer
            Dim rispostaOk As String = ""
            Dim codice As String = ""
            Dim rispostaErr As String = ""

            codice = Risposta.Substring(0, 2)

            ' A code that is not numeric, such as "OK", becomes a CGI error instead of a parse
            ' failure.
            If IsInt(codice) Then

                volaerr = Convert.ToInt32(codice)
                ' Any integer converts, even one without an BrirenoError name. Such values, and
                ' listed ones without a Case such as 44, reach Case Else.
                err = volaerr

                'Resituire il codice di errore in formato Testo

            Else

                err = BrirenoError.VOLASMSPLUS_ERROR_CGI

            End If


            Select Case err

                Case BrirenoError.VOLASMSPLUS_ERROR_GENERIC
                    rispostaErr = "Errore generico nel funzionamento di BrirenoSmsPlus. Contattare il supporto tecnico" & vbCrLf

                Case BrirenoError.VOLASMSPLUS_ERROR_NETWORK
                    rispostaErr = "Si è verificato un problema di connessione ad Internet." _
                                  & vbCrLf & "Chiudere e riavviare l'applicazione. Se il problema persiste, controllare:" _
                                  & vbCrLf & vbTab & "- la connessione ad Internet" & vbCrLf & ";" & vbTab & "- le impostazioni del Proxy Server (se esistente) dal Menu File|Opzioni.."

                Case BrirenoError.VOLASMSPLUS_ERROR_AUTHENTICATION
                    rispostaErr = "Username o Password inserita errata. Riprovare." & vbCrLf _
                                  & "Si ricorda che i campi sono case sensitive, di conseguenza sia il nome utente " _
                                  & "che la password devono essere immessi con le lettere minuscole o maiuscole come sono " _
                                  & "state inserite in origine."


                Case BrirenoError.VOLASMSPLUS_ERROR_CGI
                    rispostaErr = "Errore CGI. Sono stati passati parametri errati. Contattare il supporto tecnico."


                Case BrirenoError.VOLASMSPLUS_ERROR_AUTORESPONDER
                    rispostaErr = "Errore nel testo dell'autoresponder o chiave di ricezione scaduta."


                Case BrirenoError.VOLASMSPLUS_ERROR_CREDIT
                    rispostaErr = "Credito insufficiente. E' necessario acquistare una ricarica."


                Case BrirenoError.VOLASMSPLUS_ERROR_COMMAND
                    rispostaErr = "Errore di comunicazione col Gateway SMS; i parametri ricevuti hanno provocato un errore."


                Case BrirenoError.VOLASMSPLUS_ERROR_GATEWAY
                    rispostaErr = "Errore grave del gateway di Brireno. Contattare il supporto tecnico!"


                Case BrirenoError.VOLASMSPLUS_ERROR_VAPCODE
                    rispostaErr = "L'applicazione contiene un VAPCODE errato. Contattare il supporto tecnico."


                Case BrirenoError.VOLASMSPLUS_ERROR_SENTSMS
                    rispostaErr = "Si è tentato di inviare uno o più messaggi uguali, sarà inviato un solo messaggio di quelli uguali."


                Case BrirenoError.VOLASMSPLUS_ERROR_WRONG
                    rispostaErr = "I dati inseriti non sono corretti per l'operazione da effettuare."


                Case BrirenoError.VOLASMSPLUS_ERROR_SENDER_LIMIT_REACHED
                    rispostaErr = "Impossibile aggiungere nuovi mittenti poichè si è raggiunto il limite massimo del numero dei mittenti impostabili per ogni singolo account. " & _
                                  "Per aggiungere un nuovo mittente è necessario prima cancellarne uno già presente nella lista dei mittenti disponibili."


                Case BrirenoError.VOLASMSPLUS_ERROR_SENDER_AUTH
                    rispostaErr = "Impossibile aggiungere il mittente poichè il numero inserito richiede l'autenticazione con il codice di sblocco."


                Case BrirenoError.VOLASMSPLUS_ERROR_SENDER_PINCODE
                    rispostaErr = "Il mittente che si è cercato di inserire non è stato aggiunto alla lista poichè non è corretto."


                Case BrirenoError.VOLASMSPLUS_ERROR_SENDER_PINCODE2
                    rispostaErr = "Si è verificato un problema per cui non è stato possibile inviare il pincode sul numero di cellulare da autenticare."


                Case BrirenoError.VOLASMSPLUS_ERROR_SENDER_LIST_KO
                    rispostaErr = "Il mittente richiesto esiste già nella lista dei mittenti impostati per l’account."


                Case BrirenoError.VOLASMSPLUS_ERROR_SENDER_BLOCK
                    rispostaErr = "Il mittente richiesto non ha una lunghezza valida (11 caratteri alfanumerici oppure 16 numerici)"


                Case BrirenoError.VOLASMSPLUS_ERROR_SENDER_INVALID
                    rispostaErr = "Non è acconsentito aggiungere il mittente richiesto."


                Case BrirenoError.VOLASMSPLUS_ERROR_PROXY
                    rispostaErr = "ATTENZIONE, le impostazioni proxy sono errate, se non si conoscono informarmarsi presso il proprio amministratore di rete."

                Case BrirenoError.VOLASMSPLUS_OK
                    ' Se tutto va bene, restituisce la risposta al chiamante, senza tutte quelle correzioni apportate.
                    rispostaErr = ""
                    If Risposta.Length <= 2 Then
                        rispostaOk = ""
                    Else
                        ' Skips the two code digits and one separator, so "01|abc" gives "abc" and
                        ' "01|" gives empty text.
                        rispostaOk = Risposta.Substring(3)
                    End If

                Case Else
                    ' Unmatched codes share this text but keep their own number in Codice, so
                    ' callers can still tell them apart.
                    rispostaErr = "Errore grave di comunicazione col server contattare il supporto tecnico."

            End Select


            ' Only the VOLASMSPLUS_OK branch leaves rispostaErr empty, so only that code reaches
            ' the Return.
            If rispostaErr.Length > 0 Then
                Throw New BrirenoException(rispostaErr, err)
            End If

            Return rispostaOk

        End Function

        ''' <summary>
        ''' Spaces and the euro sign are swapped for placeholders first: HttpUtility would turn a
        ''' space into "+", and the euro, above U+00FF, would not reduce to a single byte.
        ''' HttpUtility leaves letters, "_" and parentheses unescaped, so the placeholders survive
        ''' to become "%20" and "%80" at the end.
        ''' </summary>
        Friend Function UrlEncode(ByVal text As String) As String

            'CodiceBrireno PER ignorare lo spazio e non convertirlo in carattere "+"
            Dim newString As String = text.Replace(" ", "(fb_space)")
            newString = newString.Replace("€", "(fb_euro)")

            ' Encoding.Unicode is UTF-16 little-endian, so each character below U+0100 becomes its
            ' code byte plus a zero byte: "a" gives "a%00" and "é" gives "%e9%00". Removing "%00"
            ' next leaves one Latin-1 style byte per such character.
            newString = System.Web.HttpUtility.UrlEncode(newString, System.Text.Encoding.Unicode)

            ' * loop through the string looking for % matches
            newString = newString.Replace("%00", "")
            ' HttpUtility writes lowercase hex such as "%e9"; this turns it into "%E9".
            newString = GetUpEncodedString(newString)

            'CodiceBrireno
            newString = newString.Replace("(fb_space)", "%20")
            newString = newString.Replace("(fb_euro)", "%80")

            Return newString
        End Function

        ''' <summary>
        ''' Rebuilds the string, uppercasing the two characters after each "%" and copying the text
        ''' between escapes unchanged. Uppercasing keeps the length, so outstring's length always
        ''' equals the position reached in strVal and serves as the read cursor.
        ''' </summary>
        Friend Function GetUpEncodedString(ByVal strVal As String) As String
            ' * find the index of the first '%'
            Dim idx As Integer = -1
            Dim outstring As String = ""
            ' Tracing "a%e9b": the first pass finds "%" at index 1 and builds "a" plus "%E9", and
            ' the next search from index 2 finds none, which ends the loop.
            Do
                ' * Set idx to the 1st character after the next % in strVal                    
                idx = strVal.IndexOf("%", idx + 1)

                ' * if the position idx has at least 2 characters left after it...
                If idx <> -1 AndAlso idx <= (strVal.Length - 2) Then
                    ' * then get those two characters and check if they're
                    ' * a match with above pattern
                    outstring = outstring & strVal.Substring(outstring.Length, idx - outstring.Length) & (strVal.Substring(idx, 3)).ToUpper()

                End If
            Loop While idx <> -1 AndAlso strVal <> ""
            ' With no "%" found, including empty input, outstring stays empty and the input is
            ' returned unchanged; otherwise the tail after the last escape, "b" in the trace, is
            ' appended.
            If outstring = "" Then
                outstring = strVal
            Else
                outstring = outstring & strVal.Substring(outstring.Length)
            End If
            Return outstring
        End Function

    End Module
#End Region

End Namespace
