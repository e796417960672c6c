Option Compare Text

''' <summary>
''' Returns the random offset that each key builder adds to every numeric part before encoding.
''' System.Random.Next excludes its upper bound, so the value lies in 10000..19949 and always has
''' five digits. A new System.Random is created on each call.
''' </summary>
Module modLizenz

    Public Function GetRNDNummer() As Long
        ' Rückgabemerker
        GetRNDNummer = 0
        ' Hilfsvariable für Debug
        Dim strAktuell As String
        ' Zufallsgenerator
        Dim randomGen As New System.Random()
        Dim intRND As Long
        strAktuell = ""
        ' Zufallszahl zwischen 10000 & 19950 erzeugen
        intRND = randomGen.Next(10000, 19950)
        ' Rückgabewert übergeben und Funktionsende
        GetRNDNummer = intRND
        strAktuell = "Start"
    End Function

    ''' <summary>
    ''' Turns a name or place into the number stored in the keys. The text is upper-cased and the
    ''' UTF-16 codes of all its characters are added up. For example "ab" becomes "AB" and yields 65
    ''' + 66 = 131, and an empty string yields 0. Only the sum counts, so letter order and case are
    ''' ignored: "AB" and "BA" give the same value.
    ''' </summary>
    Public Function GetStringInt(ByVal strAktuell As String) As Long
        ' Rückgabemerker
        GetStringInt = 0
        ' Hilfsvariable für Debug
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Jeden Buchstaben übersetzen
            GetStringInt += AscW(strCharAktuell.ToString)
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Checks only the shape of a decoded key. Split at "-", it must give exactly six parts of
    ''' exactly five characters each, such as "12345-12345-12345-12345-12345-12345". The characters
    ''' themselves are not examined; callers separately reject the space that the decoders write for
    ''' unknown letters. An empty string splits into one empty part and fails.
    ''' </summary>
    Public Function CheckKey(ByVal strKey As String) As Boolean
        ' Rückgabemerker
        CheckKey = True
        ' Hilfsvariable für Debug
        Dim strAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        Dim intCount As Long = 0
        ' CheckKey starts True and can only be set to False. A single part that is too short or
        ' too long therefore fails the whole key, wherever it sits, and a later good part cannot
        ' undo that.
        For Each strAktuell In strTeile
            ' Zähler hochsetzen
            intCount += 1
            ' Jeder Teilstring muß 5 Zeichen lang sein
            If strAktuell.Length <> 5 Then CheckKey = False
        Next
        ' Key muß 6 Teilstrings haben
        If intCount <> 6 Then CheckKey = False
    End Function

    ''' <summary>
    ''' Encodes a string of digits into letters with the first substitution table, one letter per
    ''' digit; for example "10000" becomes "XHHHH". Any character that is not a digit, including
    ''' "-", matches no case and contributes nothing, so it silently disappears. That is why the
    ''' key-level functions split at "-" before calling this and rejoin the parts afterwards.
    ''' GetStringDecrypt is its exact inverse.
    ''' </summary>
    Public Function GetStringEncrypt(ByVal strAktuell As String) As String
        ' Rückgabemerker
        GetStringEncrypt = ""
        ' Hilfsvariable für Debug
        Dim strAktuellEncrypt As String
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Jeden Buchstaben übersetzen
            strAktuellEncrypt = ""
            Select Case strCharAktuell.ToString
                Case "0"
                    strAktuellEncrypt = "H"
                Case "1"
                    strAktuellEncrypt = "X"
                Case "2"
                    strAktuellEncrypt = "R"
                Case "3"
                    strAktuellEncrypt = "F"
                Case "4"
                    strAktuellEncrypt = "A"
                Case "5"
                    strAktuellEncrypt = "S"
                Case "6"
                    strAktuellEncrypt = "U"
                Case "7"
                    strAktuellEncrypt = "K"
                Case "8"
                    strAktuellEncrypt = "C"
                Case "9"
                    strAktuellEncrypt = "L"
            End Select
            ' Aktuellen Buchstaben an Rückgabemerker anfügen
            GetStringEncrypt += strAktuellEncrypt
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Reverses GetStringEncrypt: after upper-casing, each of the ten letters of its table becomes
    ''' the digit it stands for. Unlike the encoder, every other character, including digits and
    ''' "-", becomes one space, so the output has the same length as the input. Callers rely on
    ''' this: a key with a foreign letter still passes the length test in CheckKey but is caught by
    ''' searching for a space.
    ''' </summary>
    Public Function GetStringDecrypt(ByVal strAktuell As String) As String
        ' Rückgabemerker 
        GetStringDecrypt = ""
        ' Hilfsvariable für Debug
        Dim strAktuellDecrypt As String
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Jeden Buchstaben übersetzen
            strAktuellDecrypt = ""
            ' Because of Option Compare Text, these string cases match letters regardless of case,
            ' in addition to the UCase above.
            Select Case strCharAktuell.ToString
                Case "H"
                    strAktuellDecrypt = "0"
                Case "X"
                    strAktuellDecrypt = "1"
                Case "R"
                    strAktuellDecrypt = "2"
                Case "F"
                    strAktuellDecrypt = "3"
                Case "A"
                    strAktuellDecrypt = "4"
                Case "S"
                    strAktuellDecrypt = "5"
                Case "U"
                    strAktuellDecrypt = "6"
                Case "K"
                    strAktuellDecrypt = "7"
                Case "C"
                    strAktuellDecrypt = "8"
                Case "L"
                    strAktuellDecrypt = "9"
                ' The space marks a character that is not part of this table.
                ' GetLizenzGesamtDetail and the Make functions reject any decoded key containing
                ' one, which also keeps non-digits away from CLng in the detail parsers.
                Case Else
                    strAktuellDecrypt = " "
            End Select
            ' Aktuellen Buchstaben an Rückgabemerker anfügen
            GetStringDecrypt += strAktuellDecrypt
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Uses the same digit-to-letter scheme as GetStringEncrypt but a second table, inverted by
    ''' GetStringDecrypt2. Non-digits are dropped in the same way. Because the tables differ, a
    ''' string encoded with one table and decoded with another gives different digits or spaces.
    ''' </summary>
    Public Function GetStringEncrypt2(ByVal strAktuell As String) As String
        ' Rückgabemerker
        GetStringEncrypt2 = ""
        ' Hilfsvariable für Debug
        Dim strAktuellEncrypt As String
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Jeden Buchstaben übersetzen
            strAktuellEncrypt = ""
            Select Case strCharAktuell.ToString
                Case "0"
                    strAktuellEncrypt = "T"
                Case "1"
                    strAktuellEncrypt = "E"
                Case "2"
                    strAktuellEncrypt = "U"
                Case "3"
                    strAktuellEncrypt = "R"
                Case "4"
                    strAktuellEncrypt = "Y"
                Case "5"
                    strAktuellEncrypt = "P"
                Case "6"
                    strAktuellEncrypt = "V"
                Case "7"
                    strAktuellEncrypt = "S"
                Case "8"
                    strAktuellEncrypt = "X"
                Case "9"
                    strAktuellEncrypt = "L"
            End Select
            ' Aktuellen Buchstaben an Rückgabemerker anfügen
            GetStringEncrypt2 += strAktuellEncrypt
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Inverse of GetStringEncrypt2. Letters outside its ten become a space, so the length is kept
    ''' and bad input stays detectable.
    ''' </summary>
    Public Function GetStringDecrypt2(ByVal strAktuell As String) As String
        ' Rückgabemerker 
        GetStringDecrypt2 = ""
        ' Hilfsvariable für Debug
        Dim strAktuellDecrypt As String
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Cleared before each character. Every branch below, including Case Else, then sets
            ' exactly one character.
            strAktuellDecrypt = ""
            Select Case strCharAktuell.ToString
                Case "T"
                    strAktuellDecrypt = "0"
                Case "E"
                    strAktuellDecrypt = "1"
                Case "U"
                    strAktuellDecrypt = "2"
                Case "R"
                    strAktuellDecrypt = "3"
                Case "Y"
                    strAktuellDecrypt = "4"
                Case "P"
                    strAktuellDecrypt = "5"
                Case "V"
                    strAktuellDecrypt = "6"
                Case "S"
                    strAktuellDecrypt = "7"
                Case "X"
                    strAktuellDecrypt = "8"
                Case "L"
                    strAktuellDecrypt = "9"
                Case Else
                    strAktuellDecrypt = " "
            End Select
            ' Aktuellen Buchstaben an Rückgabemerker anfügen
            GetStringDecrypt2 += strAktuellDecrypt
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Third digit-to-letter table, inverted by GetStringDecrypt3. Case and dropped non-digits
    ''' follow the same rules as the first table.
    ''' </summary>
    Public Function GetStringEncrypt3(ByVal strAktuell As String) As String
        ' Rückgabemerker
        GetStringEncrypt3 = ""
        ' Hilfsvariable für Debug
        Dim strAktuellEncrypt As String
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Jeden Buchstaben übersetzen
            strAktuellEncrypt = ""
            Select Case strCharAktuell.ToString
                Case "0"
                    strAktuellEncrypt = "P"
                Case "1"
                    strAktuellEncrypt = "N"
                Case "2"
                    strAktuellEncrypt = "H"
                Case "3"
                    strAktuellEncrypt = "X"
                Case "4"
                    strAktuellEncrypt = "L"
                Case "5"
                    strAktuellEncrypt = "Z"
                Case "6"
                    strAktuellEncrypt = "T"
                Case "7"
                    strAktuellEncrypt = "A"
                Case "8"
                    strAktuellEncrypt = "E"
                Case "9"
                    strAktuellEncrypt = "S"
            End Select
            ' Aktuellen Buchstaben an Rückgabemerker anfügen
            GetStringEncrypt3 += strAktuellEncrypt
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Inverse of GetStringEncrypt3; any character outside its table turns into a space.
    ''' </summary>
    Public Function GetStringDecrypt3(ByVal strAktuell As String) As String
        ' Rückgabemerker 
        GetStringDecrypt3 = ""
        ' Hilfsvariable für Debug
        Dim strAktuellDecrypt As String
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Jeden Buchstaben übersetzen
            strAktuellDecrypt = ""
            Select Case strCharAktuell.ToString
                Case "P"
                    strAktuellDecrypt = "0"
                Case "N"
                    strAktuellDecrypt = "1"
                Case "H"
                    strAktuellDecrypt = "2"
                Case "X"
                    strAktuellDecrypt = "3"
                Case "L"
                    strAktuellDecrypt = "4"
                Case "Z"
                    strAktuellDecrypt = "5"
                Case "T"
                    strAktuellDecrypt = "6"
                Case "A"
                    strAktuellDecrypt = "7"
                Case "E"
                    strAktuellDecrypt = "8"
                Case "S"
                    strAktuellDecrypt = "9"
                Case Else
                    strAktuellDecrypt = " "
            End Select
            ' Aktuellen Buchstaben an Rückgabemerker anfügen
            GetStringDecrypt3 += strAktuellDecrypt
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Fourth table. GetKeyEncrypted4 uses it for the additional key, so the letters of that key
    ''' come from this table, not from the first one. GetStringDecrypt4 reverses it.
    ''' </summary>
    Public Function GetStringEncrypt4(ByVal strAktuell As String) As String
        ' Rückgabemerker
        GetStringEncrypt4 = ""
        ' Hilfsvariable für Debug
        Dim strAktuellEncrypt As String
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Jeden Buchstaben übersetzen
            strAktuellEncrypt = ""
            Select Case strCharAktuell.ToString
                Case "0"
                    strAktuellEncrypt = "K"
                Case "1"
                    strAktuellEncrypt = "C"
                Case "2"
                    strAktuellEncrypt = "W"
                Case "3"
                    strAktuellEncrypt = "I"
                Case "4"
                    strAktuellEncrypt = "D"
                Case "5"
                    strAktuellEncrypt = "Y"
                Case "6"
                    strAktuellEncrypt = "Q"
                Case "7"
                    strAktuellEncrypt = "R"
                Case "8"
                    strAktuellEncrypt = "N"
                Case "9"
                    strAktuellEncrypt = "A"
            End Select
            ' Aktuellen Buchstaben an Rückgabemerker anfügen
            GetStringEncrypt4 += strAktuellEncrypt
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Inverse of GetStringEncrypt4, used through GetKeyDecrypted4 when an additional key is
    ''' checked. Characters outside the table become spaces.
    ''' </summary>
    Public Function GetStringDecrypt4(ByVal strAktuell As String) As String
        ' Rückgabemerker 
        GetStringDecrypt4 = ""
        ' Hilfsvariable für Debug
        Dim strAktuellDecrypt As String
        Dim strCharAktuell As Char
        ' Großbuchstaben draus machen
        strAktuell = UCase(strAktuell)
        ' Durch den String durchlaufen
        For Each strCharAktuell In strAktuell
            ' Jeden Buchstaben übersetzen
            strAktuellDecrypt = ""
            Select Case strCharAktuell.ToString
                Case "K"
                    strAktuellDecrypt = "0"
                Case "C"
                    strAktuellDecrypt = "1"
                Case "W"
                    strAktuellDecrypt = "2"
                Case "I"
                    strAktuellDecrypt = "3"
                Case "D"
                    strAktuellDecrypt = "4"
                Case "Y"
                    strAktuellDecrypt = "5"
                Case "Q"
                    strAktuellDecrypt = "6"
                Case "R"
                    strAktuellDecrypt = "7"
                Case "N"
                    strAktuellDecrypt = "8"
                Case "A"
                    strAktuellDecrypt = "9"
                ' Some letters occur in several tables with different digits; for example "A"
                ' decodes to 4 with the first table and to 9 here. A key must therefore be decoded
                ' with the table it was encoded with.
                Case Else
                    strAktuellDecrypt = " "
            End Select
            ' Aktuellen Buchstaben an Rückgabemerker anfügen
            GetStringDecrypt4 += strAktuellDecrypt
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Encodes a whole key. The plain key is split at "-", each part is encoded with the first
    ''' table, and the parts are joined again with "-". For "10000-20000" the result is
    ''' "XHHHH-RHHHH". The dashes survive only because they are handled here; GetStringEncrypt on
    ''' its own would drop them.
    ''' </summary>
    Public Function GetKeyEncrypted(ByVal strKey As String) As String
        ' Rückgabemerker
        GetKeyEncrypted = ""
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        ' und übersetzen
        For Each strTeilAktuell In strTeile
            ' Aktuellen Teil an Rückgabemerker anfügen
            If GetKeyEncrypted <> "" Then
                ' A dash is written only once the result is non-empty. If the first part encodes
                ' to nothing (an empty part, or one without digits), the next part starts the
                ' string without a dash. The number of parts then shrinks, and CheckKey rejects
                ' the key later.
                GetKeyEncrypted += "-" & GetStringEncrypt(strTeilAktuell)
            Else
                GetKeyEncrypted = GetStringEncrypt(strTeilAktuell)
            End If
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Decodes a key made by GetKeyEncrypted. It splits at "-", decodes each part with the first
    ''' table and rejoins them, so "XHHHH-RHHHH" gives back "10000-20000". Foreign letters come back
    ''' as spaces, and part lengths stay unchanged.
    ''' </summary>
    Public Function GetKeyDecrypted(ByVal strKey As String) As String
        ' Rückgabemerker
        GetKeyDecrypted = ""
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        ' und übersetzen
        For Each strTeilAktuell In strTeile
            ' Aktuellen Teil an Rückgabemerker anfügen
            If GetKeyDecrypted <> "" Then
                GetKeyDecrypted += "-" & GetStringDecrypt(strTeilAktuell)
            Else
                GetKeyDecrypted = GetStringDecrypt(strTeilAktuell)
            End If
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Builds the encoded form of the Registrierkey. It calls GetStringEncrypt, the first table,
    ''' exactly like GetKeyEncrypted, so both return the same text for the same input.
    ''' GetKeyDecrypted2 must stay matched with it.
    ''' </summary>
    Public Function GetKeyEncrypted2(ByVal strKey As String) As String
        ' Rückgabemerker
        GetKeyEncrypted2 = ""
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        ' und übersetzen
        For Each strTeilAktuell In strTeile
            ' Aktuellen Teil an Rückgabemerker anfügen
            If GetKeyEncrypted2 <> "" Then
                GetKeyEncrypted2 += "-" & GetStringEncrypt(strTeilAktuell)
            Else
                GetKeyEncrypted2 = GetStringEncrypt(strTeilAktuell)
            End If
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Decoder paired with GetKeyEncrypted2; like it, it uses the first table through
    ''' GetStringDecrypt. MakeFreischaltkey and GetLizenzGesamtDetail decode Registrierkeys through
    ''' this function.
    ''' </summary>
    Public Function GetKeyDecrypted2(ByVal strKey As String) As String
        ' Rückgabemerker
        GetKeyDecrypted2 = ""
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        ' und übersetzen
        For Each strTeilAktuell In strTeile
            ' Aktuellen Teil an Rückgabemerker anfügen
            If GetKeyDecrypted2 <> "" Then
                GetKeyDecrypted2 += "-" & GetStringDecrypt(strTeilAktuell)
            Else
                GetKeyDecrypted2 = GetStringDecrypt(strTeilAktuell)
            End If
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Encodes the Freischaltkey, also through GetStringEncrypt and so with the first table.
    ''' GetKeyDecrypted3 is its counterpart.
    ''' </summary>
    Public Function GetKeyEncrypted3(ByVal strKey As String) As String
        ' Rückgabemerker
        GetKeyEncrypted3 = ""
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        ' und übersetzen
        For Each strTeilAktuell In strTeile
            ' Aktuellen Teil an Rückgabemerker anfügen
            If GetKeyEncrypted3 <> "" Then
                GetKeyEncrypted3 += "-" & GetStringEncrypt(strTeilAktuell)
            Else
                GetKeyEncrypted3 = GetStringEncrypt(strTeilAktuell)
            End If
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Counterpart of GetKeyEncrypted3, decoding with the first table. GetLizenzGesamtDetail uses
    ''' it for the Freischaltkey.
    ''' </summary>
    Public Function GetKeyDecrypted3(ByVal strKey As String) As String
        ' Rückgabemerker
        GetKeyDecrypted3 = ""
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        ' und übersetzen
        For Each strTeilAktuell In strTeile
            ' Aktuellen Teil an Rückgabemerker anfügen
            If GetKeyDecrypted3 <> "" Then
                GetKeyDecrypted3 += "-" & GetStringDecrypt(strTeilAktuell)
            Else
                GetKeyDecrypted3 = GetStringDecrypt(strTeilAktuell)
            End If
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Encodes the additional key with the fourth table, so for the same digits its letters differ
    ''' from those of the other three keys. Splitting and joining at "-" work as in GetKeyEncrypted.
    ''' </summary>
    Public Function GetKeyEncrypted4(ByVal strKey As String) As String
        ' Rückgabemerker
        GetKeyEncrypted4 = ""
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        ' und übersetzen
        For Each strTeilAktuell In strTeile
            ' Aktuellen Teil an Rückgabemerker anfügen
            If GetKeyEncrypted4 <> "" Then
                GetKeyEncrypted4 += "-" & GetStringEncrypt4(strTeilAktuell)
            Else
                GetKeyEncrypted4 = GetStringEncrypt4(strTeilAktuell)
            End If
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Decodes with the fourth table. A key made with another table decodes here to different
    ''' digits or to spaces.
    ''' </summary>
    Public Function GetKeyDecrypted4(ByVal strKey As String) As String
        ' Rückgabemerker
        GetKeyDecrypted4 = ""
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' Teile erst mal trennen
        Dim strTeile() As String = Split(strKey, "-")
        ' und übersetzen
        For Each strTeilAktuell In strTeile
            ' Aktuellen Teil an Rückgabemerker anfügen
            If GetKeyDecrypted4 <> "" Then
                GetKeyDecrypted4 += "-" & GetStringDecrypt4(strTeilAktuell)
            Else
                GetKeyDecrypted4 = GetStringDecrypt4(strTeilAktuell)
            End If
        Next
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
    End Function

    ''' <summary>
    ''' Parsed form of the plain Lizenzkey. Each str field holds the raw five-digit part as it stood
    ''' in the key, still including the random offset. Each int field holds the number after
    ''' GetLizenzkeyDetail has removed the offset, except intRNDNummer, which is the offset itself.
    ''' After any parse failure all fields are empty or zero.
    ''' </summary>
    Public Structure LizenzkeyDetail
        Dim Lizenzkey As String
        ''' <summary>
        ''' Random offset part. Every other value in the key was stored as the value plus a fixed
        ''' multiple of it.
        ''' </summary>
        Dim strRNDNummer As String
        Dim intRNDNummer As Long
        Dim strKunde As String
        ''' <summary>
        ''' The GetStringInt sum of the customer name, once the offset is removed.
        ''' GetLizenzGesamtDetail compares it with the name entered.
        ''' </summary>
        Dim intKunde As Long
        Dim strOrt As String
        Dim intOrt As Long
        Dim strLizenzart As String
        Dim intLizenzart As Long
        Dim strIDProduktgruppe As String
        Dim intIDProduktgruppe As Long
        Dim strLizenznummer As String
        Dim intLizenznummer As Long
    End Structure

    ''' <summary>
    ''' Parses a decoded Lizenzkey by position: intKunde, intOrt, intRNDNummer, intLizenznummer,
    ''' intLizenzart, intIDProduktgruppe. The offset is only known after the third part has been
    ''' read, so all subtraction happens after the loop. An empty string returns the zeroed
    ''' structure. The input must already be digits: CLng throws on any other part, and nothing here
    ''' catches it.
    ''' </summary>
    Public Function GetLizenzkeyDetail(ByVal strLizenzkey As String) As LizenzkeyDetail
        ' Rückgabemerker erzeugen
        Dim aktLizenzkeyDetail As New LizenzkeyDetail
        ' Rückgabemerker vorbelegen
        aktLizenzkeyDetail.Lizenzkey = ""
        aktLizenzkeyDetail.strRNDNummer = ""
        aktLizenzkeyDetail.intRNDNummer = 0
        aktLizenzkeyDetail.strKunde = ""
        aktLizenzkeyDetail.intKunde = 0
        aktLizenzkeyDetail.strOrt = ""
        aktLizenzkeyDetail.intOrt = 0
        aktLizenzkeyDetail.strLizenzart = ""
        aktLizenzkeyDetail.intLizenzart = 0
        aktLizenzkeyDetail.strIDProduktgruppe = ""
        aktLizenzkeyDetail.intIDProduktgruppe = 0
        aktLizenzkeyDetail.strLizenznummer = ""
        aktLizenzkeyDetail.intLizenznummer = 0
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        ' An empty key skips parsing altogether. Lizenzkey stays "", so callers can tell that
        ' nothing was read.
        If strLizenzkey <> "" Then
            aktLizenzkeyDetail.Lizenzkey = strLizenzkey
            ' Zähler vorbelegen
            Dim intIndex As Int16 = 0
            ' Teile erst mal trennen und durchlaufen
            For Each strTeilAktuell In Split(strLizenzkey, "-")
                ' intIndex selects the field for each part by position. Parts beyond the sixth
                ' match no case and are ignored here, but they are still counted.
                Select Case intIndex
                    Case 0
                        aktLizenzkeyDetail.strKunde = strTeilAktuell
                        aktLizenzkeyDetail.intKunde = CLng(strTeilAktuell)
                    Case 1
                        aktLizenzkeyDetail.strOrt = strTeilAktuell
                        aktLizenzkeyDetail.intOrt = CLng(strTeilAktuell)
                    Case 2
                        aktLizenzkeyDetail.strRNDNummer = strTeilAktuell
                        aktLizenzkeyDetail.intRNDNummer = CLng(strTeilAktuell)
                    Case 3
                        aktLizenzkeyDetail.strLizenznummer = strTeilAktuell
                        aktLizenzkeyDetail.intLizenznummer = CLng(strTeilAktuell)
                    Case 4
                        aktLizenzkeyDetail.strLizenzart = strTeilAktuell
                        aktLizenzkeyDetail.intLizenzart = CLng(strTeilAktuell)
                    Case 5
                        aktLizenzkeyDetail.strIDProduktgruppe = strTeilAktuell
                        aktLizenzkeyDetail.intIDProduktgruppe = CLng(strTeilAktuell)
                End Select
                ' Counted for every part, so the test after the loop sees the real number of
                ' parts.
                intIndex += 1
            Next
            ' Any count other than exactly six discards everything read so far, including the key
            ' text, so a partly parsed key never reaches the result.
            If intIndex <> 6 Then
                aktLizenzkeyDetail.Lizenzkey = ""
                aktLizenzkeyDetail.strRNDNummer = ""
                aktLizenzkeyDetail.intRNDNummer = 0
                aktLizenzkeyDetail.strKunde = ""
                aktLizenzkeyDetail.intKunde = 0
                aktLizenzkeyDetail.strOrt = ""
                aktLizenzkeyDetail.intOrt = 0
                aktLizenzkeyDetail.strLizenzart = ""
                aktLizenzkeyDetail.intLizenzart = 0
                aktLizenzkeyDetail.strIDProduktgruppe = ""
                aktLizenzkeyDetail.intIDProduktgruppe = 0
                aktLizenzkeyDetail.strLizenznummer = ""
                aktLizenzkeyDetail.intLizenznummer = 0
            Else
                ' RND Wert abziehen
                aktLizenzkeyDetail.intKunde -= aktLizenzkeyDetail.intRNDNummer
                ' Removes the random offset with the multiplier each field was stored with: once
                ' for intKunde and intOrt, twice for intLizenznummer, four times for intLizenzart
                ' and three times for intIDProduktgruppe. Example: offset 12000 and raw place part
                ' 12450 give intOrt 450. These multipliers must stay identical to the ones used
                ' when the key was built.
                aktLizenzkeyDetail.intOrt -= aktLizenzkeyDetail.intRNDNummer
                aktLizenzkeyDetail.intLizenznummer -= (2 * aktLizenzkeyDetail.intRNDNummer)
                aktLizenzkeyDetail.intLizenzart -= (4 * aktLizenzkeyDetail.intRNDNummer)
                aktLizenzkeyDetail.intIDProduktgruppe -= (3 * aktLizenzkeyDetail.intRNDNummer)
            End If
        End If
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
        Return aktLizenzkeyDetail
    End Function

    ''' <summary>
    ''' Parsed form of the Registrierkey, which MakeRegistrierkey builds from the Lizenzkey data and
    ''' the volume serial number. As in LizenzkeyDetail, str fields keep the raw parts and int
    ''' fields hold the values after removing the offset intRNDNummer2. strHDNrGesamt and
    ''' intHDNrGesamt are not parts of the key; they are rebuilt from intHDNr1 and intHDNr2.
    ''' </summary>
    Public Structure RegistrierkeyDetail
        Dim Registrierkey As String
        Dim strRNDNummer2 As String
        Dim intRNDNummer2 As Long
        Dim strKunde As String
        Dim intKunde As Long
        Dim strOrt As String
        Dim intOrt As Long
        Dim strLizenznummer As String
        Dim intLizenznummer As Long
        ''' <summary>
        ''' After subtraction, "1" followed by the first four digits of the eight-digit serial
        ''' string.
        ''' </summary>
        Dim strHDNr1 As String
        Dim intHDNr1 As Long
        ''' <summary>
        ''' After subtraction, "1" followed by the last four digits of the eight-digit serial
        ''' string.
        ''' </summary>
        Dim strHDNr2 As String
        Dim intHDNr2 As Long
        Dim strHDNrGesamt As String
        Dim intHDNrGesamt As Long
    End Structure

    ''' <summary>
    ''' Parses a decoded Registrierkey by position, in the order MakeRegistrierkey writes it:
    ''' intLizenznummer, intRNDNummer2, intHDNr2, intOrt, intHDNr1, intKunde. Empty input, the
    ''' six-part rule and the digits-only requirement for CLng are the same as in
    ''' GetLizenzkeyDetail.
    ''' </summary>
    Public Function GetRegistrierkeyDetail(ByVal strRegistrierkey As String) As RegistrierkeyDetail
        ' Rückgabemerker erzeugen
        Dim aktRegistrierkeyDetail As New RegistrierkeyDetail
        ' Rückgabemerker vorbelegen
        aktRegistrierkeyDetail.Registrierkey = ""
        aktRegistrierkeyDetail.strRNDNummer2 = ""
        aktRegistrierkeyDetail.intRNDNummer2 = 0
        aktRegistrierkeyDetail.strKunde = ""
        aktRegistrierkeyDetail.intKunde = 0
        aktRegistrierkeyDetail.strOrt = ""
        aktRegistrierkeyDetail.intOrt = 0
        aktRegistrierkeyDetail.strLizenznummer = ""
        aktRegistrierkeyDetail.intLizenznummer = 0
        aktRegistrierkeyDetail.strHDNr1 = ""
        aktRegistrierkeyDetail.intHDNr1 = 0
        aktRegistrierkeyDetail.strHDNr2 = ""
        aktRegistrierkeyDetail.intHDNr2 = 0
        aktRegistrierkeyDetail.strHDNrGesamt = ""
        aktRegistrierkeyDetail.intHDNrGesamt = 0
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        If strRegistrierkey <> "" Then
            aktRegistrierkeyDetail.Registrierkey = strRegistrierkey
            ' Zähler vorbelegen
            Dim intIndex As Int16 = 0
            ' Teile erst mal trennen und durchlaufen
            For Each strTeilAktuell In Split(strRegistrierkey, "-")
                Select Case intIndex
                    Case 0
                        aktRegistrierkeyDetail.strLizenznummer = strTeilAktuell
                        aktRegistrierkeyDetail.intLizenznummer = CLng(strTeilAktuell)
                    Case 1
                        aktRegistrierkeyDetail.strRNDNummer2 = strTeilAktuell
                        aktRegistrierkeyDetail.intRNDNummer2 = CLng(strTeilAktuell)
                    Case 2
                        aktRegistrierkeyDetail.strHDNr2 = strTeilAktuell
                        aktRegistrierkeyDetail.intHDNr2 = CLng(strTeilAktuell)
                    Case 3
                        aktRegistrierkeyDetail.strOrt = strTeilAktuell
                        aktRegistrierkeyDetail.intOrt = CLng(strTeilAktuell)
                    Case 4
                        aktRegistrierkeyDetail.strHDNr1 = strTeilAktuell
                        aktRegistrierkeyDetail.intHDNr1 = CLng(strTeilAktuell)
                    Case 5
                        aktRegistrierkeyDetail.strKunde = strTeilAktuell
                        aktRegistrierkeyDetail.intKunde = CLng(strTeilAktuell)
                End Select
                intIndex += 1
            Next
            ' Any part count other than six clears every field, including the key text and the
            ' combined HD fields.
            If intIndex <> 6 Then
                aktRegistrierkeyDetail.Registrierkey = ""
                aktRegistrierkeyDetail.strRNDNummer2 = ""
                aktRegistrierkeyDetail.intRNDNummer2 = 0
                aktRegistrierkeyDetail.strKunde = ""
                aktRegistrierkeyDetail.intKunde = 0
                aktRegistrierkeyDetail.strOrt = ""
                aktRegistrierkeyDetail.intOrt = 0
                aktRegistrierkeyDetail.strLizenznummer = ""
                aktRegistrierkeyDetail.intLizenznummer = 0
                aktRegistrierkeyDetail.strHDNr1 = ""
                aktRegistrierkeyDetail.intHDNr1 = 0
                aktRegistrierkeyDetail.strHDNr2 = ""
                aktRegistrierkeyDetail.intHDNr2 = 0
                aktRegistrierkeyDetail.strHDNrGesamt = ""
                aktRegistrierkeyDetail.intHDNrGesamt = 0
            Else
                ' RND Wert abziehen
                aktRegistrierkeyDetail.intKunde -= (2 * aktRegistrierkeyDetail.intRNDNummer2)
                ' The offset multipliers mirror MakeRegistrierkey: twice for intKunde and intOrt,
                ' once for intLizenznummer, three times for intHDNr1 and four times for intHDNr2.
                ' Example: offset 15000 and raw part 71234 give intHDNr2 = 71234 - 60000 = 11234.
                aktRegistrierkeyDetail.intOrt -= (2 * aktRegistrierkeyDetail.intRNDNummer2)
                aktRegistrierkeyDetail.intLizenznummer -= aktRegistrierkeyDetail.intRNDNummer2
                aktRegistrierkeyDetail.intHDNr1 -= (3 * aktRegistrierkeyDetail.intRNDNummer2)
                aktRegistrierkeyDetail.intHDNr2 -= (4 * aktRegistrierkeyDetail.intRNDNummer2)
                ' HDNr Gesamt herstellen und wieder auflösen
                Dim strHDNr1 As String = "00000" & aktRegistrierkeyDetail.intHDNr1
                ' Left-padding with zeros guarantees at least four characters before the last four
                ' are taken, even for a small or zero value.
                Dim strHDNr2 As String = "00000" & aktRegistrierkeyDetail.intHDNr2
                ' Keeping the last four digits drops the leading "1" that MakeRegistrierkey added.
                ' For example, 11234 becomes "0000011234" and then "1234", and 10012 becomes
                ' "0012", so leading zeros of the serial come back.
                strHDNr1 = strHDNr1.Substring(strHDNr1.Length - 4, 4)
                strHDNr2 = strHDNr2.Substring(strHDNr2.Length - 4, 4)
                ' The concatenation restores the eight-digit serial string in the form
                ' GetMachineID returns; for example "1234" and "5678" give "12345678".
                aktRegistrierkeyDetail.strHDNrGesamt = strHDNr1 & strHDNr2
                ' The numeric copy loses leading zeros ("00120034" becomes 120034). Only
                ' strHDNrGesamt keeps the same eight-character form as GetMachineID.
                aktRegistrierkeyDetail.intHDNrGesamt = CLng(aktRegistrierkeyDetail.strHDNrGesamt)
            End If
        End If
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
        Return aktRegistrierkeyDetail
    End Function

    ''' <summary>
    ''' Parsed form of the Freischaltkey. Besides the raw and offset-free values, it carries
    ''' datGueltigBis, rebuilt from the month and year stored in the key, and bolGueltig, set from
    ''' the intGueltig marker.
    ''' </summary>
    Public Structure FreischaltkeyDetail
        Dim Freischaltkey As String
        Dim strRNDNummer3 As String
        Dim intRNDNummer3 As Long
        Dim strKunde As String
        Dim intKunde As Long
        Dim strOrt As String
        Dim intOrt As Long
        Dim strLizenznummer As String
        Dim intLizenznummer As Long
        Dim strGueltigBis As String
        Dim intGueltigBis As Long
        Dim datGueltigBis As Date
        Dim strGueltig As String
        Dim intGueltig As Long
        Dim bolGueltig As Boolean
    End Structure

    ''' <summary>
    ''' Parses a decoded Freischaltkey by position, in the order MakeFreischaltkey writes it:
    ''' intGueltigBis, intKunde, intLizenznummer, intOrt, intGueltig, intRNDNummer3. The offset is
    ''' the last part, so all subtraction waits until the loop is done. Empty input, wrong part
    ''' counts and non-digit parts behave as in GetLizenzkeyDetail. datGueltigBis is set only on the
    ''' success path; otherwise it keeps the Date default.
    ''' </summary>
    Public Function GetFreischaltkeyDetail(ByVal strFreischaltkey As String) As FreischaltkeyDetail
        ' Rückgabemerker erzeugen
        Dim aktFreischaltkeyDetail As New FreischaltkeyDetail
        ' Rückgabemerker vorbelegen
        aktFreischaltkeyDetail.Freischaltkey = ""
        aktFreischaltkeyDetail.strRNDNummer3 = ""
        aktFreischaltkeyDetail.intRNDNummer3 = 0
        aktFreischaltkeyDetail.strKunde = ""
        aktFreischaltkeyDetail.intKunde = 0
        aktFreischaltkeyDetail.strOrt = ""
        aktFreischaltkeyDetail.intOrt = 0
        aktFreischaltkeyDetail.strLizenznummer = ""
        aktFreischaltkeyDetail.intLizenznummer = 0
        aktFreischaltkeyDetail.strGueltigBis = ""
        aktFreischaltkeyDetail.intGueltigBis = 0
        aktFreischaltkeyDetail.strGueltig = ""
        aktFreischaltkeyDetail.intGueltig = 0
        aktFreischaltkeyDetail.bolGueltig = False
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        If strFreischaltkey <> "" Then
            aktFreischaltkeyDetail.Freischaltkey = strFreischaltkey
            ' Zähler vorbelegen
            Dim intIndex As Int16 = 0
            ' Teile erst mal trennen und durchlaufen
            For Each strTeilAktuell In Split(strFreischaltkey, "-")
                Select Case intIndex
                    Case 0
                        aktFreischaltkeyDetail.strGueltigBis = strTeilAktuell
                        aktFreischaltkeyDetail.intGueltigBis = CLng(strTeilAktuell)
                    Case 1
                        aktFreischaltkeyDetail.strKunde = strTeilAktuell
                        aktFreischaltkeyDetail.intKunde = CLng(strTeilAktuell)
                    Case 2
                        aktFreischaltkeyDetail.strLizenznummer = strTeilAktuell
                        aktFreischaltkeyDetail.intLizenznummer = CLng(strTeilAktuell)
                    Case 3
                        aktFreischaltkeyDetail.strOrt = strTeilAktuell
                        aktFreischaltkeyDetail.intOrt = CLng(strTeilAktuell)
                    Case 4
                        aktFreischaltkeyDetail.strGueltig = strTeilAktuell
                        aktFreischaltkeyDetail.intGueltig = CLng(strTeilAktuell)
                    Case 5
                        aktFreischaltkeyDetail.strRNDNummer3 = strTeilAktuell
                        aktFreischaltkeyDetail.intRNDNummer3 = CLng(strTeilAktuell)
                End Select
                intIndex += 1
            Next
            If intIndex <> 6 Then
                aktFreischaltkeyDetail.Freischaltkey = ""
                aktFreischaltkeyDetail.strRNDNummer3 = ""
                aktFreischaltkeyDetail.intRNDNummer3 = 0
                aktFreischaltkeyDetail.strKunde = ""
                aktFreischaltkeyDetail.intKunde = 0
                aktFreischaltkeyDetail.strOrt = ""
                aktFreischaltkeyDetail.intOrt = 0
                aktFreischaltkeyDetail.strLizenznummer = ""
                aktFreischaltkeyDetail.intLizenznummer = 0
                aktFreischaltkeyDetail.strGueltigBis = ""
                aktFreischaltkeyDetail.intGueltigBis = 0
                aktFreischaltkeyDetail.strGueltig = ""
                aktFreischaltkeyDetail.intGueltig = 0
                aktFreischaltkeyDetail.bolGueltig = False
            Else
                ' RND Wert abziehen
                aktFreischaltkeyDetail.intKunde -= aktFreischaltkeyDetail.intRNDNummer3
                ' The multipliers mirror MakeFreischaltkey: once for intKunde, twice for intOrt,
                ' intGueltig and intGueltigBis, and three times for intLizenznummer.
                aktFreischaltkeyDetail.intOrt -= (2 * aktFreischaltkeyDetail.intRNDNummer3)
                aktFreischaltkeyDetail.intLizenznummer -= (3 * aktFreischaltkeyDetail.intRNDNummer3)
                aktFreischaltkeyDetail.intGueltig -= (2 * aktFreischaltkeyDetail.intRNDNummer3)
                aktFreischaltkeyDetail.intGueltigBis -= (2 * aktFreischaltkeyDetail.intRNDNummer3)
                ' Datum wieder auflösen
                Dim strDatum As String = "00000" & aktFreischaltkeyDetail.intGueltigBis
                ' intGueltigBis was stored as "1" plus MM plus yy, a five-digit number. Padding
                ' and taking the last four characters drops the "1" and leaves MMyy. Prefixing
                ' "01" gives a ddMMyy text for the first day of that month, whatever day was
                ' entered when the key was made.
                strDatum = "01" & strDatum.Substring(strDatum.Length - 4, 4)
                ' A new DateTimeFormatInfo is culture-independent, so the parse does not depend on
                ' regional settings. A month outside 01..12 makes ParseExact throw, and nothing in
                ' this function catches it.
                Dim datDatum As Date = Date.ParseExact(strDatum, "ddMMyy", New System.Globalization.DateTimeFormatInfo)
                aktFreischaltkeyDetail.datGueltigBis = datDatum
                ' bolGueltig is True only for the marker 1739, the constant MakeFreischaltkey
                ' writes when name and place match. Any other decoded value, including 0, leaves
                ' it False.
                If aktFreischaltkeyDetail.intGueltig = 1739 Then
                    aktFreischaltkeyDetail.bolGueltig = True
                Else
                    aktFreischaltkeyDetail.bolGueltig = False
                End If
            End If
        End If
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
        Return aktFreischaltkeyDetail
    End Function

    ''' <summary>
    ''' Parsed form of the optional additional key made by MakeLizenzkeyZusatz. It carries a start
    ''' month in datGueltigAb and the flag number intZusatzWert, which MakeLizenzZusatzWert and
    ''' GetLizenzZusatzWert translate to and from individual flags.
    ''' </summary>
    Public Structure LizenzkeyZusatzDetail
        Dim LizenzkeyZusatz As String
        Dim strRNDNummer4 As String
        Dim intRNDNummer4 As Long
        Dim strKunde As String
        Dim intKunde As Long
        Dim strOrt As String
        Dim intOrt As Long
        Dim strLizenznummer As String
        Dim intLizenznummer As Long
        Dim strGueltigAb As String
        Dim intGueltigAb As Long
        Dim datGueltigAb As Date
        Dim strZusatzWert As String
        Dim intZusatzWert As Long
    End Structure

    ''' <summary>
    ''' Parses a decoded additional key by position: intRNDNummer4, intGueltigAb, intOrt,
    ''' intZusatzWert, intKunde, intLizenznummer, matching MakeLizenzkeyZusatz. Empty input, part
    ''' count and digits-only parts follow the rules of GetLizenzkeyDetail.
    ''' </summary>
    Public Function GetLizenzkeyZusatzDetail(ByVal strLizenzkeyZusatz As String) As LizenzkeyZusatzDetail
        ' Rückgabemerker erzeugen
        Dim aktLizenzkeyZusatzDetail As New LizenzkeyZusatzDetail
        ' Rückgabemerker vorbelegen
        aktLizenzkeyZusatzDetail.LizenzkeyZusatz = ""
        aktLizenzkeyZusatzDetail.strRNDNummer4 = ""
        aktLizenzkeyZusatzDetail.intRNDNummer4 = 0
        aktLizenzkeyZusatzDetail.strKunde = ""
        aktLizenzkeyZusatzDetail.intKunde = 0
        aktLizenzkeyZusatzDetail.strOrt = ""
        aktLizenzkeyZusatzDetail.intOrt = 0
        aktLizenzkeyZusatzDetail.strLizenznummer = ""
        aktLizenzkeyZusatzDetail.intLizenznummer = 0
        aktLizenzkeyZusatzDetail.strGueltigAb = ""
        aktLizenzkeyZusatzDetail.intGueltigAb = 0
        aktLizenzkeyZusatzDetail.strZusatzWert = ""
        aktLizenzkeyZusatzDetail.intZusatzWert = 0
        ' Hilfsvariable für Debug
        Dim strTeilAktuell As String
        If strLizenzkeyZusatz <> "" Then
            aktLizenzkeyZusatzDetail.LizenzkeyZusatz = strLizenzkeyZusatz
            ' Zähler vorbelegen
            Dim intIndex As Int16 = 0
            ' Teile erst mal trennen und durchlaufen
            For Each strTeilAktuell In Split(strLizenzkeyZusatz, "-")
                Select Case intIndex
                    Case 0
                        aktLizenzkeyZusatzDetail.strRNDNummer4 = strTeilAktuell
                        aktLizenzkeyZusatzDetail.intRNDNummer4 = CLng(strTeilAktuell)
                    Case 1
                        aktLizenzkeyZusatzDetail.strGueltigAb = strTeilAktuell
                        aktLizenzkeyZusatzDetail.intGueltigAb = CLng(strTeilAktuell)
                    Case 2
                        aktLizenzkeyZusatzDetail.strOrt = strTeilAktuell
                        aktLizenzkeyZusatzDetail.intOrt = CLng(strTeilAktuell)
                    Case 3
                        aktLizenzkeyZusatzDetail.strZusatzWert = strTeilAktuell
                        aktLizenzkeyZusatzDetail.intZusatzWert = CLng(strTeilAktuell)
                    Case 4
                        aktLizenzkeyZusatzDetail.strKunde = strTeilAktuell
                        aktLizenzkeyZusatzDetail.intKunde = CLng(strTeilAktuell)
                    Case 5
                        aktLizenzkeyZusatzDetail.strLizenznummer = strTeilAktuell
                        aktLizenzkeyZusatzDetail.intLizenznummer = CLng(strTeilAktuell)
                End Select
                intIndex += 1
            Next
            If intIndex <> 6 Then
                aktLizenzkeyZusatzDetail.LizenzkeyZusatz = ""
                aktLizenzkeyZusatzDetail.strRNDNummer4 = ""
                aktLizenzkeyZusatzDetail.intRNDNummer4 = 0
                aktLizenzkeyZusatzDetail.strKunde = ""
                aktLizenzkeyZusatzDetail.intKunde = 0
                aktLizenzkeyZusatzDetail.strOrt = ""
                aktLizenzkeyZusatzDetail.intOrt = 0
                aktLizenzkeyZusatzDetail.strLizenznummer = ""
                aktLizenzkeyZusatzDetail.intLizenznummer = 0
                aktLizenzkeyZusatzDetail.strGueltigAb = ""
                aktLizenzkeyZusatzDetail.intGueltigAb = 0
                aktLizenzkeyZusatzDetail.strZusatzWert = ""
                aktLizenzkeyZusatzDetail.intZusatzWert = 0
            Else
                ' RND Wert abziehen
                aktLizenzkeyZusatzDetail.intKunde -= (2 * aktLizenzkeyZusatzDetail.intRNDNummer4)
                ' The multipliers mirror MakeLizenzkeyZusatz: once for intOrt, twice for intKunde,
                ' intLizenznummer and intGueltigAb, three times for intZusatzWert. Example: offset
                ' 11000 and raw part 47336 give intZusatzWert = 47336 - 33000 = 14336.
                aktLizenzkeyZusatzDetail.intOrt -= aktLizenzkeyZusatzDetail.intRNDNummer4
                aktLizenzkeyZusatzDetail.intLizenznummer -= (2 * aktLizenzkeyZusatzDetail.intRNDNummer4)
                aktLizenzkeyZusatzDetail.intGueltigAb -= (2 * aktLizenzkeyZusatzDetail.intRNDNummer4)
                aktLizenzkeyZusatzDetail.intZusatzWert -= (3 * aktLizenzkeyZusatzDetail.intRNDNummer4)
                ' Datum wieder auflösen
                Dim strDatum As String = "00000" & aktLizenzkeyZusatzDetail.intGueltigAb
                ' Uses the same month-and-year decoding as GetFreischaltkeyDetail: the stored
                ' "1MMyy" becomes "01MMyy", the first day of that month.
                strDatum = "01" & strDatum.Substring(strDatum.Length - 4, 4)
                ' A month outside 01..12 makes ParseExact throw, and nothing here catches it.
                Dim datDatum As Date = Date.ParseExact(strDatum, "ddMMyy", New System.Globalization.DateTimeFormatInfo)
                aktLizenzkeyZusatzDetail.datGueltigAb = datDatum
            End If
        End If
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
        Return aktLizenzkeyZusatzDetail
    End Function

    ''' <summary>
    ''' Combined result of GetLizenzGesamtDetail. strMeldung carries the outcome: "" means every
    ''' check passed, otherwise it holds the German error text and the other fields may be only
    ''' partly set. The four key strings are stored in the encoded form the caller passed.
    ''' </summary>
    Public Structure LizenzDetail
        Dim Lizenzkey As String
        Dim Registrierkey As String
        Dim Freischaltkey As String
        Dim LizenzkeyZusatz As String
        Dim intRNDNummer As Long
        Dim intRNDNummer2 As Long
        Dim intRNDNummer3 As Long
        Dim intRNDNummer4 As Long
        Dim intKunde As Long
        Dim intOrt As Long
        Dim intLizenzart As Long
        Dim intIDProduktgruppe As Long
        Dim intLizenznummer As Long
        Dim intHDNr1 As Long
        Dim intHDNr2 As Long
        Dim intHDNrGesamt As Long
        Dim datGueltigAb As Date
        Dim datGueltigBis As Date
        Dim bolGueltig As Boolean
        Dim intZusatzWert As Long
        Dim strMeldung As String
    End Structure

    ''' <summary>
    ''' Validates a full set of keys against the name and place entered. Each key is decoded with
    ''' its matching function and checked for shape and spaces; only if all pass are they parsed and
    ''' cross-checked. intKunde must equal GetStringInt(strName) and agree across Lizenzkey,
    ''' Registrierkey and Freischaltkey; intOrt likewise with strOrt; intLizenznummer must agree
    ''' across the three keys. The optional additional key is shape-checked but not cross-checked.
    ''' Expiry and the machine serial are returned, not judged.
    ''' </summary>
    Public Function GetLizenzGesamtDetail(ByVal strName As String, ByVal strOrt As String, _
                                          ByVal strLizenzkey As String, ByVal strRegistrierkey As String, _
                                          ByVal strFreischaltkey As String, ByVal strLizenzkeyZusatz As String) As LizenzDetail
        ' Rückgabemerker erzeugen
        Dim aktLizenzDetail As New LizenzDetail
        ' Rückgabemerker vorbelegen
        aktLizenzDetail.Lizenzkey = ""
        aktLizenzDetail.Registrierkey = ""
        aktLizenzDetail.Freischaltkey = ""
        aktLizenzDetail.LizenzkeyZusatz = ""
        aktLizenzDetail.intRNDNummer = 0
        aktLizenzDetail.intRNDNummer2 = 0
        aktLizenzDetail.intRNDNummer3 = 0
        aktLizenzDetail.intRNDNummer4 = 0
        aktLizenzDetail.intKunde = 0
        aktLizenzDetail.intOrt = 0
        aktLizenzDetail.intLizenzart = 0
        aktLizenzDetail.intIDProduktgruppe = 0
        aktLizenzDetail.intLizenznummer = 0
        aktLizenzDetail.intHDNr1 = 0
        aktLizenzDetail.intHDNr2 = 0
        aktLizenzDetail.intHDNrGesamt = 0
        aktLizenzDetail.datGueltigAb = Nothing
        aktLizenzDetail.datGueltigBis = Nothing
        aktLizenzDetail.bolGueltig = False
        aktLizenzDetail.intZusatzWert = 0
        aktLizenzDetail.strMeldung = ""
        Dim aktLizenzkeyDetail As LizenzkeyDetail, aktFreischaltkeyDetail As FreischaltkeyDetail
        Dim aktRegistrierkeyDetail As RegistrierkeyDetail, aktLizenzkeyZusatzDetail As LizenzkeyZusatzDetail
        ' bolFalsch is reused and reset for each key. strFehler collects one line per bad key, so
        ' the caller sees all format errors at once.
        Dim bolFalsch As Boolean, strFehler As String = ""
        Dim strLizenzkeySaved As String = ""
        ' Both sums are computed once. An empty name or place gives 0, which must then match the 0
        ' the Make functions store for an empty value.
        Dim lngName As Long = GetStringInt(strName), lngOrt As Long = GetStringInt(strOrt)
        ' The Lizenzkey is decoded with the first table before any test.
        strLizenzkeySaved = GetKeyDecrypted(strLizenzkey)
        bolFalsch = False
        ' CheckKey catches wrong part counts and lengths. The space test catches letters outside
        ' the table, which the decoder keeps as spaces at the same length.
        If CheckKey(strLizenzkeySaved) = False Then bolFalsch = True
        If InStr(strLizenzkeySaved, " ") > 0 Then bolFalsch = True
        If bolFalsch = True Then
            strFehler += "Ungültiger Lizenzschlüssel!" & vbNewLine
        End If
        Dim strRegistrierkeySaved As String = ""
        ' Decoding uses GetKeyDecrypted2, the counterpart of the encoder MakeRegistrierkey calls.
        strRegistrierkeySaved = GetKeyDecrypted2(strRegistrierkey)
        bolFalsch = False
        If CheckKey(strRegistrierkeySaved) = False Then bolFalsch = True
        If InStr(strRegistrierkeySaved, " ") > 0 Then bolFalsch = True
        If bolFalsch = True Then
            strFehler += "Ungültiger Aktivierungsschlüssel!" & vbNewLine
        End If
        Dim strFreischaltkeySaved As String = ""
        ' Decoding uses GetKeyDecrypted3, the counterpart of the encoder MakeFreischaltkey calls.
        strFreischaltkeySaved = GetKeyDecrypted3(strFreischaltkey)
        bolFalsch = False
        If CheckKey(strFreischaltkeySaved) = False Then bolFalsch = True
        If InStr(strFreischaltkeySaved, " ") > 0 Then bolFalsch = True
        If bolFalsch = True Then
            strFehler += "Ungültiger Freischaltschlüssel!" & vbNewLine
        End If
        Dim strLizenzkeyZusatzSaved As String = ""
        ' An empty additional key counts as absent: it causes no error and is not parsed, so the
        ' Zusatz fields of the result keep their preset values.
        If strLizenzkeyZusatz <> "" Then
            bolFalsch = False
            strLizenzkeyZusatzSaved = GetKeyDecrypted4(strLizenzkeyZusatz)
            If CheckKey(strLizenzkeyZusatzSaved) = False Then bolFalsch = True
            If InStr(strLizenzkeyZusatzSaved, " ") > 0 Then bolFalsch = True
            If bolFalsch = True Then
                strFehler += "Ungültiger Zusatzschlüssel!" & vbNewLine
            End If
        End If
        ' Parsing starts only once every present key is well-formed, because the detail parsers
        ' call CLng on each part and would throw on anything else.
        If strFehler <> "" Then
            aktLizenzDetail.strMeldung = strFehler
            ' Leaves with the collected format errors; all other fields keep their preset values.
            GoTo ende
        End If
        ' The three mandatory keys are parsed from their decoded, validated text.
        aktLizenzkeyDetail = GetLizenzkeyDetail(strLizenzkeySaved)
        aktRegistrierkeyDetail = GetRegistrierkeyDetail(strRegistrierkeySaved)
        aktFreischaltkeyDetail = GetFreischaltkeyDetail(strFreischaltkeySaved)
        ' The additional key is parsed only when given, and aktLizenzkeyZusatzDetail is read
        ' further down only under the same condition.
        If strLizenzkeyZusatz <> "" Then aktLizenzkeyZusatzDetail = GetLizenzkeyZusatzDetail(strLizenzkeyZusatzSaved)
        ' Prüfung - Widersprüche?
        If (aktLizenzkeyDetail.intKunde = lngName And _
            aktLizenzkeyDetail.intKunde = aktRegistrierkeyDetail.intKunde And _
            aktLizenzkeyDetail.intKunde = aktFreischaltkeyDetail.intKunde) Then
            ' Customer check passed; this is the first value written to the result. If a later
            ' check fails, the result still carries intKunde, and perhaps intOrt, next to the
            ' error text.
            aktLizenzDetail.intKunde = aktLizenzkeyDetail.intKunde
        Else
            ' A mismatch appends the same short text, without naming which value differs, and
            ' leaves at once.
            strFehler += "Ungültige Lizenz!"
            aktLizenzDetail.strMeldung = strFehler
            GoTo ende
        End If
        If (aktLizenzkeyDetail.intOrt = lngOrt And _
            aktLizenzkeyDetail.intOrt = aktRegistrierkeyDetail.intOrt And _
            aktLizenzkeyDetail.intOrt = aktFreischaltkeyDetail.intOrt) Then
            aktLizenzDetail.intOrt = aktLizenzkeyDetail.intOrt
        Else
            strFehler += "Ungültige Lizenz!"
            aktLizenzDetail.strMeldung = strFehler
            GoTo ende
        End If
        ' Only the three mandatory keys must agree on intLizenznummer; the name and place sums
        ' play no part in this test.
        If (aktLizenzkeyDetail.intLizenznummer = aktRegistrierkeyDetail.intLizenznummer And _
            aktLizenzkeyDetail.intLizenznummer = aktFreischaltkeyDetail.intLizenznummer) Then
            aktLizenzDetail.intLizenznummer = aktLizenzkeyDetail.intLizenznummer
        Else
            strFehler += "Ungültige Lizenz!"
            aktLizenzDetail.strMeldung = strFehler
            GoTo ende
        End If
        ' The keys are stored as passed in, in encoded form, not as the decoded digit strings.
        aktLizenzDetail.Lizenzkey = strLizenzkey
        aktLizenzDetail.Registrierkey = strRegistrierkey
        aktLizenzDetail.Freischaltkey = strFreischaltkey
        aktLizenzDetail.LizenzkeyZusatz = strLizenzkeyZusatz
        aktLizenzDetail.intRNDNummer = aktLizenzkeyDetail.intRNDNummer
        aktLizenzDetail.intRNDNummer2 = aktRegistrierkeyDetail.intRNDNummer2
        aktLizenzDetail.intRNDNummer3 = aktFreischaltkeyDetail.intRNDNummer3
        aktLizenzDetail.intLizenzart = aktLizenzkeyDetail.intLizenzart
        aktLizenzDetail.intIDProduktgruppe = aktLizenzkeyDetail.intIDProduktgruppe
        aktLizenzDetail.intHDNr1 = aktRegistrierkeyDetail.intHDNr1
        aktLizenzDetail.intHDNr2 = aktRegistrierkeyDetail.intHDNr2
        aktLizenzDetail.intHDNrGesamt = aktRegistrierkeyDetail.intHDNrGesamt
        ' No comparison with the current date happens here; datGueltigBis and bolGueltig are only
        ' passed on.
        aktLizenzDetail.datGueltigBis = aktFreischaltkeyDetail.datGueltigBis
        aktLizenzDetail.bolGueltig = aktFreischaltkeyDetail.bolGueltig
        If strLizenzkeyZusatz <> "" Then
            aktLizenzDetail.intRNDNummer4 = aktLizenzkeyZusatzDetail.intRNDNummer4
            aktLizenzDetail.datGueltigAb = aktLizenzkeyZusatzDetail.datGueltigAb
            aktLizenzDetail.intZusatzWert = aktLizenzkeyZusatzDetail.intZusatzWert
        End If
        ' Without an additional key, datGueltigAb is still Nothing, which for a Date is its
        ' minimum value. It is then replaced by the current date and time, so the result always
        ' holds a real date.
        If aktLizenzDetail.datGueltigAb = CDate(Nothing) Then aktLizenzDetail.datGueltigAb = Now
        ' An empty message marks success.
        aktLizenzDetail.strMeldung = ""
