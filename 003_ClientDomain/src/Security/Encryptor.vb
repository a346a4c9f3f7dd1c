Imports System.Security.Cryptography

''' <summary>
''' Decrypts text that was encrypted with AES using a 128-bit key made from the given key text.
''' </summary>
Public Class Encryptor
    ''' <summary>
    ''' CipherText is Base64 of the 16-byte IV followed by the AES-128-CBC cipher (PKCS7 padding);
    ''' the key is the MD5 of the key text. Anything else, or another key, throws.
    ''' </summary>
    Public Shared Function DecryptString128Bit(ByVal CipherText As String, ByVal Key As String) As String
        Dim data() As Byte = Convert.FromBase64String(CipherText)
        If data.Length < 32 Then Throw New CryptographicException("Not an encrypted text")
        Using md5 As MD5 = MD5.Create(), aes As Aes = Aes.Create()
            aes.KeySize = 128
            aes.Key = md5.ComputeHash(Text.Encoding.UTF8.GetBytes(Key))
            aes.IV = data.Take(16).ToArray
            Using dec As ICryptoTransform = aes.CreateDecryptor()
                Return Text.Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 16, data.Length - 16))
            End Using
        End Using
    End Function
End Class
