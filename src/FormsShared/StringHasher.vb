''' <summary>
''' The string hash that the compiler's Select Case over strings calls (FNV-1a over the UTF-16
''' code units), which decompiled copies call by this name.
''' </summary>
Friend NotInheritable Class StringHasher
    Friend Shared Function ComputeStringHash(ByVal s As String) As UInteger
        Dim hash As UInteger = 2166136261UI
        If s IsNot Nothing Then
            For Each ch As Char In s
                hash = CUInt((CULng(hash Xor AscW(ch)) * 16777619UL) And &HFFFFFFFFUL)
            Next
        End If
        Return hash
    End Function
End Class
