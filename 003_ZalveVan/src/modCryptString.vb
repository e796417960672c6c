' Encrypts and decrypts strings with RijndaelEnhanced, using a fixed passphrase and IV and
' building a new instance on every call. strEncrypt and strDecrypt append and strip a "||" end
' marker, which lets strDecrypt return unencrypted text unchanged. strClientInfoEncrypt and
' strClientInfoDecrypt add a Base64 layer over the UTF-8 bytes of the ciphertext and use no
' marker. The form applies strClientInfoDecrypt to values returned by the service.
Imports System.Text

Module modCryptString

    Public Function strEncrypt(ByVal plainText As String) As String
        Dim strRijKey As String = "<RIJNDAEL_PASSPHRASE>"
        Dim strRijIV As String = "<RIJNDAEL_INIT_VECTOR>"

        'Create Rijndael class
        Dim Rijndael As New RijndaelEnhanced(strRijKey, strRijIV)

        'Encrypt password
        Dim plainTextIN As String = plainText
        '                                     IMMER || als END-Sign


        Dim encryptedText As String = Rijndael.Encrypt(plainTextIN) & "||"

        ' The trailing "||" is the marker that strDecrypt checks before it decrypts.
        Return encryptedText
    End Function

    Public Function strDecrypt(ByVal rijnText As String) As String
        Dim strRijKey As String = "<RIJNDAEL_PASSPHRASE>"
        Dim strRijIV As String = "<RIJNDAEL_INIT_VECTOR>"

        'Create Rijndael class
        Dim Rijndael As New RijndaelEnhanced(strRijKey, strRijIV)

        'Decrypt string
        If rijnText.Length > 2 Then
            ' For example, "abc||" has length 5 and ends in "||", so "abc" is decrypted. Input of
            ' two characters or fewer, including just "||", is returned unchanged.
            Dim strEndKennung = rijnText.Substring(rijnText.Length - 2, 2)
            If strEndKennung = "||" Then
                rijnText = rijnText.Substring(0, rijnText.Length - 2)
                Return Rijndael.Decrypt(rijnText)
            Else
                ' Text without the marker is treated as plain text and is not decrypted.
                Return rijnText
            End If
        Else
            Return rijnText
        End If

    End Function

    Public Function strClientInfoEncrypt(ByVal plainText As String) As String
        Dim strRijKey As String = "<RIJNDAEL_PASSPHRASE>"
        Dim strRijIV As String = "<RIJNDAEL_INIT_VECTOR>"

        'Create Rijndael class
        Dim Rijndael As New RijndaelEnhanced(strRijKey, strRijIV)

        'Encrypt password
        Dim plainTextIN As String = plainText

        Dim encryptedText As String = Rijndael.Encrypt(plainTextIN)

        ' UTF8 um bytes zu erhalten
        Dim ba As Byte() = Encoding.UTF8.GetBytes(encryptedText)

        ' strClientInfoDecrypt must reverse this Base64 step before it decrypts.
        Return Convert.ToBase64String(ba)

    End Function

    ''' <summary>
    ''' Reverses strClientInfoEncrypt by decoding Base64, reading the bytes as UTF-8 and decrypting.
    ''' Convert.FromBase64String throws a FormatException when the input is not valid Base64.
    ''' </summary>
    Public Function strClientInfoDecrypt(ByVal rijnText As String) As String

        ' convert 64 to bytes
        Dim ba As Byte() = Convert.FromBase64String(rijnText)

        ' UTF8 um string zu erhalten
        rijnText = Encoding.UTF8.GetString(ba)

        Dim strRijKey As String = "<RIJNDAEL_PASSPHRASE>"
        Dim strRijIV As String = "<RIJNDAEL_INIT_VECTOR>"

        'Create Rijndael class
        Dim Rijndael As New RijndaelEnhanced(strRijKey, strRijIV)

        'Decrypt string
        Return Rijndael.Decrypt(rijnText)


    End Function


End Module
