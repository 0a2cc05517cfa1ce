Namespace Cryptography
Module DesCipher
    Public Function Encrypt(ByVal e As String, ByVal m As String) As String
        Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
        Dim inputByteArray() As Byte
        inputByteArray = System.Text.Encoding.Default.GetBytes(e)
        ' Key and IV are both the ASCII bytes of m, so m must give exactly 8 bytes, the only key
        ' size DES accepts; other lengths make these setters throw.
        des.Key = System.Text.Encoding.ASCII.GetBytes(m)
        des.IV = System.Text.Encoding.ASCII.GetBytes(m)
        Dim ms As New System.IO.MemoryStream()
        ' The provider's default mode is CBC with PKCS7 padding, so the output is always a whole
        ' number of 8-byte blocks.
        Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)
        cs.Write(inputByteArray, 0, inputByteArray.Length)
        ' FlushFinalBlock pads and writes the last block; without it ms would lack the tail. For
        ' example, a 5-byte input becomes 8 bytes, which is 16 hex characters.
        cs.FlushFinalBlock()
        Dim ret As New System.Text.StringBuilder()
        Dim b As Byte
        For Each b In ms.ToArray()
            ' Each byte becomes two lowercase hex digits, which is the layout Decrypt parses back.
            ret.AppendFormat("{0:x2}", b)
        Next
        Encrypt = ret.ToString()
    End Function
    Public Function Decrypt(ByVal e As String, ByVal m As String) As String
        Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
        Dim inputByteArray() As Byte
        Dim dd1 As Integer
        Dim sdt2 As Integer
        Dim sdt3 As Integer
        ' dd1 is the last byte index, so e must have even length: 16 hex characters give 16 / 2 -
        ' 1 = 7, an array of 8 bytes.
        dd1 = CInt(e.Length / 2 - 1)
        ReDim inputByteArray(dd1)
        For sdt2 = 0 To dd1
            sdt3 = Convert.ToInt32(e.Substring(sdt2 * 2, 2), 16)
            inputByteArray(sdt2) = CType(sdt3, Byte)
        Next sdt2
        des.Key = System.Text.Encoding.ASCII.GetBytes(m)
        des.IV = System.Text.Encoding.ASCII.GetBytes(m)
        Dim ms As New System.IO.MemoryStream()
        Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateDecryptor(), System.Security.Cryptography.CryptoStreamMode.Write)
        cs.Write(inputByteArray, 0, inputByteArray.Length)
        cs.FlushFinalBlock()
        ' This uses the same Default encoding as Encrypt, so text only round-trips on machines
        ' with the same code page.
        Decrypt = System.Text.Encoding.Default.GetString(ms.ToArray())
    End Function
End Module
End Namespace
