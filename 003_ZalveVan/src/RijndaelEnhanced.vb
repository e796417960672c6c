Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Rijndael (AES, CBC, PKCS7) encryption of text. The 256-bit key is the SHA-256 hash of the pass
''' phrase and the IV the MD5 hash of the init vector phrase, so phrases of any length serve.
''' Encrypt returns Base64; Decrypt takes that form back to the plain text.
''' </summary>
Public Class RijndaelEnhanced
    Private ReadOnly c_bytKey As Byte()
    Private ReadOnly c_bytIV As Byte()

    Public Sub New(ByVal strPassPhrase As String, ByVal strInitVector As String)
        Using sha As SHA256 = SHA256.Create(), md5Hash As MD5 = MD5.Create()
            c_bytKey = sha.ComputeHash(Encoding.UTF8.GetBytes(strPassPhrase))
            c_bytIV = md5Hash.ComputeHash(Encoding.UTF8.GetBytes(strInitVector))
        End Using
    End Sub

    Public Function Encrypt(ByVal strPlainText As String) As String
        Dim bytPlain As Byte() = Encoding.UTF8.GetBytes(strPlainText)
        Using rij As Rijndael = Rijndael.Create(), encryptor As ICryptoTransform = rij.CreateEncryptor(c_bytKey, c_bytIV)
            Return Convert.ToBase64String(encryptor.TransformFinalBlock(bytPlain, 0, bytPlain.Length))
        End Using
    End Function

    Public Function Decrypt(ByVal strCipherText As String) As String
        Dim bytCipher As Byte() = Convert.FromBase64String(strCipherText)
        Using rij As Rijndael = Rijndael.Create(), decryptor As ICryptoTransform = rij.CreateDecryptor(c_bytKey, c_bytIV)
            Return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(bytCipher, 0, bytCipher.Length))
        End Using
    End Function
End Class
