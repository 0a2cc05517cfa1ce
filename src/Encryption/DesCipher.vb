Namespace Encryption
Module DesCipher
    Public Function Encrypt(ByVal source As String, ByVal key As String) As String
        Dim DESProvider As Security.Cryptography.DESCryptoServiceProvider
        Dim inputByteArray() As Byte
        Dim memStream As IO.MemoryStream
        Dim cryptStream As Security.Cryptography.CryptoStream
        Dim textBuilder As New Text.StringBuilder
        Dim endByte As Byte
        DESProvider = New Security.Cryptography.DESCryptoServiceProvider
        ' The key's ASCII bytes serve as both key and IV, so DES needs exactly 8 bytes here;
        ' Decrypt must be given the same key string.
        DESProvider.Key = Text.Encoding.ASCII.GetBytes(key)
        DESProvider.IV = Text.Encoding.ASCII.GetBytes(key)
        ' The plain text is encoded with the platform default encoding, and Decrypt decodes with
        ' it too, so a round trip needs both sides to share it.
        inputByteArray = Text.Encoding.Default.GetBytes(source)
        memStream = New IO.MemoryStream
        cryptStream = New Security.Cryptography.CryptoStream(memStream, DESProvider.CreateEncryptor, Security.Cryptography.CryptoStreamMode.Write)
        cryptStream.Write(inputByteArray, 0, inputByteArray.Length)
        ' This writes the padded last block; with PKCS7 padding, a 5-byte input gives 8 bytes of
        ' ciphertext.
        cryptStream.FlushFinalBlock()
        For Each endByte In memStream.ToArray()
            ' Each byte becomes two uppercase hex digits, so 8 bytes give a 16-character string.
            textBuilder.AppendFormat("{0:X2}", endByte)
        Next
        Return textBuilder.ToString

    End Function

    Public Function Decrypt(ByVal source As String, ByVal key As String) As String '解密程序
        Dim DESProvider As Security.Cryptography.DESCryptoServiceProvider
        Dim inputByteArray() As Byte
        Dim intVal As Integer
        Dim memStream As IO.MemoryStream
        Dim cryptStream As Security.Cryptography.CryptoStream
        Dim i As Integer
        DESProvider = New Security.Cryptography.DESCryptoServiceProvider
        ' The source is read as pairs of hex digits from Encrypt; "0AFF" gives two bytes, 10 and
        ' 255.
        ReDim inputByteArray(CInt(source.Length / 2 - 1))

        For i = 0 To CInt(source.Length / 2 - 1)
            intVal = Convert.ToInt32(source.Substring(i * 2, 2), 16)
            inputByteArray(i) = CType(intVal, Byte)
        Next

        DESProvider.Key = Text.Encoding.ASCII.GetBytes(key)
        DESProvider.IV = Text.Encoding.ASCII.GetBytes(key)
        memStream = New IO.MemoryStream

        cryptStream = New Security.Cryptography.CryptoStream(memStream, DESProvider.CreateDecryptor, Security.Cryptography.CryptoStreamMode.Write)

        cryptStream.Write(inputByteArray, 0, inputByteArray.Length)
        cryptStream.FlushFinalBlock()
        Return Text.Encoding.Default.GetString(memStream.ToArray())

    End Function 'DECODE函数


End Module
End Namespace