ende:
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
        Return aktLizenzDetail
    End Function

    ''' <summary>
    ''' Result of the three Make functions. strKey holds the encoded key on success and ""
    ''' otherwise; strMeldung holds the reason for failure, either a German check message or an
    ''' exception message.
    ''' </summary>
    Public Structure MakeKeyDetail
        Dim strKey As String
        Dim strMeldung As String
    End Structure

    ''' <summary>
    ''' Builds a Registrierkey that binds a Lizenzkey to the volume of the temp folder. The
    ''' Lizenzkey is decoded and checked, and its name and place sums are compared with the given
    ''' ones. The volume serial number is then split into two five-digit numbers. These, the
    ''' Lizenzkey's intLizenznummer and the name and place sums are each offset by a multiple of a
    ''' new random number and encoded with GetKeyEncrypted2.
    ''' </summary>
    Public Function MakeRegistrierkey(ByVal strName As String, ByVal strOrt As String, _
                                      ByVal strLizenzkey As String) As MakeKeyDetail
        ' Rückgabemerker erzeugen
        Dim aktMakeKeyDetail As New MakeKeyDetail
        ' Rückgabemerker vorbelegen
        aktMakeKeyDetail.strKey = ""
        aktMakeKeyDetail.strMeldung = ""
        ' Every exception inside, for example from the volume query or a number conversion, ends
        ' in the Catch and is reported through strMeldung instead of being thrown.
        Try
            Dim lngName As Long = GetStringInt(strName), lngOrt As Long = GetStringInt(strOrt)
            ' VolumeSerial 
            Dim clsGetVolumeInformation As New clsGetVolumeInformation
            Dim strVolumeDir As String, bolFalsch As Boolean
            ' Only the drive letter of the temp path is used. For a temp path such as
            ' "C:\...\Temp\" the root becomes "C:\", whose volume serial number is read below.
            strVolumeDir = System.IO.Path.GetTempPath
            bolFalsch = False
            ' The length test guards the Substring call against an empty path.
            If strVolumeDir.Length > 0 Then
                strVolumeDir = strVolumeDir.Substring(0, 1)
                strVolumeDir = strVolumeDir & ":\"
            End If
            Dim strLizenzkeySaved As String
            ' The caller passes the encoded Lizenzkey. It is decoded with the first table before
            ' the checks, exactly as in GetLizenzGesamtDetail.
            strLizenzkeySaved = GetKeyDecrypted(strLizenzkey)
            If CheckKey(strLizenzkeySaved) = False Then bolFalsch = True
            If InStr(strLizenzkeySaved, " ") > 0 Then bolFalsch = True
            If bolFalsch = True Then
                aktMakeKeyDetail.strMeldung = "Ungültiger Lizenzschlüssel!"
                GoTo ende
            End If
            Dim aktLizenzkeyDetail As LizenzkeyDetail
            ' Parsing happens only after the shape and space checks have passed, so every part
            ' CLng sees consists of digits.
            aktLizenzkeyDetail = GetLizenzkeyDetail(strLizenzkeySaved)
            ' Test - alle Werte erfassen
            Dim strTest As String = ""
            bolFalsch = False
            ' Both fields are tested before leaving, so the message lists every mismatch, one per
            ' line.
            If aktLizenzkeyDetail.intKunde <> lngName Then
                strTest += "Kundenname" & vbNewLine
                bolFalsch = True
            End If
            If aktLizenzkeyDetail.intOrt <> lngOrt Then
                strTest += "Ort" & vbNewLine
                bolFalsch = True
            End If
            If bolFalsch = True Then
                aktMakeKeyDetail.strMeldung = "Folgende Felder stimmen nicht mit dem Aktivierungsschlüssel überein:" & vbNewLine & vbNewLine & strTest
                GoTo ende
            End If
            ' Reads the volume information only after all checks, so a rejected Lizenzkey never
            ' triggers a volume query.
            clsGetVolumeInformation.GetInformations(strVolumeDir)
            Dim strVolumeSerial1 As String, strVolumeSerial2 As String, strVolumeSerial3 As String
            ' A negative serial is made positive before padding, so no minus sign ends up in the
            ' digit string.
            If clsGetVolumeInformation.VolumeSerial < 0 Then
                strVolumeSerial3 = "00000000" & clsGetVolumeInformation.VolumeSerial * (-1)
            Else
                strVolumeSerial3 = "00000000" & clsGetVolumeInformation.VolumeSerial
            End If
            ' Padding with eight zeros and keeping the last eight characters always yields eight
            ' digits; a longer number keeps only its last eight. Example: 1234567 becomes
            ' "01234567".
            strVolumeSerial2 = strVolumeSerial3.Substring(strVolumeSerial3.Length - 8, 8)
            ' Each half gets a leading "1", so it stays five digits even with leading zeros:
            ' "01234567" gives 10123 here.
            strVolumeSerial1 = "1" & strVolumeSerial2.Substring(0, 4)
            ' The second half also gets a leading "1": "01234567" gives 14567.
            ' GetRegistrierkeyDetail strips the "1" again when it rebuilds the eight-digit string.
            strVolumeSerial3 = "1" & strVolumeSerial2.Substring(strVolumeSerial2.Length - 4, 4)
            ' lngVolumeSerial2 is the second half, taken from strVolumeSerial3.
            Dim lngVolumeSerial1 As Long = CLng(strVolumeSerial1), lngVolumeSerial2 As Long = CLng(strVolumeSerial3)
            ' RND Wert erzeugen
            Dim lngRNDNummer As Long = GetRNDNummer()
            ' Lizenznummer, Name, Ort addieren
            Dim lngLizenznummer As Long = aktLizenzkeyDetail.intLizenznummer, lngNameSum As Long, lngOrtSum As Long
            ' An empty name or place contributes 0, the same value GetStringInt returns for an
            ' empty string.
            If strName <> "" Then
                lngNameSum = lngName
            Else
                lngNameSum = 0
            End If
            If strOrt <> "" Then
                lngOrtSum = lngOrt
            Else
                lngOrtSum = 0
            End If
            Dim strRegistrierkey As String
            ' Part order and multipliers must match GetRegistrierkeyDetail: offset plus
            ' intLizenznummer, the offset itself, 4 times offset plus second serial half, 2 times
            ' offset plus place, 3 times offset plus first serial half, 2 times offset plus name.
            ' Example with offset 15000, intLizenznummer 200 and serial "01234567": 15200, 15000,
            ' 74567, then 55123 as the fifth part. Every part must stay at five digits for
            ' CheckKey to accept the key later.
            strRegistrierkey = CStr(lngRNDNummer + lngLizenznummer) & "-" & _
                CStr(lngRNDNummer) & "-" & _
                CStr(lngRNDNummer * 4 + lngVolumeSerial2) & "-" & _
                CStr((lngRNDNummer * 2) + lngOrtSum) & "-" & _
                CStr((lngRNDNummer * 3) + lngVolumeSerial1) & "-" & _
                CStr((lngRNDNummer * 2) + lngNameSum)
            ' Encoded with GetKeyEncrypted2, so that GetKeyDecrypted2 in MakeFreischaltkey and
            ' GetLizenzGesamtDetail can read it.
            aktMakeKeyDetail.strKey = GetKeyEncrypted2(strRegistrierkey)
            aktMakeKeyDetail.strMeldung = ""
        Catch ex As Exception
            aktMakeKeyDetail.strKey = ""
            aktMakeKeyDetail.strMeldung = ex.Message
        End Try
