' Encrypts and decrypts text with AES in CBC mode: Encrypt turns UTF-8 text into Base64 ciphertext
' and Decrypt reverses it. Both build their cipher through CreateAes, which derives the same key
' and IV from the constants on every call, so text from Encrypt decrypts with no shared state.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Components
''' <summary>
''' AES-256 (CBC) encryption of the connection data kept in dbMINETRA and of the corporate service
''' credentials: UTF-8 text in, Base64 out.
''' </summary>
Public Class CLS_AES

    Private Const PassPhrase As String = "PASSPHRASE_PLACEHOLDER"
    Private Const SaltValue As String = "SALT_PLACEHOLDER"
    Private Const InitVector As String = "IV16_PLACEHOLDER"

    ''' <summary>
    ''' Nothing is encrypted as an empty string; FlushFinalBlock writes the padded last block before
    ''' the buffer is read.
    ''' </summary>
    Public Shared Function Encrypt(ByVal PlainText As String) As String
        Using aes = CreateAes(), mem As New MemoryStream
            Using stream As New CryptoStream(mem, aes.CreateEncryptor(), CryptoStreamMode.Write)
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(If(PlainText, ""))
                stream.Write(bytes, 0, bytes.Length)
                stream.FlushFinalBlock()
                Return Convert.ToBase64String(mem.ToArray())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The input must be Base64 as Encrypt returns it; Nothing decodes as an empty string.
    ''' </summary>
    Public Shared Function Decrypt(ByVal CipherText As String) As String
        Dim cipher As Byte() = Convert.FromBase64String(If(CipherText, ""))
        Using aes = CreateAes(), mem As New MemoryStream(cipher)
            Using stream As New CryptoStream(mem, aes.CreateDecryptor(), CryptoStreamMode.Read), reader As New StreamReader(stream, Encoding.UTF8)
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The 32-byte key comes from PBKDF2 over the phrase and salt with 1000 iterations; the IV is
    ''' the ASCII bytes of InitVector, which AES needs to be 16 bytes long.
    ''' </summary>
    Private Shared Function CreateAes() As AesManaged
        Dim key As New Rfc2898DeriveBytes(PassPhrase, Encoding.ASCII.GetBytes(SaltValue), 1000)
        Return New AesManaged With {.Mode = CipherMode.CBC, .KeySize = 256, .Key = key.GetBytes(32), .IV = Encoding.ASCII.GetBytes(InitVector)}
    End Function

End Class
End Namespace
