' Declares native entry points from ole32 for checking whether a file is an OLE structured-storage
' file and for opening it as an IStorage, plus ntdll entry points for getting compression
' workspace sizes and decompressing a byte buffer. Each function returns the native status code as
' an unsigned integer, and callers must check it themselves.
Imports System.Runtime.InteropServices

Namespace NativeStorageInterop
Module NativeStorageApi
    ''' <summary>
    ''' snbExclude is passed as an Integer, so 0 sends a null exclusion list.
    ''' </summary>
    <DllImport("ole32.dll")>
    Public Function StgOpenStorage(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String, ByVal pstgPriority As EXCEL必备工具箱.IStorage, ByVal grfMode As UInteger, ByVal snbExclude As Integer, ByVal reserved As UInteger, <Out()> ByRef ppstgOpen As EXCEL必备工具箱.IStorage) As UInteger
    End Function

    <DllImport("ole32.dll")>
    Public Function StgIsStorageFile(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String) As UInteger
    End Function

    <DllImport("ntdll.dll")>
    Public Function RtlGetCompressionWorkSpaceSize(ByVal compressionFormat As UShort, <Out()> ByRef bufferWorkSpaceSize As UInteger, <Out()> ByRef fragmentWorkSpaceSize As UInteger) As UInteger
    End Function

    ''' <summary>
    ''' The decompressed length comes back in finalUncompressedSize, which can be smaller than
    ''' uncompressedBufferSize.
    ''' </summary>
    <DllImport("ntdll.dll")>
    Public Function RtlDecompressBuffer(ByVal compressionFormat As UShort, ByVal uncompressedBuffer As Byte(), ByVal uncompressedBufferSize As Integer, ByVal compressedBuffer As Byte(), ByVal compressedBufferSize As Integer, <Out()> ByRef finalUncompressedSize As UInteger) As UInteger
    End Function
End Module
End Namespace
