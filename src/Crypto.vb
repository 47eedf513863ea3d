Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The line encryption of the settings, config, command and message files: AES keyed by the
''' SHA-256 hash of the key string, with a random IV written before the cipher text, as one line of
''' Base64.
''' </summary>
Public Class Crypto

    Public Shared Function Encrypt(ByVal Text As String, ByVal Key As String) As String
        Using Aes As Aes = Aes.Create()
            Aes.Key = KeyBytes(Key)
            Aes.GenerateIV()
            Using Buffer As New MemoryStream()
                Buffer.Write(Aes.IV, 0, Aes.IV.Length)
                Using Writer As New CryptoStream(Buffer, Aes.CreateEncryptor(), CryptoStreamMode.Write)
                    Dim Plain() As Byte = Encoding.UTF8.GetBytes(If(Text, ""))
                    Writer.Write(Plain, 0, Plain.Length)
                End Using
                Return Convert.ToBase64String(Buffer.ToArray())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' An empty line stays empty; a line that is not a cipher of this key throws.
    ''' </summary>
    Public Shared Function Decrypt(ByVal Text As String, ByVal Key As String) As String
        If String.IsNullOrEmpty(Text) Then Return ""
        Dim Data() As Byte = Convert.FromBase64String(Text)
        Using Aes As Aes = Aes.Create()
            Aes.Key = KeyBytes(Key)
            Dim IV(Aes.BlockSize \ 8 - 1) As Byte
            If Data.Length <= IV.Length Then Throw New CryptographicException("Not an encrypted line.")
            Array.Copy(Data, IV, IV.Length)
            Aes.IV = IV
            Using Decryptor As ICryptoTransform = Aes.CreateDecryptor()
                Dim Plain() As Byte = Decryptor.TransformFinalBlock(Data, IV.Length, Data.Length - IV.Length)
                Return Encoding.UTF8.GetString(Plain)
            End Using
        End Using
    End Function

    Private Shared Function KeyBytes(ByVal Key As String) As Byte()
        Using Hash As SHA256 = SHA256.Create()
            Return Hash.ComputeHash(Encoding.UTF8.GetBytes(Key))
        End Using
    End Function

End Class
