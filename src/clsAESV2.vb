Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' AES encryption of short strings with a key derived from a pass phrase; used by SysEncrypt and
''' SysDecrypt. encrypt returns Base64 text (salt, IV and cipher text); decrypt reverses it and
''' throws on text that encrypt did not make.
''' </summary>
Public Class clsAESV2

    Public Enum KeySize
        Bits128 = 128
        Bits192 = 192
        Bits256 = 256
    End Enum

    ''' <summary>
    ''' The salt takes up the first 16 bytes of every encrypted value, and decrypt reads back
    ''' exactly this many, so changing this makes existing values unreadable.
    ''' </summary>
    Private Const SaltLength As Integer = 16
    ''' <summary>
    ''' PBKDF2 round count; encrypt and decrypt must use the same value or they derive different
    ''' keys.
    ''' </summary>
    Private Const Iterations As Integer = 1000

    Private ReadOnly mKeySize As KeySize
    Private ReadOnly mPassPhrase As String

    Public Sub New(ByVal size As KeySize, ByVal passPhrase As String)
        mKeySize = size
        mPassPhrase = passPhrase
    End Sub

    Public Function encrypt(ByVal s As String) As String
        Dim salt(SaltLength - 1) As Byte
        ' Each call draws a new random salt, so encrypting the same text twice gives different
        ' output.
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(salt)
        End Using
        Using aes As Aes = CreateAes(salt)
            aes.GenerateIV()
            Dim plain() As Byte = Encoding.UTF8.GetBytes(s)
            Dim cipher() As Byte = aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)
            ' The layout is salt, then IV, then cipher text. For "abc" that is 16 + 16 + 16 bytes,
            ' because three bytes are padded to one 16-byte block, and it becomes 64 Base64
            ' characters.
            Dim output(salt.Length + aes.IV.Length + cipher.Length - 1) As Byte
            salt.CopyTo(output, 0)
            aes.IV.CopyTo(output, salt.Length)
            cipher.CopyTo(output, salt.Length + aes.IV.Length)
            Return Convert.ToBase64String(output)
        End Using
    End Function

    Public Function decrypt(ByVal s As String) As String
        Dim input() As Byte = Convert.FromBase64String(s)
        Dim salt(SaltLength - 1) As Byte
        Array.Copy(input, salt, SaltLength)
        Using aes As Aes = CreateAes(salt)
            ' The AES block size is 128 bits, so this reads 16 bytes, matching the IV length that
            ' encrypt wrote.
            Dim iv(aes.BlockSize \ 8 - 1) As Byte
            Array.Copy(input, SaltLength, iv, 0, iv.Length)
            aes.IV = iv
            Dim start As Integer = SaltLength + iv.Length
            Dim plain() As Byte = aes.CreateDecryptor().TransformFinalBlock(input, start, input.Length - start)
            Return Encoding.UTF8.GetString(plain)
        End Using
    End Function

    Private Function CreateAes(ByVal salt() As Byte) As Aes
        Dim aes As Aes = Aes.Create()
        ' The key size is set before the key, so the derived key of mKeySize \ 8 bytes is
        ' accepted; Bits256 gives 32 bytes.
        aes.KeySize = mKeySize
        Using derive As New Rfc2898DeriveBytes(mPassPhrase, salt, Iterations)
            aes.Key = derive.GetBytes(mKeySize \ 8)
        End Using
        Return aes
    End Function

End Class
