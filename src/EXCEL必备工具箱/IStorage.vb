Imports System.Runtime.InteropServices

Namespace EXCEL必备工具箱
    ''' <summary>
    ''' The OLE compound-file storage interface that StgOpenStorage hands back. The code only passes
    ''' it on and calls none of its methods, so none is declared.
    ''' </summary>
    <ComImport(), Guid("0000000B-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IStorage
    End Interface
End Namespace
