' Cleans up a free-form mobile number and rewrites it in one of four layouts chosen by the caller.
' It returns an empty string when the input cannot be classified or its length is out of range.
' CheckGSMNumber keeps only digits and a leading "+" and turns a leading "00" into "+". It then
' picks one case: the default country code, a code from the shared prefix table, the default code
' written without "+", or a bare national number. The detected country code (empty when none) and
' the remaining digits go to FormatGSMNumber, which builds the output. InitGsmPrefix fills the
' table on the first call, under a lock on the class type, and every exception inside
' CheckGSMNumber becomes an empty string.
Option Strict On
Option Explicit On

Namespace Brireno.BrirenoSmsPlus
''' <summary>
''' All members are Shared, so the class keeps no per-instance state. CheckGSMNumber is the only
''' Friend method, and the other two methods run only through it.
''' </summary>
Friend Class BrirenoCheckGsm

    ''' <summary>
    ''' This constant is used in two ways. It is the default value of CheckGSMNumber's
    ''' DefaultCountry parameter. InitGsmPrefix also reads it directly, because no parameter hides
    ''' it there, to fill the Italy and Vatican City rows. Passing another default to CheckGSMNumber
    ''' therefore leaves those rows at this value.
    ''' </summary>
    Private Const DefaultCountry As String = "+39"
    Private Const FormatoGSMNumber As String = ""
    ''' <summary>
    ''' The country table has 245 rows of code and name once InitGsmPrefix has run. It stays Nothing
    ''' until the first CheckGSMNumber call. After that it is never filled again, because
    ''' InitGsmPrefix runs only while the field is Nothing.
    ''' </summary>
    Private Shared g_sPrefixCountries As String(,) = Nothing

    ''' <summary>
    ''' These values start at 1. Any other integer cast to this enum reaches Case Else in
    ''' FormatGSMNumber and produces an empty string.
    ''' </summary>
    Friend Enum FormatGsm
        ONLY_MSDN = 1                   '3281234567
        PLUS_COUNTRY_MSDN = 2           '+393281234567
        ZERO_CONUTRY_MSDN = 3           '00393281234567
        EXISTCOUNTRY_MSDN = 4           '393281234567
    End Enum

    '*******************************************************************************
    ' Metodo che verifica se il numero in input è un numero di cellulare Gsm
    '
    ' Il numero può essere: MSDN / +39MSDN / 0039MSDN / 39MSDN
    '
    '*******************************************************************************
    Friend Shared Function CheckGSMNumber(ByVal Cellulare As String, ByVal Formato As FormatGsm, Optional ByVal DefaultCountry As String = BrirenoCheckGsm.DefaultCountry) As String
        ' Returns the cleaned number in the Formato layout, or "" when the input is rejected.
        ' Inside this method the optional DefaultCountry parameter hides the class constant, so
        ' every use below reads the caller's value. The branches are tested in order and the first
        ' match decides. A number that starts with the default code therefore never reaches the
        ' table scan.
        Dim Element As String
        ' Collects the kept characters. It starts empty, and that is what lets a "+" be accepted
        ' only as the first kept character.
        Dim CleanNumber As String = ""
        ' Holds the exclusive upper limit on the cleaned length for a table match: 11 plus the
        ' length of the matched code.
        Dim intLenght As Integer
        Try

            ' Inizializza le country
            SyncLock GetType(BrirenoCheckGsm)
                ' The Nothing test sits inside the lock so that two first callers cannot both fill
                ' the table. Each call takes the lock before it reads g_sPrefixCountries, so the
                ' fill finishes before any read in this method.
                If (g_sPrefixCountries Is Nothing) Then InitGsmPrefix()
            End SyncLock

            ' A Nothing argument fails on .Length here, and the Catch returns "". Null input and
            ' empty input therefore give the same result.
            If (Cellulare.Length = 0) Then
                Return ""
            End If

            ' Cerca solo numeri e il +
            For Each Element In Cellulare
                ' A "+" survives only when nothing has been kept yet. Later "+" signs, spaces,
                ' dashes, brackets and letters are dropped. Example: " (+39) 328-123 4567" becomes
                ' "+393281234567", and "++39" keeps a single "+".
                If (Element = "+" AndAlso CleanNumber.Length = 0) Then
                    ' Solo all'inizio della stringa puo esserci il +
                    CleanNumber += Element
                ElseIf (Asc(Element) > 47 AndAlso Asc(Element) < 58) Then
                    ' Character codes 48 to 57 are the ASCII digits "0" to "9", and this is the
                    ' only digit test.
                    CleanNumber += Element
                End If
            Next


            ' Se inizia per 00, lo sostituisco con il +
            If CleanNumber.Substring(0, 2) = "00" Then
                ' The Substring(0, 2) test above throws when fewer than two characters were kept.
                ' Input such as "7" or "abc" therefore ends in the Catch and yields "". Example:
                ' "0044 7911 123456" becomes "+447911123456" here; with the "+39" default it then
                ' goes to the table scan.
                CleanNumber = "+" + CleanNumber.Substring(2)
            End If

            ' Se inizia con il carattere della country di default
            If CleanNumber.Substring(0, DefaultCountry.Length) = DefaultCountry Then
                ' Se lunghezza accettabile
                If CleanNumber.Length > 7 AndAlso CleanNumber.Length < 15 Then
                    ' This branch handles numbers that already carry the default code. The cleaned
                    ' length, code included, must be 8 to 14. Example: "+393281234567" has 13
                    ' characters, so "+39" is passed as the country and "3281234567" as the MSDN.
                    ' The test before this throws when the cleaned number is shorter than
                    ' DefaultCountry, which also ends in "".
                    Return FormatGSMNumber(DefaultCountry, CleanNumber.Substring(DefaultCountry.Length), Formato, DefaultCountry)
                Else
                    ' For example, "+391234" has only 7 characters and is rejected here; it is not
                    ' tried by any later branch.
                    Return ""
                End If

            ElseIf CleanNumber(0) = "+"c Then       'Per Check-Numeric viene inviato il parametro con +39 e senza +, quindi i controlli

                ' Cerca se il numero inizia con i prefissi delle country
                For i As Integer = 0 To g_sPrefixCountries.GetUpperBound(0)

                    ' Cerca se il numero inizia con il prefisso dello Stato
                    If CleanNumber.Substring(0, g_sPrefixCountries(i, 0).Length) = g_sPrefixCountries(i, 0) Then

                        ' This branch handles other "+" numbers. Rows are scanned by index, and
                        ' the first row whose code starts the number decides, whether or not the
                        ' length then passes. Substring throws when a code is longer than the
                        ' number. So "+3" passes the "+1" rows, then reaches "+20" at row 23,
                        ' throws, and ends in the Catch.
                        intLenght = 11 + g_sPrefixCountries(i, 0).Length

                        ' The upper limit grows with the code, which leaves at most ten digits
                        ' after it. Example: "+12025550123" has 12 characters, below 13 for "+1",
                        ' so "2025550123" becomes the MSDN. "+447911123456" has 13 characters,
                        ' below 14 for "+44".
                        If CleanNumber.Length > 7 AndAlso CleanNumber.Length < intLenght Then
                            ' The matched table code, "+" included, is passed as Country. The PLUS
                            ' and ZERO layouts therefore keep the detected country instead of the
                            ' default.
                            Return FormatGSMNumber(g_sPrefixCountries(i, 0), CleanNumber.Substring(g_sPrefixCountries(i, 0).Length), Formato, DefaultCountry)
                        Else
                            ' For example, "+1202555012345" has 14 characters, reaches the 13
                            ' limit for "+1", and is rejected.
                            Return ""
                        End If

                    End If

                Next
                ' A "+" number that no row's code starts is rejected. For example, a number
                ' beginning "+383" matches no row and returns "" here.
                Return ""

                ' se inizia con il prefisso di Default senza il +
            ElseIf CleanNumber.Substring(0, DefaultCountry.Length - 1) = DefaultCountry.Substring(1) Then

                ' Controlla la lunghezza
                If CleanNumber.Length < 11 Then
                    ' This branch handles the default code written without "+", comparing
                    ' DefaultCountry.Length - 1 digits (two for "+39"). Under 11 digits the whole
                    ' number is kept as the MSDN, so "3912345678" counts as a national number. The
                    ' branch sets no lower limit, so "393" comes back as a three-digit MSDN.
                    ' Country is passed empty, so FormatGSMNumber uses DefaultCountry where a
                    ' layout needs one.
                    Return FormatGSMNumber("", CleanNumber, Formato, DefaultCountry)
                ElseIf (DefaultCountry + CleanNumber.Substring(DefaultCountry.Length - 1)).Length < 15 Then
                    ' From 11 digits on, the leading code digits are removed. Example: for
                    ' "393281234567", "+39" plus "3281234567" is 13 characters, under 15, so
                    ' "3281234567" is the MSDN. A 14-digit number starting "39" gives 3 + 12 = 15
                    ' and is rejected.
                    Return FormatGSMNumber("", CleanNumber.Substring(DefaultCountry.Length - 1), Formato, DefaultCountry)
                Else
                    Return ""
                End If

            Else
                ' Anything else is taken as a bare national number, and the default code counts
                ' toward the length. With "+39" the number may have 5 to 11 digits. Example:
                ' "3281234567" gives 3 + 10 = 13 and is accepted.
                If (DefaultCountry + CleanNumber).Length > 7 AndAlso (DefaultCountry + CleanNumber).Length < 15 Then
                    ' Country is empty again, so the chosen layout falls back to DefaultCountry.
                    Return FormatGSMNumber("", CleanNumber, Formato, DefaultCountry)
                Else
                    Return ""
                End If

            End If

        Catch ex As Exception
            ' Errors end here with the same "" as a rejected length. Examples are Nothing input
            ' and input too short for one of the Substring calls. A caller cannot tell these cases
            ' apart.
            Return ""
        End Try
    End Function

    '*******************************************************************************
    ' Metodo che formatta il numero
    '*******************************************************************************
    Private Shared Function FormatGSMNumber(ByVal Country As String, ByVal MSDN As String, ByVal Formato As FormatGsm, ByVal DefaultCountry As String) As String
        ' Builds the output from a country code and the MSDN. An empty Country means
        ' CheckGSMNumber detected none, and the PLUS and ZERO layouts then use DefaultCountry
        ' instead.
        Select Case Formato
            Case FormatGsm.ONLY_MSDN
                ' This layout drops any country. "+393281234567", "00393281234567" and
                ' "3281234567" all return "3281234567".
                Return MSDN
            Case FormatGsm.PLUS_COUNTRY_MSDN
                If (Country.Length = 0) Then
                    ' Example: with an empty country, DefaultCountry "+39" and MSDN "3281234567",
                    ' the result is "+393281234567".
                    Return DefaultCountry + MSDN
                Else
                    Return Country + MSDN
                End If
            Case FormatGsm.ZERO_CONUTRY_MSDN
                If (Country.Length = 0) Then
                    ' Replace turns the "+" of "+39" into "00", giving "00393281234567" for MSDN
                    ' "3281234567".
                    Return DefaultCountry.Replace("+", "00") + MSDN
                Else
                    ' Example: "+44" and "7911123456" give "00447911123456".
                    Return Country.Replace("+", "00") + MSDN
                End If
            Case FormatGsm.EXISTCOUNTRY_MSDN
                If (Country.Length = 0) Then
                    ' With no detected country this layout returns the bare MSDN. With a detected
                    ' country it writes the same "00" form as ZERO_CONUTRY_MSDN. So
                    ' "+393281234567" gives "00393281234567", while "393281234567", which takes
                    ' the branch without "+", gives "3281234567".
                    Return MSDN
                Else
                    Return Country.Replace("+", "00") + MSDN
                End If
            Case Else
                Return ""
        End Select

    End Function


    '*******************************************************************************
    ' Inizializza l'array con i prefissi internazionali
    '*******************************************************************************
    Private Shared Sub InitGsmPrefix()

        ' Rows run from 0 to 244, 245 in all, with two columns. A new row needs the upper bound
        ' raised. Only column 0, the code, is read in this file.
        ReDim g_sPrefixCountries(0 To 244, 0 To 1)
        ' La prima colonna è il codice internazionale e la seconda è il nome dello Stato

        g_sPrefixCountries(0, 0) = "+1"
        ' Runs only from CheckGSMNumber while the class lock is held. ReDim puts a fresh array
        ' into the shared field before any row is set. Every row from 0 to 244 must then get a
        ' code, because a row left Nothing would fail on .Length during the scan. Every "+" number
        ' not matched by an earlier row would then return "".
        g_sPrefixCountries(0, 1) = "Northern Mariana Islands"
        ' Rows 0 to 22 all hold "+1". The scan returns on the first match, so for "+1" numbers
        ' only row 0 is ever reached, and the names in column 1 never change the result.
        g_sPrefixCountries(1, 0) = "+1"
        g_sPrefixCountries(1, 1) = "United States Virgin Islands"
        g_sPrefixCountries(2, 0) = "+1"
        g_sPrefixCountries(2, 1) = "United States of America"
        g_sPrefixCountries(3, 0) = "+1"
        g_sPrefixCountries(3, 1) = "Turks and Caicos Islands"
        g_sPrefixCountries(4, 0) = "+1"
        g_sPrefixCountries(4, 1) = "Trinidad and Tobago"
        g_sPrefixCountries(5, 0) = "+1"
        g_sPrefixCountries(5, 1) = "Saint Vincent and the Grenadines"
        g_sPrefixCountries(6, 0) = "+1"
        g_sPrefixCountries(6, 1) = "Saint Lucia"
        g_sPrefixCountries(7, 0) = "+1"
        g_sPrefixCountries(7, 1) = "Anguilla"
        g_sPrefixCountries(8, 0) = "+1"
        g_sPrefixCountries(8, 1) = "Puerto Rico"
        g_sPrefixCountries(9, 0) = "+1"
        g_sPrefixCountries(9, 1) = "Montserrat"
        g_sPrefixCountries(10, 0) = "+1"
        g_sPrefixCountries(10, 1) = "Jamaica"
        g_sPrefixCountries(11, 0) = "+1"
        g_sPrefixCountries(11, 1) = "Bermuda"
        g_sPrefixCountries(12, 0) = "+1"
        g_sPrefixCountries(12, 1) = "Antigua and Barbuda"
        g_sPrefixCountries(13, 0) = "+1"
        g_sPrefixCountries(13, 1) = "Saint Kitts and Nevis"
        g_sPrefixCountries(14, 0) = "+1"
        g_sPrefixCountries(14, 1) = "Barbados"
        g_sPrefixCountries(15, 0) = "+1"
        g_sPrefixCountries(15, 1) = "Guam"
        g_sPrefixCountries(16, 0) = "+1"
        g_sPrefixCountries(16, 1) = "British Virgin Islands"
        g_sPrefixCountries(17, 0) = "+1"
        g_sPrefixCountries(17, 1) = "Canada"
        g_sPrefixCountries(18, 0) = "+1"
        g_sPrefixCountries(18, 1) = "Cayman Islands"
        g_sPrefixCountries(19, 0) = "+1"
        g_sPrefixCountries(19, 1) = "Dominica"
        g_sPrefixCountries(20, 0) = "+1"
        g_sPrefixCountries(20, 1) = "Dominican Republic"
        g_sPrefixCountries(21, 0) = "+1"
        g_sPrefixCountries(21, 1) = "Grenada and Carriacou"
        g_sPrefixCountries(22, 0) = "+1"
        g_sPrefixCountries(22, 1) = "Bahamas"
        ' Codes of different lengths are mixed, such as "+20" and then "+212". Matching is by
        ' whole-code prefix in row order, so a new code placed after a shorter code that starts it
        ' would never be matched.
        g_sPrefixCountries(23, 0) = "+20"
        g_sPrefixCountries(23, 1) = "Egypt"
        g_sPrefixCountries(24, 0) = "+212"
        g_sPrefixCountries(24, 1) = "Morocco"
        g_sPrefixCountries(25, 0) = "+213"
        g_sPrefixCountries(25, 1) = "Algeria"
        g_sPrefixCountries(26, 0) = "+216"
        g_sPrefixCountries(26, 1) = "Tunisia"
        g_sPrefixCountries(27, 0) = "+218"
        g_sPrefixCountries(27, 1) = "Libya"
        g_sPrefixCountries(28, 0) = "+220"
        g_sPrefixCountries(28, 1) = "Gambia"
        g_sPrefixCountries(29, 0) = "+221"
        g_sPrefixCountries(29, 1) = "Senegal"
        g_sPrefixCountries(30, 0) = "+222"
        g_sPrefixCountries(30, 1) = "Mauritania"
        g_sPrefixCountries(31, 0) = "+223"
        g_sPrefixCountries(31, 1) = "Mali"
        g_sPrefixCountries(32, 0) = "+224"
        g_sPrefixCountries(32, 1) = "Guinea"
        g_sPrefixCountries(33, 0) = "+225"
        g_sPrefixCountries(33, 1) = "Côte d'Ivoire"
        g_sPrefixCountries(34, 0) = "+226"
        g_sPrefixCountries(34, 1) = "Burkina Faso"
        g_sPrefixCountries(35, 0) = "+227"
        g_sPrefixCountries(35, 1) = "Niger"
        g_sPrefixCountries(36, 0) = "+228"
        g_sPrefixCountries(36, 1) = "Togolese Republic"
        g_sPrefixCountries(37, 0) = "+229"
        g_sPrefixCountries(37, 1) = "Benin"
        g_sPrefixCountries(38, 0) = "+230"
        g_sPrefixCountries(38, 1) = "Mauritius"
        g_sPrefixCountries(39, 0) = "+231"
        g_sPrefixCountries(39, 1) = "Liberia"
        g_sPrefixCountries(40, 0) = "+232"
        g_sPrefixCountries(40, 1) = "Sierra Leone"
        g_sPrefixCountries(41, 0) = "+233"
        g_sPrefixCountries(41, 1) = "Ghana"
        g_sPrefixCountries(42, 0) = "+234"
        g_sPrefixCountries(42, 1) = "Nigeria"
        g_sPrefixCountries(43, 0) = "+235"
        g_sPrefixCountries(43, 1) = "Chad"
        g_sPrefixCountries(44, 0) = "+236"
        g_sPrefixCountries(44, 1) = "Central African Republic"
        g_sPrefixCountries(45, 0) = "+237"
        g_sPrefixCountries(45, 1) = "Cameroon"
        g_sPrefixCountries(46, 0) = "+238"
        g_sPrefixCountries(46, 1) = "Cape Verde"
        g_sPrefixCountries(47, 0) = "+239"
        g_sPrefixCountries(47, 1) = "São Tome and Principe"
        g_sPrefixCountries(48, 0) = "+240"
        g_sPrefixCountries(48, 1) = "Equatorial Guinea"
        g_sPrefixCountries(49, 0) = "+241"
        g_sPrefixCountries(49, 1) = "Gabonese Republic"
        g_sPrefixCountries(50, 0) = "+242"
        g_sPrefixCountries(50, 1) = "Congo-Brazzaville"
        g_sPrefixCountries(51, 0) = "+243"
        g_sPrefixCountries(51, 1) = "Congo-Kinshasa"
        g_sPrefixCountries(52, 0) = "+244"
        g_sPrefixCountries(52, 1) = "Angola"
        g_sPrefixCountries(53, 0) = "+245"
        g_sPrefixCountries(53, 1) = "Guinea-Bissau"
        g_sPrefixCountries(54, 0) = "+246"
        g_sPrefixCountries(54, 1) = "Diego Garcia"
        g_sPrefixCountries(55, 0) = "+247"
        g_sPrefixCountries(55, 1) = "Ascension"
        g_sPrefixCountries(56, 0) = "+248"
        g_sPrefixCountries(56, 1) = "Seychelles"
        g_sPrefixCountries(57, 0) = "+249"
        g_sPrefixCountries(57, 1) = "Sudan"
        g_sPrefixCountries(58, 0) = "+250"
        g_sPrefixCountries(58, 1) = "Rwandese Republic"
        g_sPrefixCountries(59, 0) = "+251"
        g_sPrefixCountries(59, 1) = "Ethiopia"
        g_sPrefixCountries(60, 0) = "+252"
        g_sPrefixCountries(60, 1) = "Somali Democratic Republic"
        g_sPrefixCountries(61, 0) = "+253"
        g_sPrefixCountries(61, 1) = "Djibouti"
        g_sPrefixCountries(62, 0) = "+254"
        g_sPrefixCountries(62, 1) = "Kenya"
        g_sPrefixCountries(63, 0) = "+255"
        g_sPrefixCountries(63, 1) = "Tanzania"
        g_sPrefixCountries(64, 0) = "+256"
        g_sPrefixCountries(64, 1) = "Uganda"
        g_sPrefixCountries(65, 0) = "+257"
        g_sPrefixCountries(65, 1) = "Burundi"
        g_sPrefixCountries(66, 0) = "+258"
        g_sPrefixCountries(66, 1) = "Mozambique"
        g_sPrefixCountries(67, 0) = "+260"
        g_sPrefixCountries(67, 1) = "Zambia"
        g_sPrefixCountries(68, 0) = "+261"
        g_sPrefixCountries(68, 1) = "Madagascar"
        g_sPrefixCountries(69, 0) = "+262"
        g_sPrefixCountries(69, 1) = "Reunion"
        g_sPrefixCountries(70, 0) = "+263"
        g_sPrefixCountries(70, 1) = "Zimbabwe"
        g_sPrefixCountries(71, 0) = "+264"
        g_sPrefixCountries(71, 1) = "Namibia"
        g_sPrefixCountries(72, 0) = "+265"
        g_sPrefixCountries(72, 1) = "Malawi"
        g_sPrefixCountries(73, 0) = "+266"
        g_sPrefixCountries(73, 1) = "Lesotho"
        g_sPrefixCountries(74, 0) = "+267"
        g_sPrefixCountries(74, 1) = "Botswana"
        g_sPrefixCountries(75, 0) = "+268"
        g_sPrefixCountries(75, 1) = "Swaziland"
        g_sPrefixCountries(76, 0) = "+269"
        g_sPrefixCountries(76, 1) = "Comoros"
        ' "+269" repeats row 76, so row 77 is never matched. The same holds for the "+61" rows 160
        ' and 161 and the "+7" row 190.
        g_sPrefixCountries(77, 0) = "+269"
        g_sPrefixCountries(77, 1) = "Mayotte"
        g_sPrefixCountries(78, 0) = "+27"
        g_sPrefixCountries(78, 1) = "South Africa"
        g_sPrefixCountries(79, 0) = "+290"
        g_sPrefixCountries(79, 1) = "Saint Helena"
        g_sPrefixCountries(80, 0) = "+291"
        g_sPrefixCountries(80, 1) = "Eritrea"
        g_sPrefixCountries(81, 0) = "+297"
        g_sPrefixCountries(81, 1) = "Aruba"
        g_sPrefixCountries(82, 0) = "+298"
        g_sPrefixCountries(82, 1) = "Faroe Islands"
        g_sPrefixCountries(83, 0) = "+299"
        g_sPrefixCountries(83, 1) = "Greenland"
        g_sPrefixCountries(84, 0) = "+30"
        g_sPrefixCountries(84, 1) = "Greece"
        g_sPrefixCountries(85, 0) = "+31"
        g_sPrefixCountries(85, 1) = "Netherlands"
        g_sPrefixCountries(86, 0) = "+32"
        g_sPrefixCountries(86, 1) = "Belgium"
        g_sPrefixCountries(87, 0) = "+33"
        g_sPrefixCountries(87, 1) = "France"
        g_sPrefixCountries(88, 0) = "+34"
        g_sPrefixCountries(88, 1) = "Spain"
        g_sPrefixCountries(89, 0) = "+350"
        g_sPrefixCountries(89, 1) = "Gibraltar"
        g_sPrefixCountries(90, 0) = "+351"
        g_sPrefixCountries(90, 1) = "Portugal"
        g_sPrefixCountries(91, 0) = "+352"
        g_sPrefixCountries(91, 1) = "Luxembourg"
        g_sPrefixCountries(92, 0) = "+353"
        g_sPrefixCountries(92, 1) = "Ireland"
        g_sPrefixCountries(93, 0) = "+354"
        g_sPrefixCountries(93, 1) = "Iceland"
        g_sPrefixCountries(94, 0) = "+355"
        g_sPrefixCountries(94, 1) = "Albania"
        g_sPrefixCountries(95, 0) = "+356"
        g_sPrefixCountries(95, 1) = "Malta"
        g_sPrefixCountries(96, 0) = "+357"
        g_sPrefixCountries(96, 1) = "Cyprus"
        g_sPrefixCountries(97, 0) = "+358"
        g_sPrefixCountries(97, 1) = "Finland"
        g_sPrefixCountries(98, 0) = "+359"
        g_sPrefixCountries(98, 1) = "Bulgaria"
        g_sPrefixCountries(99, 0) = "+36"
        g_sPrefixCountries(99, 1) = "Hungary"
        g_sPrefixCountries(100, 0) = "+370"
        g_sPrefixCountries(100, 1) = "Lithuania"
        g_sPrefixCountries(101, 0) = "+371"
        g_sPrefixCountries(101, 1) = "Latvia"
        g_sPrefixCountries(102, 0) = "+372"
        g_sPrefixCountries(102, 1) = "Estonia"
        g_sPrefixCountries(103, 0) = "+373"
        g_sPrefixCountries(103, 1) = "Moldova"
        g_sPrefixCountries(104, 0) = "+374"
        g_sPrefixCountries(104, 1) = "Armenia"
        g_sPrefixCountries(105, 0) = "+375"
        g_sPrefixCountries(105, 1) = "Belarus"
        g_sPrefixCountries(106, 0) = "+376"
        g_sPrefixCountries(106, 1) = "Andorra"
        g_sPrefixCountries(107, 0) = "+377"
        g_sPrefixCountries(107, 1) = "Monaco"
        g_sPrefixCountries(108, 0) = "+378"
        g_sPrefixCountries(108, 1) = "San Marino"
        g_sPrefixCountries(109, 0) = "+380"
        g_sPrefixCountries(109, 1) = "Ukraine"
        g_sPrefixCountries(110, 0) = "+381"
        g_sPrefixCountries(110, 1) = "Serbia"
        ' Row 244, the last index, is set here out of order, so "+382" is tested after every other
        ' code. None of the other codes is a prefix of "+382".
        g_sPrefixCountries(244, 0) = "+382"
        g_sPrefixCountries(244, 1) = "Montenegro"
        g_sPrefixCountries(111, 0) = "+385"
        g_sPrefixCountries(111, 1) = "Croatia"
        g_sPrefixCountries(112, 0) = "+386"
        g_sPrefixCountries(112, 1) = "Slovenia"
        g_sPrefixCountries(113, 0) = "+387"
        g_sPrefixCountries(113, 1) = "Bosnia and Herzegovina"
        g_sPrefixCountries(114, 0) = "+388"
        g_sPrefixCountries(114, 1) = "Europe"
        g_sPrefixCountries(115, 0) = "+389"
        g_sPrefixCountries(115, 1) = "Macedonia"
        ' DefaultCountry here is the class constant, not CheckGSMNumber's parameter, so these rows
        ' always hold "+39". With the default left unchanged, "+39" numbers are handled by the
        ' first branch before the scan. These rows matter only when a caller passes a different
        ' default.
        g_sPrefixCountries(116, 0) = DefaultCountry
        g_sPrefixCountries(116, 1) = "Italy"
        g_sPrefixCountries(117, 0) = DefaultCountry
        g_sPrefixCountries(117, 1) = "Vatican City State"
        g_sPrefixCountries(118, 0) = "+40"
        g_sPrefixCountries(118, 1) = "Romania"
        g_sPrefixCountries(119, 0) = "+41"
        g_sPrefixCountries(119, 1) = "Switzerland"
        g_sPrefixCountries(120, 0) = "+420"
        g_sPrefixCountries(120, 1) = "Czech Republic"
        g_sPrefixCountries(121, 0) = "+421"
        g_sPrefixCountries(121, 1) = "Slovak Republic"
        g_sPrefixCountries(122, 0) = "+423"
        g_sPrefixCountries(122, 1) = "Liechtenstein"
        g_sPrefixCountries(123, 0) = "+43"
        g_sPrefixCountries(123, 1) = "Austria"
        g_sPrefixCountries(124, 0) = "+44"
        g_sPrefixCountries(124, 1) = "United Kingdom of Great Britain"
        g_sPrefixCountries(125, 0) = "+45"
        g_sPrefixCountries(125, 1) = "Denmark"
        g_sPrefixCountries(126, 0) = "+46"
        g_sPrefixCountries(126, 1) = "Sweden"
        g_sPrefixCountries(127, 0) = "+47"
        g_sPrefixCountries(127, 1) = "Norway"
        g_sPrefixCountries(128, 0) = "+48"
        g_sPrefixCountries(128, 1) = "Poland"
        g_sPrefixCountries(129, 0) = "+49"
        g_sPrefixCountries(129, 1) = "Germany"
        g_sPrefixCountries(130, 0) = "+500"
        g_sPrefixCountries(130, 1) = "Falkland Islands"
        g_sPrefixCountries(131, 0) = "+501"
        g_sPrefixCountries(131, 1) = "Belize"
        g_sPrefixCountries(132, 0) = "+502"
        g_sPrefixCountries(132, 1) = "Guatemala"
        g_sPrefixCountries(133, 0) = "+503"
        g_sPrefixCountries(133, 1) = "El Salvador"
        g_sPrefixCountries(134, 0) = "+504"
        g_sPrefixCountries(134, 1) = "Honduras"
        g_sPrefixCountries(135, 0) = "+505"
        g_sPrefixCountries(135, 1) = "Nicaragua"
        g_sPrefixCountries(136, 0) = "+506"
        g_sPrefixCountries(136, 1) = "Costa Rica"
        g_sPrefixCountries(137, 0) = "+507"
        g_sPrefixCountries(137, 1) = "Panama"
        g_sPrefixCountries(138, 0) = "+508"
        g_sPrefixCountries(138, 1) = "Saint Pierre and Miquelon"
        g_sPrefixCountries(139, 0) = "+509"
        g_sPrefixCountries(139, 1) = "Haiti"
        g_sPrefixCountries(140, 0) = "+51"
        g_sPrefixCountries(140, 1) = "Peru"
        g_sPrefixCountries(141, 0) = "+52"
        g_sPrefixCountries(141, 1) = "Mexico"
        g_sPrefixCountries(142, 0) = "+53"
        g_sPrefixCountries(142, 1) = "Cuba"
        g_sPrefixCountries(143, 0) = "+54"
        g_sPrefixCountries(143, 1) = "Argentine Republic"
        g_sPrefixCountries(144, 0) = "+55"
        g_sPrefixCountries(144, 1) = "Brazil"
        g_sPrefixCountries(145, 0) = "+56"
        g_sPrefixCountries(145, 1) = "Chile"
        g_sPrefixCountries(146, 0) = "+57"
        g_sPrefixCountries(146, 1) = "Colombia"
        g_sPrefixCountries(147, 0) = "+58"
        g_sPrefixCountries(147, 1) = "Venezuela"
        g_sPrefixCountries(148, 0) = "+590"
        g_sPrefixCountries(148, 1) = "Guadeloupe"
        g_sPrefixCountries(149, 0) = "+591"
        g_sPrefixCountries(149, 1) = "Bolivia"
        g_sPrefixCountries(150, 0) = "+592"
        g_sPrefixCountries(150, 1) = "Guyana"
        g_sPrefixCountries(151, 0) = "+593"
        g_sPrefixCountries(151, 1) = "Ecuador"
        g_sPrefixCountries(152, 0) = "+594"
        g_sPrefixCountries(152, 1) = "French Guiana"
        g_sPrefixCountries(153, 0) = "+595"
        g_sPrefixCountries(153, 1) = "Paraguay"
        g_sPrefixCountries(154, 0) = "+596"
        g_sPrefixCountries(154, 1) = "Martinique"
        g_sPrefixCountries(155, 0) = "+597"
        g_sPrefixCountries(155, 1) = "Suriname"
        g_sPrefixCountries(156, 0) = "+598"
        g_sPrefixCountries(156, 1) = "Uruguay"
        g_sPrefixCountries(157, 0) = "+599"
        g_sPrefixCountries(157, 1) = "Netherlands Antilles"
        g_sPrefixCountries(158, 0) = "+60"
        g_sPrefixCountries(158, 1) = "Malaysia"
        g_sPrefixCountries(159, 0) = "+61"
        g_sPrefixCountries(159, 1) = "Australia"
        g_sPrefixCountries(160, 0) = "+61"
        g_sPrefixCountries(160, 1) = "Christmas Island"
        g_sPrefixCountries(161, 0) = "+61"
        g_sPrefixCountries(161, 1) = "Cocos"
        g_sPrefixCountries(162, 0) = "+62"
        g_sPrefixCountries(162, 1) = "Indonesia"
        g_sPrefixCountries(163, 0) = "+63"
        g_sPrefixCountries(163, 1) = "Philippines"
        g_sPrefixCountries(164, 0) = "+64"
        g_sPrefixCountries(164, 1) = "New Zealand"
        g_sPrefixCountries(165, 0) = "+65"
        g_sPrefixCountries(165, 1) = "Singapore"
        g_sPrefixCountries(166, 0) = "+66"
        g_sPrefixCountries(166, 1) = "Thailand"
        g_sPrefixCountries(167, 0) = "+670"
        g_sPrefixCountries(167, 1) = "East Timor"
        g_sPrefixCountries(168, 0) = "+672"
        g_sPrefixCountries(168, 1) = "Australian External Territories"
        g_sPrefixCountries(169, 0) = "+673"
        g_sPrefixCountries(169, 1) = "Brunei Darussalam"
        g_sPrefixCountries(170, 0) = "+674"
        g_sPrefixCountries(170, 1) = "Nauru"
        g_sPrefixCountries(171, 0) = "+675"
        g_sPrefixCountries(171, 1) = "Papua New Guinea"
        g_sPrefixCountries(172, 0) = "+676"
        g_sPrefixCountries(172, 1) = "Tonga"
        g_sPrefixCountries(173, 0) = "+677"
        g_sPrefixCountries(173, 1) = "Solomon Islands"
        g_sPrefixCountries(174, 0) = "+678"
        g_sPrefixCountries(174, 1) = "Vanuatu"
        g_sPrefixCountries(175, 0) = "+679"
        g_sPrefixCountries(175, 1) = "Fiji"
        g_sPrefixCountries(176, 0) = "+680"
        g_sPrefixCountries(176, 1) = "Palau"
        g_sPrefixCountries(177, 0) = "+681"
        g_sPrefixCountries(177, 1) = "Wallis and Futuna"
        g_sPrefixCountries(178, 0) = "+682"
        g_sPrefixCountries(178, 1) = "Cook Islands"
        g_sPrefixCountries(179, 0) = "+683"
        g_sPrefixCountries(179, 1) = "Niue"
        g_sPrefixCountries(180, 0) = "+684"
        g_sPrefixCountries(180, 1) = "American Samoa"
        g_sPrefixCountries(181, 0) = "+685"
        g_sPrefixCountries(181, 1) = "Samoa"
        g_sPrefixCountries(182, 0) = "+686"
        g_sPrefixCountries(182, 1) = "Kiribati"
        g_sPrefixCountries(183, 0) = "+687"
        g_sPrefixCountries(183, 1) = "New Caledonia"
        g_sPrefixCountries(184, 0) = "+688"
        g_sPrefixCountries(184, 1) = "Tuvalu"
        g_sPrefixCountries(185, 0) = "+689"
        g_sPrefixCountries(185, 1) = "French Polynesia"
        g_sPrefixCountries(186, 0) = "+690"
        g_sPrefixCountries(186, 1) = "Tokelau"
        g_sPrefixCountries(187, 0) = "+691"
        g_sPrefixCountries(187, 1) = "Micronesia"
        g_sPrefixCountries(188, 0) = "+692"
        g_sPrefixCountries(188, 1) = "Marshall Islands"
        ' A one-digit code such as "+7" matches every number that starts "+7". Its length limit is
        ' 11 + 2 = 13, so such numbers may have at most 12 characters.
        g_sPrefixCountries(189, 0) = "+7"
        g_sPrefixCountries(189, 1) = "Kazakstan"
        g_sPrefixCountries(190, 0) = "+7"
        g_sPrefixCountries(190, 1) = "Russian Federation"
        g_sPrefixCountries(191, 0) = "+800"
        g_sPrefixCountries(191, 1) = "International Freephone Service"
        g_sPrefixCountries(192, 0) = "+808"
        g_sPrefixCountries(192, 1) = "International Shared Cost Servic"
        g_sPrefixCountries(193, 0) = "+81"
        g_sPrefixCountries(193, 1) = "Japan"
        g_sPrefixCountries(194, 0) = "+82"
        g_sPrefixCountries(194, 1) = "Korea"
        g_sPrefixCountries(195, 0) = "+84"
        g_sPrefixCountries(195, 1) = "Viet Nam"
        g_sPrefixCountries(196, 0) = "+850"
        g_sPrefixCountries(196, 1) = "Korea"
        g_sPrefixCountries(197, 0) = "+852"
        g_sPrefixCountries(197, 1) = "Hong Kong"
        g_sPrefixCountries(198, 0) = "+853"
        g_sPrefixCountries(198, 1) = "Macao"
        g_sPrefixCountries(199, 0) = "+855"
        g_sPrefixCountries(199, 1) = "Cambodia"
        g_sPrefixCountries(200, 0) = "+856"
        g_sPrefixCountries(200, 1) = "Lao People's Democratic Republic"
        g_sPrefixCountries(201, 0) = "+86"
        g_sPrefixCountries(201, 1) = "China"
        g_sPrefixCountries(202, 0) = "+870"
        g_sPrefixCountries(202, 1) = "Inmarsat Single Number Access"
        g_sPrefixCountries(203, 0) = "+871"
        g_sPrefixCountries(203, 1) = "Inmarsat Atlantic Ocean-East"
        g_sPrefixCountries(204, 0) = "+872"
        g_sPrefixCountries(204, 1) = "Inmarsat Pacific Ocean"
        g_sPrefixCountries(205, 0) = "+873"
        g_sPrefixCountries(205, 1) = "Inmarsat Indian Ocean"
        g_sPrefixCountries(206, 0) = "+874"
        g_sPrefixCountries(206, 1) = "Inmarsat Atlantic Ocean-West"
        g_sPrefixCountries(207, 0) = "+878"
        g_sPrefixCountries(207, 1) = "Universal Personal Telecommunica"
        g_sPrefixCountries(208, 0) = "+880"
        g_sPrefixCountries(208, 1) = "Bangladesh"
        g_sPrefixCountries(209, 0) = "+881"
        g_sPrefixCountries(209, 1) = "Global Mobile Satellite System"
        g_sPrefixCountries(210, 0) = "+882"
        g_sPrefixCountries(210, 1) = "International Networks"
        g_sPrefixCountries(211, 0) = "+886"
        g_sPrefixCountries(211, 1) = "Taiwan"
        g_sPrefixCountries(212, 0) = "+90"
        g_sPrefixCountries(212, 1) = "Turkey"
        g_sPrefixCountries(213, 0) = "+91"
        g_sPrefixCountries(213, 1) = "India"
        g_sPrefixCountries(214, 0) = "+92"
        g_sPrefixCountries(214, 1) = "Pakistan"
        g_sPrefixCountries(215, 0) = "+93"
        g_sPrefixCountries(215, 1) = "Afghanistan"
        g_sPrefixCountries(216, 0) = "+94"
        g_sPrefixCountries(216, 1) = "Sri Lanka"
        g_sPrefixCountries(217, 0) = "+95"
        g_sPrefixCountries(217, 1) = "Myanmar"
        g_sPrefixCountries(218, 0) = "+960"
        g_sPrefixCountries(218, 1) = "Maldives"
        g_sPrefixCountries(219, 0) = "+961"
        g_sPrefixCountries(219, 1) = "Lebanon"
        g_sPrefixCountries(220, 0) = "+962"
        g_sPrefixCountries(220, 1) = "Jordan"
        g_sPrefixCountries(221, 0) = "+963"
        g_sPrefixCountries(221, 1) = "Syrian Arab Republic"
        g_sPrefixCountries(222, 0) = "+964"
        g_sPrefixCountries(222, 1) = "Iraq"
        g_sPrefixCountries(223, 0) = "+965"
        g_sPrefixCountries(223, 1) = "Kuwait"
        g_sPrefixCountries(224, 0) = "+966"
        g_sPrefixCountries(224, 1) = "Saudi Arabia"
        g_sPrefixCountries(225, 0) = "+967"
        g_sPrefixCountries(225, 1) = "Yemen"
        g_sPrefixCountries(226, 0) = "+968"
        g_sPrefixCountries(226, 1) = "Oman"
        g_sPrefixCountries(227, 0) = "+970"
        g_sPrefixCountries(227, 1) = "Palestine"
        g_sPrefixCountries(228, 0) = "+971"
        g_sPrefixCountries(228, 1) = "United Arab Emirates"
        g_sPrefixCountries(229, 0) = "+972"
        g_sPrefixCountries(229, 1) = "Israel"
        g_sPrefixCountries(230, 0) = "+973"
        g_sPrefixCountries(230, 1) = "Bahrain"
        g_sPrefixCountries(231, 0) = "+974"
        g_sPrefixCountries(231, 1) = "Qatar"
        g_sPrefixCountries(232, 0) = "+975"
        g_sPrefixCountries(232, 1) = "Bhutan"
        g_sPrefixCountries(233, 0) = "+976"
        g_sPrefixCountries(233, 1) = "Mongolia"
        g_sPrefixCountries(234, 0) = "+977"
        g_sPrefixCountries(234, 1) = "Nepal"
        g_sPrefixCountries(235, 0) = "+979"
        g_sPrefixCountries(235, 1) = "International Premium Rate Servi"
        g_sPrefixCountries(236, 0) = "+98"
        g_sPrefixCountries(236, 1) = "Iran"
        g_sPrefixCountries(237, 0) = "+991"
        g_sPrefixCountries(237, 1) = "International Public Corresponde"
        g_sPrefixCountries(238, 0) = "+992"
        g_sPrefixCountries(238, 1) = "Tajikistan"
        g_sPrefixCountries(239, 0) = "+993"
        g_sPrefixCountries(239, 1) = "Turkmenistan"
        g_sPrefixCountries(240, 0) = "+994"
        g_sPrefixCountries(240, 1) = "Azerbaijani Republic"
        g_sPrefixCountries(241, 0) = "+995"
        g_sPrefixCountries(241, 1) = "Georgia"
        g_sPrefixCountries(242, 0) = "+996"
        g_sPrefixCountries(242, 1) = "Kyrgyz Republic"
        ' This fills row 243. Together with row 244 above, every row up to the upper bound now has
        ' a code and a name.
        g_sPrefixCountries(243, 0) = "+998"
        g_sPrefixCountries(243, 1) = "Uzbekistan"

    End Sub

End Class
End Namespace