' Every early exit jumps here past the Try, with strKey still "" and strMeldung set.
ende:
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
        Return aktMakeKeyDetail
    End Function

    ''' <summary>
    ''' Builds the Freischaltkey from a Registrierkey. The Registrierkey is decoded, and its name
    ''' and place sums must match the given name and place. The key then carries a validity month,
    ''' the Registrierkey's intLizenznummer, the name and place sums and the marker 1739, each
    ''' offset by a multiple of a new random number and encoded with GetKeyEncrypted3. The HD
    ''' numbers of the Registrierkey are not copied into it.
    ''' </summary>
    Public Function MakeFreischaltkey(ByVal strName As String, ByVal strOrt As String, _
                                      ByVal strRegistrierkey As String, ByVal strGueltigBis As String) As MakeKeyDetail
        ' Rückgabemerker erzeugen
        Dim aktMakeKeyDetail As New MakeKeyDetail
        ' Rückgabemerker vorbelegen
        aktMakeKeyDetail.strKey = ""
        aktMakeKeyDetail.strMeldung = ""
        Try
            ' These sums are compared with the Registrierkey below; empty strings give 0.
            Dim lngName As Long = GetStringInt(strName), lngOrt As Long = GetStringInt(strOrt)
            Dim datGueltigBis As Date, bolFalsch As Boolean
            Dim strRegistrierkeySaved As String
            bolFalsch = False
            ' Decoded with GetKeyDecrypted2, matching the encoder MakeRegistrierkey uses.
            strRegistrierkeySaved = GetKeyDecrypted2(strRegistrierkey)
            If CheckKey(strRegistrierkeySaved) = False Then bolFalsch = True
            If InStr(strRegistrierkeySaved, " ") > 0 Then bolFalsch = True
            If bolFalsch = True Then
                aktMakeKeyDetail.strMeldung = "Ungültiger Aktivierungsschlüssel!"
                GoTo ende
            End If
            Dim aktRegistrierkeyDetail As RegistrierkeyDetail
            ' Parsing runs only after the shape and space checks, so CLng sees digits only.
            aktRegistrierkeyDetail = GetRegistrierkeyDetail(strRegistrierkeySaved)
            ' Test - Name, Ort verglichen
            Dim strTest As String = ""
            bolFalsch = False
            ' Both tests run before leaving, so the message can name both fields.
            If aktRegistrierkeyDetail.intKunde <> lngName Then
                strTest += "Kundenname" & vbNewLine
                bolFalsch = True
            End If
            If aktRegistrierkeyDetail.intOrt <> lngOrt Then
                strTest += "Ort" & vbNewLine
                bolFalsch = True
            End If
            If bolFalsch = True Then
                aktMakeKeyDetail.strMeldung = "Folgende Felder stimmen nicht mit dem Aktivierungsschlüssel überein:" & vbNewLine & vbNewLine & strTest
                GoTo ende
            End If
            ' RND Wert erzeugen
            Dim lngRNDNummer As Long = GetRNDNummer()
            ' Lizenznummer, Name, Ort addieren
            Dim lngLizenznummer As Long = aktRegistrierkeyDetail.intLizenznummer, lngNameSum As Long, lngOrtSum As Long
            If strName <> "" Then
                lngNameSum = lngName
            Else
                lngNameSum = 0
            End If
            If strOrt <> "" Then
                lngOrtSum = lngOrt
            Else
                lngOrtSum = 0
            End If
            Dim lngGueltig As Long
            ' The marker is 1739 only when both sums match. GetFreischaltkeyDetail sets bolGueltig
            ' True for exactly this value.
            If aktRegistrierkeyDetail.intKunde = lngName And aktRegistrierkeyDetail.intOrt = lngOrt Then
                lngGueltig = 1739
            Else
                lngGueltig = 0
            End If
            Dim intGueltigBis As Long
            ' An empty strGueltigBis selects the automatic month below. Otherwise the text must be
            ' ddMMyyyy, or ParseExact throws and the Catch turns the exception into strMeldung.
            If strGueltigBis <> "" Then
                ' angegebenes Datum
                datGueltigBis = Date.ParseExact(strGueltigBis, "ddMMyyyy", New System.Globalization.DateTimeFormatInfo)
                ' Only month and year are kept, as "1" + MM + yy, so the day entered is lost and
                ' GetFreischaltkeyDetail restores day 01. The leading "1" keeps the number at five
                ' digits when the month starts with 0.
                intGueltigBis = CLng("1" & datGueltigBis.ToString("MM", New System.Globalization.DateTimeFormatInfo) & datGueltigBis.ToString("yy", New System.Globalization.DateTimeFormatInfo))
            Else
                ' 01.03. xx Gültigkeit oder 01.09. xx Gültigkeit
                Dim datGueltigBis1 As Date = Date.ParseExact(Now.Year & "0301", "yyyyMMdd", New System.Globalization.DateTimeFormatInfo)
                ' The two cut-offs of the current year, parsed from the fixed "0301" and "0901"
                ' (MMdd) texts with the culture-independent format.
                Dim datGueltigBis2 As Date = Date.ParseExact(Now.Year & "0901", "yyyyMMdd", New System.Globalization.DateTimeFormatInfo)
                ' Now includes the time of day, while the cut-offs are at midnight. On a cut-off
                ' day itself, any moment after midnight already selects the next cut-off.
                If Now <= datGueltigBis1 Then
                    intGueltigBis = CLng("1" & datGueltigBis1.ToString("MM", New System.Globalization.DateTimeFormatInfo) & datGueltigBis1.ToString("yy", New System.Globalization.DateTimeFormatInfo))
                ElseIf Now <= datGueltigBis2 Then
                    intGueltigBis = CLng("1" & datGueltigBis2.ToString("MM", New System.Globalization.DateTimeFormatInfo) & datGueltigBis2.ToString("yy", New System.Globalization.DateTimeFormatInfo))
                Else
                    ' After the second cut-off, the first cut-off of the next year is used.
                    Dim datGueltigBis3 As Date = DateAdd(DateInterval.Year, 1, datGueltigBis1)
                    intGueltigBis = CLng("1" & datGueltigBis3.ToString("MM", New System.Globalization.DateTimeFormatInfo) & datGueltigBis3.ToString("yy", New System.Globalization.DateTimeFormatInfo))
                End If
            End If
            Dim strFreischaltkey As String
            ' Part order and multipliers must match GetFreischaltkeyDetail: 2 times offset plus
            ' month value, offset plus name, 3 times offset plus intLizenznummer, 2 times offset
            ' plus place, 2 times offset plus marker, and the offset last. Example with offset
            ' 12000 and marker 1739: the fifth part is 25739.
            strFreischaltkey = CStr((lngRNDNummer * 2) + intGueltigBis) & "-" & _
                                CStr(lngRNDNummer + lngNameSum) & "-" & _
                                CStr(lngRNDNummer * 3 + lngLizenznummer) & "-" & _
                                CStr((lngRNDNummer * 2) + lngOrtSum) & "-" & _
                                CStr((lngRNDNummer * 2) + lngGueltig) & "-" & _
                                CStr(lngRNDNummer)
            ' GetKeyEncrypted3 pairs with GetKeyDecrypted3 in GetLizenzGesamtDetail.
            aktMakeKeyDetail.strKey = GetKeyEncrypted3(strFreischaltkey)
            aktMakeKeyDetail.strMeldung = ""
        Catch ex As Exception
            aktMakeKeyDetail.strKey = ""
            aktMakeKeyDetail.strMeldung = ex.Message
        End Try
ende:
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
        Return aktMakeKeyDetail
    End Function

    ''' <summary>
    ''' Builds the optional additional key from a Lizenzkey, a start month and a flag number. After
    ''' the same decode, shape and name/place checks as MakeRegistrierkey, it stores the offset,
    ''' start month, place, intZusatzwert, name and the Lizenzkey's intLizenznummer. Each is offset
    ''' by a multiple of a new random number, and the result is encoded with the fourth table
    ''' through GetKeyEncrypted4.
    ''' </summary>
    Public Function MakeLizenzkeyZusatz(ByVal strName As String, ByVal strOrt As String, _
                                         ByVal strLizenzkey As String, ByVal strGueltigAb As String, _
                                         ByVal intZusatzwert As Long) As MakeKeyDetail
        ' Rückgabemerker erzeugen
        Dim aktMakeKeyDetail As New MakeKeyDetail
        ' Rückgabemerker vorbelegen
        aktMakeKeyDetail.strKey = ""
        aktMakeKeyDetail.strMeldung = ""
        Try
            Dim lngName As Long = GetStringInt(strName), lngOrt As Long = GetStringInt(strOrt)
            Dim datGueltigAb As Date, bolFalsch As Boolean
            Dim strLizenzkeySaved As String
            bolFalsch = False
            ' The source here is the Lizenzkey, not a Registrierkey, decoded with the first table.
            strLizenzkeySaved = GetKeyDecrypted(strLizenzkey)
            If CheckKey(strLizenzkeySaved) = False Then bolFalsch = True
            If InStr(strLizenzkeySaved, " ") > 0 Then bolFalsch = True
            If bolFalsch = True Then
                aktMakeKeyDetail.strMeldung = "Ungültiger Lizenzschlüssel!"
                GoTo ende
            End If
            Dim aktLizenzkeyDetail As LizenzkeyDetail
            ' Parsing runs only after the shape and space checks, so CLng sees digits only.
            aktLizenzkeyDetail = GetLizenzkeyDetail(strLizenzkeySaved)
            ' Test - Name, Ort verglichen
            Dim strTest As String = ""
            bolFalsch = False
            If aktLizenzkeyDetail.intKunde <> lngName Then
                strTest += "Kundenname" & vbNewLine
                bolFalsch = True
            End If
            If aktLizenzkeyDetail.intOrt <> lngOrt Then
                strTest += "Ort" & vbNewLine
                bolFalsch = True
            End If
            If bolFalsch = True Then
                aktMakeKeyDetail.strMeldung = "Folgende Felder stimmen nicht mit dem Lizenzschlüssel überein:" & vbNewLine & vbNewLine & strTest
                GoTo ende
            End If
            ' RND Wert erzeugen
            Dim lngRNDNummer As Long = GetRNDNummer()
            ' Lizenznummer, Name, Ort, Zusatzwert addieren
            Dim lngLizenznummer As Long = aktLizenzkeyDetail.intLizenznummer, lngNameSum As Long, lngOrtSum As Long
            If strName <> "" Then
                lngNameSum = lngName
            Else
                lngNameSum = 0
            End If
            If strOrt <> "" Then
                lngOrtSum = lngOrt
            Else
                lngOrtSum = 0
            End If
            Dim lngGueltig As Long
            If aktLizenzkeyDetail.intKunde = lngName And aktLizenzkeyDetail.intOrt = lngOrt Then
                lngGueltig = 1739
            Else
                lngGueltig = 0
            End If
            ' Stays 0 when strGueltigAb is empty, so the second part is then just twice the
            ' offset.
            Dim intGueltigAb As Long
            If strGueltigAb <> "" Then
                ' angegebenes Datum
                datGueltigAb = Date.ParseExact(strGueltigAb, "ddMMyyyy", New System.Globalization.DateTimeFormatInfo)
                ' Uses the same "1" + MM + yy form as the Freischaltkey's validity month; the day
                ' is dropped.
                intGueltigAb = CLng("1" & datGueltigAb.ToString("MM", New System.Globalization.DateTimeFormatInfo) & datGueltigAb.ToString("yy", New System.Globalization.DateTimeFormatInfo))
            End If
            Dim strLizenzkeyZusatz As String
            ' Part order and multipliers must match GetLizenzkeyZusatzDetail: the offset, 2 times
            ' offset plus start month, offset plus place, 3 times offset plus intZusatzwert, 2
            ' times offset plus name, 2 times offset plus intLizenznummer. Example with offset
            ' 11000 and intZusatzwert 14336 (all three flags set): the fourth part is 47336.
            ' Values that push a part past five digits produce a key that CheckKey rejects later.
            strLizenzkeyZusatz = CStr(lngRNDNummer) & "-" & _
                                    CStr((lngRNDNummer * 2) + intGueltigAb) & "-" & _
                                    CStr(lngRNDNummer + lngOrtSum) & "-" & _
                                    CStr(lngRNDNummer * 3 + intZusatzwert) & "-" & _
                                    CStr((lngRNDNummer * 2) + lngNameSum) & "-" & _
                                    CStr((lngRNDNummer * 2) + lngLizenznummer)
            ' Encoded with the fourth table, so only GetKeyDecrypted4 reads it back.
            aktMakeKeyDetail.strKey = GetKeyEncrypted4(strLizenzkeyZusatz)
            aktMakeKeyDetail.strMeldung = ""
        Catch ex As Exception
            aktMakeKeyDetail.strKey = ""
            aktMakeKeyDetail.strMeldung = ex.Message
        End Try
