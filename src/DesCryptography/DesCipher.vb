Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace DesCryptography
''' <summary>
''' Encrypts text with DES and turns the ciphertext into a string, and reverses that. Encrypt feeds
''' the UTF-8 source bytes through an encrypting CryptoStream into a MemoryStream, then formats each
''' byte with a format string from ResourceProvider.MessageTable. Decrypt reads the text as two
''' hexadecimal characters per byte, decrypts those bytes and decodes the result as UTF-8. Both
''' methods use the key's UTF-8 bytes as both key and IV, so text round-trips only under the same
''' key.
''' </summary>
Module DesCipher
    Function Encrypt(ByVal source As String, ByVal key As String) As String
        Dim DESobj As DESCryptoServiceProvider = New DESCryptoServiceProvider
        Dim inputBytes As Byte() = Encoding.UTF8.GetBytes(source)
        ' DES takes an 8-byte key, so the key's UTF-8 encoding must be exactly 8 bytes or this
        ' setter throws.
        DESobj.Key = Encoding.UTF8.GetBytes(key)
        DESobj.IV = Encoding.UTF8.GetBytes(key)
        Dim ms As MemoryStream = New MemoryStream()
        Dim cs As CryptoStream = New CryptoStream(ms, DESobj.CreateEncryptor(), CryptoStreamMode.Write)
        cs.Write(inputBytes, 0, inputBytes.Length)
        ' This pads and writes the last block; without it, that block would never reach ms.
        cs.FlushFinalBlock()
        Dim sb As StringBuilder = New StringBuilder()
        For Each bA As Byte In ms.ToArray()
            sb.AppendFormat(ResourceProvider.MessageTable.GetString(434734), bA)
        Next
        Encrypt = sb.ToString()
    End Function

    Function Decrypt(ByVal source As String, ByVal key As String) As String
        Dim DESobj As DESCryptoServiceProvider = New DESCryptoServiceProvider
        ' Each byte takes two characters, so a 16-character source gives an upper bound of 7,
        ' which makes 8 bytes.
        Dim upperBound As Integer = CInt(source.Length / 2 - 1)
        Dim inputBytes(upperBound) As Byte
        For i As Integer = 0 To upperBound
            Dim value As Integer = Convert.ToInt32(source.Substring(i * 2, 2), 16)
            inputBytes(i) = CByte(value)
        Next
        DESobj.Key = Encoding.UTF8.GetBytes(key)
        DESobj.IV = Encoding.UTF8.GetBytes(key)
        Dim ms As MemoryStream = New MemoryStream()
        Dim cs As CryptoStream = New CryptoStream(ms, DESobj.CreateDecryptor(), CryptoStreamMode.Write)
        cs.Write(inputBytes, 0, inputBytes.Length)
        cs.FlushFinalBlock()
        ' The decryptor strips the padding, so ms holds only the original UTF-8 bytes.
        Decrypt = Encoding.UTF8.GetString(ms.ToArray())
    End Function

End Module
End Namespace
