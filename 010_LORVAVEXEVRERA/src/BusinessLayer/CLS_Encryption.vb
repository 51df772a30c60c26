Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace BusinessLayer
''' <summary>
''' Reversible encryption of stored values (licence rows, project databases in dbMINETRA, document
''' signatures): Rijndael in CBC mode with a 256-bit key derived from the pass phrase, text as
''' ASCII, result as Base64. The same algorithm and settings as Chk_Net's CLS_Encryption.Encrypt.
''' </summary>
Public Class CLS_Encryption

    Private Const PassPhrase As String = "PASSPHRASE_PLACEHOLDER"
    Private Const SaltValue As String = "SALT_PLACEHOLDER"
    Private Const HashAlgorithm As String = "SHA1"
    Private Const PasswordIterations As Integer = 2
    Private Const InitVector As String = "IV16_PLACEHOLDER"
    Private Const KeySize As Integer = 256

    Public Shared Function Encrypt(ByVal Datos As String) As String
        Using crypto = CreateRijndael(), mem As New MemoryStream
            Using stream As New CryptoStream(mem, crypto.CreateEncryptor(), CryptoStreamMode.Write)
                Dim bytes As Byte() = Encoding.ASCII.GetBytes(If(Datos, ""))
                stream.Write(bytes, 0, bytes.Length)
                stream.FlushFinalBlock()
                Return Convert.ToBase64String(mem.ToArray())
            End Using
        End Using
    End Function

    Public Shared Function Decrypt(ByVal Datos As String) As String
        Dim cipher As Byte() = Convert.FromBase64String(If(Datos, ""))
        Using crypto = CreateRijndael(), mem As New MemoryStream(cipher)
            Using stream As New CryptoStream(mem, crypto.CreateDecryptor(), CryptoStreamMode.Read), reader As New StreamReader(stream, Encoding.ASCII)
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function

    Private Shared Function CreateRijndael() As RijndaelManaged
        Dim key As New PasswordDeriveBytes(PassPhrase, Encoding.ASCII.GetBytes(SaltValue), HashAlgorithm, PasswordIterations)
        Dim crypto As New RijndaelManaged With {.Mode = CipherMode.CBC}
        crypto.Key = key.GetBytes(KeySize \ 8)
        crypto.IV = Encoding.ASCII.GetBytes(InitVector)
        Return crypto
    End Function

End Class
End Namespace
