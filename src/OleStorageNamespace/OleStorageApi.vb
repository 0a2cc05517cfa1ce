' Declares native entry points for opening OLE compound files and for decompressing buffers
' through ntdll. Each function returns a status code the caller must test, and 0 means success for
' all four.
Imports System.Runtime.InteropServices
Imports EXCEL必备工具箱

Namespace OleStorageNamespace
    Friend Module OleStorageApi

        <DllImport("ole32.dll", EntryPoint:="StgOpenStorage")>
        Public Function StgOpenStorage(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String, ByVal pstgPriority As IStorage, ByVal grfMode As UInteger, ByVal snbExclude As Integer, ByVal reserved As UInteger, <Out()> ByRef ppstgOpen As IStorage) As UInteger
        End Function

        ''' <summary>
        ''' Returns 0 when the file is a compound file and 1 when it is not, so only 0 counts as a
        ''' match.
        ''' </summary>
        <DllImport("ole32.dll", EntryPoint:="StgIsStorageFile")>
        Public Function StgIsStorageFile(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String) As UInteger
        End Function

        ''' <summary>
        ''' Reports how much scratch memory the given compression format needs, so a workspace can
        ''' be sized before compressing.
        ''' </summary>
        <DllImport("ntdll.dll", EntryPoint:="RtlGetCompressionWorkSpaceSize")>
        Public Function RtlGetCompressionWorkSpaceSize(ByVal compressionFormat As UShort, <Out()> ByRef compressBufferWorkSpaceSize As UInteger, <Out()> ByRef compressFragmentWorkSpaceSize As UInteger) As UInteger
        End Function

        ''' <summary>
        ''' uncompressedBuffer must already hold uncompressedBufferSize bytes, and
        ''' finalUncompressedSize reports how many were actually written, which may be fewer.
        ''' </summary>
        <DllImport("ntdll.dll", EntryPoint:="RtlDecompressBuffer")>
        Public Function RtlDecompressBuffer(ByVal compressionFormat As UShort, ByVal uncompressedBuffer As Byte(), ByVal uncompressedBufferSize As Integer, ByVal compressedBuffer As Byte(), ByVal compressedBufferSize As Integer, <Out()> ByRef finalUncompressedSize As UInteger) As UInteger
        End Function

        Sub New()
            StringDecoding.StringTableDecoder.Initialize()
            YBG33KFZsPG6pYJPjKn.gdT0f0Fby6YUMVwVwys.kLjw4iIsCLsZtxc4lksN0j()
        End Sub

    End Module
End Namespace
