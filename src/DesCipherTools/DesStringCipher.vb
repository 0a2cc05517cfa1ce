Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace DesCipherTools
Module DesStringCipher
    ''' <summary>
    ''' Encrypts the text's bytes with DES and returns the ciphertext as uppercase hex, two digits
    ''' per byte; with the provider's default padding, 5 bytes of text give one 8-byte block and so
    ''' 16 hex characters.
    ''' </summary>
    Public Function Encrypt(text As String, key As String) As String
        Dim des As DESCryptoServiceProvider = New DESCryptoServiceProvider()
        Dim inputBytes As Byte() = Encoding.Default.GetBytes(text)
        ' DES needs an 8-byte key and IV, so key must be exactly 8 ASCII characters or these
        ' assignments throw; Decrypt must receive the same key.
        des.Key = Encoding.ASCII.GetBytes(key)
        des.IV = Encoding.ASCII.GetBytes(key)
        Dim ms As New MemoryStream
        Dim cs As CryptoStream = New CryptoStream(ms, des.CreateEncryptor, CryptoStreamMode.Write)
        cs.Write(inputBytes, 0, inputBytes.Length)
        ' Writes the final padded block, without which the last partial block never reaches ms.
        cs.FlushFinalBlock()
        Dim sb As New StringBuilder
        Dim outputBytes As Byte() = ms.ToArray()
        For i As Integer = 0 To outputBytes.Length - 1
            Dim value As Byte = outputBytes(i)
            sb.AppendFormat("{0:X2}", CType(value, Object))
        Next
        Return sb.ToString()
    End Function

    Public Function Decrypt(text As String, key As String) As String
        Dim des As DESCryptoServiceProvider = New DESCryptoServiceProvider()
        ' This is the array's highest index, not its size: 16 hex characters give 7, so eight
        ' bytes are filled.
        Dim length As Integer = CInt(text.Length / 2 - 1)
        Dim inputBytes As Byte() = New Byte(length) {}
        For i As Integer = 0 To length
            Dim value As Integer = Convert.ToInt32(text.Substring(i * 2, 2), 16)
            inputBytes(i) = CByte(value)
        Next
        des.Key = Encoding.ASCII.GetBytes(key)
        des.IV = Encoding.ASCII.GetBytes(key)
        Dim ms As New MemoryStream()
        Dim cs As New CryptoStream(ms, des.CreateDecryptor(), CryptoStreamMode.Write)
        cs.Write(inputBytes, 0, inputBytes.Length)
        cs.FlushFinalBlock()
        ' Decodes with the same Encoding.Default that Encrypt used, so the original text comes
        ' back.
        Return Encoding.Default.GetString(ms.ToArray())
    End Function
End Module
End Namespace
