Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Namespace Classes

    Public Class CLS_RIJNDAEL
        ''' <summary>
        ''' Decryption needs the same passphrase, salt, hash name, iteration count, vector and key
        ''' size. A null string argument throws when converted to bytes.
        ''' </summary>
        Public Shared Function Encrypt(ByVal PlainText As String, ByVal PassPhrase As String, ByVal SaltValue As String, ByVal HashAlgorithm As String, ByVal PasswordIterations As Int32, ByVal InitVector As String, ByVal KeySize As Int32) As String
            '/ Convert strings defining encryption key characteristics into byte arrays. Let us assume that strings only contain ASCII codes. If strings include Unicode characters, use Unicode, UTF7, or UTF8 encoding.
            Dim InitVectorBytes() As Byte
            ' The vector must give 16 bytes, the Rijndael block size, so 16 ASCII characters;
            ' other lengths fail at CreateEncryptor.
            InitVectorBytes = Encoding.ASCII.GetBytes(InitVector)

            Dim SaltValueBytes() As Byte
            SaltValueBytes = Encoding.ASCII.GetBytes(SaltValue)

            '/Convert our plaintext into a byte array. Let us assume that plaintext contains ASCII characters.
            Dim PlainTextBytes() As Byte
            ' Characters outside ASCII become "?" here, so they do not survive a round trip.
            PlainTextBytes = Encoding.ASCII.GetBytes(PlainText)

            '// First, we must create a password, from which the key will be derived. This password will be generated from the specified passphrase and salt value.
            '// The password will be created using the specified hash algorithm. Password creation can be done in several iterations.
            Dim Password As PasswordDeriveBytes
            Password = New PasswordDeriveBytes(PassPhrase, SaltValueBytes, HashAlgorithm, PasswordIterations)

            '// Use the password to generate pseudo-random bytes for the encryption key. Specify the size of the key in bytes (instead of bits).
            Dim KeyBytes() As Byte
            ' VB "/" yields a Double converted to Integer: 256 gives 32 bytes. Only 128, 192 or
            ' 256 bits are accepted.
            KeyBytes = Password.GetBytes(KeySize / 8)

            '// Create uninitialized Rijndael encryption object.
            Dim SymmetricKey As RijndaelManaged

            SymmetricKey = New RijndaelManaged
            ' With default PKCS7 padding, 20 plaintext bytes give 32 cipher bytes and 44 base64
            ' characters; empty text still gives 16 bytes.
            SymmetricKey.Mode = Security.Cryptography.CipherMode.CBC


            '// Generate encryptor from the existing key bytes and initialization vector. Key size will be defined based on the number of the key bytes.
            Dim Encryptor As ICryptoTransform

            Encryptor = SymmetricKey.CreateEncryptor(KeyBytes, InitVectorBytes)

            '// Define memory stream which will be used to hold encrypted data.
            Dim MemoryStream As MemoryStream
            MemoryStream = New MemoryStream

            '// Define cryptographic stream (always use Write mode for encryption).
            Dim CryptoStream As CryptoStream

            CryptoStream = New CryptoStream(MemoryStream, Encryptor, CryptoStreamMode.Write)


            '// Start encrypting.
            CryptoStream.Write(PlainTextBytes, 0, PlainTextBytes.Length)

            '// Finish encrypting.
            CryptoStream.FlushFinalBlock()

            '// Convert our encrypted data from a memory stream into a byte array.
            Dim CipherTextBytes() As Byte
            ' Read only after FlushFinalBlock, or the last padded block would be missing.
            CipherTextBytes = MemoryStream.ToArray()

            '// Close both streams.
            MemoryStream.Close()
            CryptoStream.Close()

            '// Convert encrypted data into a base64-encoded string.
            Dim CipherText As String
            CipherText = Convert.ToBase64String(CipherTextBytes)

            '// Return encrypted string.
            Encrypt = CipherText

        End Function
    End Class

End Namespace
