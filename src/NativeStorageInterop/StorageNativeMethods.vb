' Declares P/Invoke entry points into ole32 for opening and testing OLE compound files, and into
' ntdll for buffer decompression. Each returns the native status as UInt32, where zero means
' success.
Imports System.Runtime.InteropServices
Imports EXCEL必备工具箱
Namespace NativeStorageInterop
Friend Module StorageNativeMethods
    ''' <summary>
    ''' snbExclude is an Int32 rather than a name block, so callers can only pass 0 for no
    ''' exclusions.
    ''' </summary>
    <DllImport("ole32.dll")>
    Public Function StgOpenStorage(
        <MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String,
        ByVal pstgPriority As IStorage,
        ByVal grfMode As UInt32,
        ByVal snbExclude As Int32,
        ByVal reserved As UInt32,
        <Out> ByRef ppstgOpen As IStorage
    ) As UInt32
    End Function

    ''' <summary>
    ''' Returns 0 for a compound file and 1 for a file that is not one.
    ''' </summary>
    <DllImport("ole32.dll")>
    Public Function StgIsStorageFile(
        <MarshalAs(UnmanagedType.LPWStr)> ByVal pwcsName As String
    ) As UInt32
    End Function

    <DllImport("ntdll.dll")>
    Public Function RtlGetCompressionWorkSpaceSize(
        ByVal CompressionFormatAndEngine As UInt16,
        <Out> ByRef CompressBufferWorkSpaceSize As UInt32,
        <Out> ByRef CompressFragmentWorkSpaceSize As UInt32
    ) As UInt32
    End Function

    ''' <summary>
    ''' FinalUncompressedSize reports the bytes actually written, which can be fewer than
    ''' UncompressedBufferSize.
    ''' </summary>
    <DllImport("ntdll.dll")>
    Public Function RtlDecompressBuffer(ByVal CompressionFormat As UInt16,
        ByVal UncompressedBuffer() As Byte, ByVal UncompressedBufferSize As Int32,
        ByVal CompressedBuffer() As Byte, ByVal CompressedBufferSize As Int32,
        <Out> ByRef FinalUncompressedSize As UInt32
    ) As UInt32
    End Function
End Module
End Namespace
