Imports Ionic.Zip

Namespace EXCEL必备工具箱
Partial Public Class xmlClass
    ''' <summary>
    ''' Reads the parts of the workbook package zip.
    ''' </summary>
    Public Sub New(ByVal zip As ZipFile)
        zipDoc = zip
    End Sub
End Class
End Namespace