ende:
        ' Funktionsende -> Rückgabemerker geht als Wert zurück!
        Return aktMakeKeyDetail
    End Function

    ''' <summary>
    ''' Flag view of intZusatzWert: three booleans, each worth a fixed amount in the number.
    ''' </summary>
    Public Structure LizenzkeyZusatzWert
        Dim intZusatzWert As Long
        Dim bolPDFDrucken As Boolean
        Dim bolPDFSpeichern As Boolean
        Dim bolPDFTextKopieren As Boolean
    End Structure

    ''' <summary>
    ''' Packs the three flags into intZusatzWert as a sum of 8192, 4096 and 2048. These are distinct
    ''' powers of two, so every combination gives a different number: all three set gives 14336,
    ''' none gives 0. The structure is passed ByRef and updated in place.
    ''' </summary>
    Public Sub MakeLizenzZusatzWert(ByRef aktLizenzkeyZusatzWert As LizenzkeyZusatzWert)
        Dim lngZusatzWert As Long
        ' lngZusatzWert starts at 0, because VB initialises a local Long to 0.
        If aktLizenzkeyZusatzWert.bolPDFDrucken = True Then lngZusatzWert += 8192
        If aktLizenzkeyZusatzWert.bolPDFSpeichern = True Then lngZusatzWert += 4096
        If aktLizenzkeyZusatzWert.bolPDFTextKopieren = True Then lngZusatzWert += 2048
        aktLizenzkeyZusatzWert.intZusatzWert = lngZusatzWert
    End Sub

    ''' <summary>
    ''' Unpacks intZusatzWert into the three flags by testing the amounts from largest to smallest
    ''' and subtracting each one found. Example: 12288 sets bolPDFDrucken and bolPDFSpeichern to
    ''' True and bolPDFTextKopieren to False. Any remainder below 2048 is ignored, and intZusatzWert
    ''' itself is left unchanged.
    ''' </summary>
    Public Sub GetLizenzZusatzWert(ByRef aktLizenzkeyZusatzWert As LizenzkeyZusatzWert)
        Dim lngZusatzWert As Long = aktLizenzkeyZusatzWert.intZusatzWert
        ' Only thresholds are tested, so values outside what MakeLizenzZusatzWert produces still
        ' set flags. For example, 16384 sets all three, since after each subtraction the rest
        ' still reaches the next threshold.
        If lngZusatzWert >= 8192 Then
            aktLizenzkeyZusatzWert.bolPDFDrucken = True
            lngZusatzWert -= 8192
        Else
            aktLizenzkeyZusatzWert.bolPDFDrucken = False
        End If
        If lngZusatzWert >= 4096 Then
            aktLizenzkeyZusatzWert.bolPDFSpeichern = True
            lngZusatzWert -= 4096
        Else
            aktLizenzkeyZusatzWert.bolPDFSpeichern = False
        End If
        If lngZusatzWert >= 2048 Then
            aktLizenzkeyZusatzWert.bolPDFTextKopieren = True
            lngZusatzWert -= 2048
        Else
            aktLizenzkeyZusatzWert.bolPDFTextKopieren = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the eight-digit volume serial string of the drive holding the temp folder, built the
    ''' same way as in MakeRegistrierkey. The result has the form of strHDNrGesamt from
    ''' GetRegistrierkeyDetail, so the two can be compared as strings. Any exception yields "".
    ''' </summary>
    Public Function GetMachineID() As String
        Try
            ' VolumeSerial 
            Dim clsGetVolumeInformation As New clsGetVolumeInformation
            Dim strVolumeDir As String
            strVolumeDir = System.IO.Path.GetTempPath
            ' The drive letter plus ":\", as in MakeRegistrierkey.
            If strVolumeDir.Length > 0 Then
                strVolumeDir = strVolumeDir.Substring(0, 1)
                strVolumeDir = strVolumeDir & ":\"
            End If
            clsGetVolumeInformation.GetInformations(strVolumeDir)
            Dim strVolumeSerial2 As String, strVolumeSerial3 As String
            ' The sign is removed before padding, so the string holds only digits.
            If clsGetVolumeInformation.VolumeSerial < 0 Then
                strVolumeSerial3 = "00000000" & clsGetVolumeInformation.VolumeSerial * (-1)
            Else
                strVolumeSerial3 = "00000000" & clsGetVolumeInformation.VolumeSerial
            End If
            ' The result is exactly eight characters: shorter serials are left-padded with zeros,
            ' and longer ones keep their last eight digits.
            strVolumeSerial2 = strVolumeSerial3.Substring(strVolumeSerial3.Length - 8, 8)
            Return strVolumeSerial2
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Module
