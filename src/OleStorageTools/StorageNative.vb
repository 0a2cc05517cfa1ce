' Declares Win32 entry points for opening and detecting OLE compound storage files, and for
' decompressing buffers through ntdll.
Imports System.Runtime.InteropServices
Imports EXCEL必备工具箱

Namespace OleStorageTools
Module StorageNative

    ''' <summary>
    ''' Returns an HRESULT as UInteger, where zero means success; snbExclude is an Int32 so callers
    ''' can pass 0 to exclude nothing.
    ''' </summary>
    <DllImport("ole32.dll", EntryPoint:="StgOpenStorage")>
    Public Function StgOpenStorage(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String, ByVal pstgPriority As IStorage, ByVal grfMode As UInteger, ByVal snbExclude As Int32, ByVal reserved As UInteger, <Out> ByRef ppstgOpen As IStorage) As UInteger
    End Function
    ''' <summary>
    ''' Returns an HRESULT: S_OK when the file is compound storage, S_FALSE when it is not.
    ''' </summary>
    <DllImport("ole32.dll", EntryPoint:="StgIsStorageFile")>
    Public Function StgIsStorageFile(<MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String) As UInteger
    End Function

    <DllImport("ntdll.dll", EntryPoint:="RtlGetCompressionWorkSpaceSize")>
    Public Function RtlGetCompressionWorkSpaceSize(ByVal compressionFormat As UInt16, <Out> ByRef bufferWorkSpaceSize As UInteger, <Out> ByRef fragmentWorkSpaceSize As UInteger) As UInteger
    End Function
    ''' <summary>
    ''' Decompresses into the caller-allocated array; finalUncompressedSize reports how many bytes
    ''' were actually written.
    ''' </summary>
    <DllImport("ntdll.dll", EntryPoint:="RtlDecompressBuffer")>
    Public Function RtlDecompressBuffer(ByVal compressionFormat As UInt16, ByVal uncompressedBuffer() As Byte, ByVal uncompressedBufferSize As Int32, ByVal compressedBuffer() As Byte, ByVal compressedBufferSize As Int32, <Out> ByRef finalUncompressedSize As UInteger) As UInteger
    End Function

End Module
End Namespace
