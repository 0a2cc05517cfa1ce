Imports System.Security.Cryptography
Imports System.Text

Namespace Cryptography
    ''' <summary>
    ''' 加密类
    ''' </summary>
    Friend Module DesCipher
        ''' <summary>
        ''' 加密方法    
        ''' </summary>
        ''' <param name="data">待加密的数据</param>
        ''' <param name="key">密钥</param>
        ''' <returns>加密后的数据</returns>
        Public Function Encrypt(ByVal data As String, ByVal key As String) As String
            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider() '实例化加密类 
            Dim InputByteArray As Byte() 'InputByteArray声明为字节型
            ' Decrypt decodes with the same Encoding.Default, so text round-trips only under the
            ' same default code page.
            InputByteArray = Encoding.Default.GetBytes(data) '将要加密的字符串转换为字节数组。data 显式转换为 Byte。
            ' The key's ASCII bytes serve as both key and IV; DES needs exactly 8 bytes, so any
            ' other length makes these assignments throw.
            des.Key = ASCIIEncoding.ASCII.GetBytes(key) '建立加密所需的密钥数组和初始化向量，将这些字节存储到用于 des 加密的密钥和初始化向量
            des.IV = ASCIIEncoding.ASCII.GetBytes(key)
            Dim ms As New System.IO.MemoryStream() '建立将要存储加密后的数据流。串行化基础数据源或存储区中的字节。
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(), CryptoStreamMode.Write) ' 加密数据对象
            cs.Write(InputByteArray, 0, InputByteArray.Length) '写入加密数据流
            ' Writes the padded final block, so 5 input bytes give 8 cipher bytes and 8 input
            ' bytes give 16.
            cs.FlushFinalBlock() '变量声明数组，字节长度是加密后的数据流长度，将数据流的值加入到声明的数组中
            Dim ret As New System.Text.StringBuilder() '实例化一个动态字符串
            Dim b As Byte
            For Each b In ms.ToArray() ' 循环读取字节
                ' Each byte becomes two uppercase hex digits, doubling the length; this is the
                ' form Decrypt parses back.
                ret.AppendFormat("{0:X2}", b)
            Next
            Return ret.ToString() '返回动态字符串转换为字符串

        End Function

        ''' <summary>
        ''' 解密方法
        ''' </summary>
        Public Function Decrypt(ByVal data As String, ByVal key As String) As String
            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider() '实例化加密类 
            Dim len As Integer
            ' This is an upper bound, not a count: 16 hex characters give 16/2-1 = 7, an 8-byte
            ' array.
            len = Data.Length / 2 - 1
            Dim Inputbuy(len) As Byte '输入流。
            Dim x, i As Integer
            For x = 0 To len '将string转byte
                ' Each character pair is read as base 16; non-hex text throws.
                i = CInt(Convert.ToInt32(data.Substring(x * 2, 2), 16))
                Inputbuy(x) = CType(i, [Byte])
            Next
            des.Key = ASCIIEncoding.ASCII.GetBytes(key) '建立加密所需的密钥数组和初始化向量，将这些字节存储到用于 des 加密的密钥和初始化向量
            des.IV = ASCIIEncoding.ASCII.GetBytes(key)
            Dim ms As New System.IO.MemoryStream() '建立将要存储加密后的数据流。串行化基础数据源或存储区中的字节。
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(), CryptoStreamMode.Write)
            cs.Write(Inputbuy, 0, Inputbuy.Length)
            ' Strips the padding; a wrong key or altered data usually throws
            ' CryptographicException here.
            cs.FlushFinalBlock()
            Return Encoding.Default.GetString(ms.ToArray())

        End Function

    End Module
End Namespace
