Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Namespace MyApp.Crypto
''' <summary>
''' DES-encrypts a string into uppercase hex text and turns that hex back into the string. Encrypt
''' takes the text's bytes in the system default encoding, writes them through a CryptoStream into a
''' MemoryStream, and renders each ciphertext byte as two hex digits. Decrypt parses the hex pairs
''' back into bytes, decrypts them the same way, and decodes the result with the default encoding.
''' Both methods use the ASCII bytes of the key string as both key and IV, so the same key string is
''' needed in each direction.
''' </summary>
Module DesCipher

    Public Function Encrypt(ByVal Source As String, ByVal key As String) As String
        Dim DES As New System.Security.Cryptography.DESCryptoServiceProvider()
        Dim length As Integer
        Dim inputByteArray() As Byte
        Dim outputByteArray() As Byte
        Dim mStream As MemoryStream
        Dim cStream As CryptoStream
        Dim sb As StringBuilder

        '将字符转换成字节数组
        inputByteArray = System.Text.Encoding.Default.GetBytes(Source)
        '获得密钥
        DES.Key = System.Text.Encoding.ASCII.GetBytes(key)
        '获得向量
        DES.IV = System.Text.Encoding.ASCII.GetBytes(key)
        length = CType(inputByteArray.Length, Integer)
        '创建内存流
        mStream = New MemoryStream()
        '将数据流链接到加密转换流

        cStream = New CryptoStream(mStream, DES.CreateEncryptor(), CryptoStreamMode.Write)
        '将字节数组写入转换流
        cStream.Write(inputByteArray, 0, length)
        ' Pads and writes the last block, so the ciphertext length is a multiple of 8 bytes.
        cStream.FlushFinalBlock()

        sb = New StringBuilder()
        outputByteArray = mStream.ToArray()
        Dim i As Integer = 0
        While i < outputByteArray.Length
            Dim bite As Byte = outputByteArray(i)
            ' Each byte becomes two uppercase hex digits, e.g. 10 becomes "0A", so the result has
            ' twice as many characters as the ciphertext has bytes.
            sb.AppendFormat("{0:X2}", bite)
            i = i + 1
        End While

        Return sb.ToString
    End Function

    '/// <summary>
    '/// DES解密
    '/// </summary>
    '/// <param name="Source">待解密的密文</param>
    '/// <param name="key">密钥</param>
    '/// <returns>明文</returns>
    Public Function Decrypt(ByVal Source As String, ByVal key As String) As String
        Dim DES As New System.Security.Cryptography.DESCryptoServiceProvider()
        Dim length As Integer
        Dim inputByteArray() As Byte
        Dim mStream As MemoryStream
        Dim cStream As CryptoStream

        '将字符转换成字节数组
        length = CInt(Source.Length / 2 - 1)
        ' ReDim takes an upper bound, so 16 hex characters give an upper bound of 7 and an array
        ' of 8 bytes.
        ReDim inputByteArray(length)

        Dim lendex As Integer = length
        length = 0
        For index As Integer = 0 To inputByteArray.Length - 1
            Dim x As Integer
            Dim tcode As Integer

            ' Parses the hex pair at character offset length * 2 as a base-16 number.
            x = Convert.ToInt32(Source.Substring(length * 2, 2), 16)
            tcode = x
            inputByteArray(index) = CType(tcode, Byte)
            length = length + 1
            If Not (length <= lendex) Then
                Exit For
            End If
        Next

        '获得密钥
        DES.Key = System.Text.Encoding.ASCII.GetBytes(key)
        '获得向量
        DES.IV = System.Text.Encoding.ASCII.GetBytes(key)

        '创建内存流
        mStream = New MemoryStream()
        '将数据流链接到加密转换流
        cStream = New CryptoStream(mStream, DES.CreateDecryptor(), CryptoStreamMode.Write)
        '将字节数组写入转换流
        cStream.Write(inputByteArray, 0, inputByteArray.Length)
        ' Checks and removes the padding that Encrypt added.
        cStream.FlushFinalBlock()

        ' Uses the same default encoding as Encrypt, so that text with non-ASCII characters comes
        ' back unchanged.
        Return Encoding.Default.GetString(mStream.ToArray())

    End Function

End Module
End Namespace
