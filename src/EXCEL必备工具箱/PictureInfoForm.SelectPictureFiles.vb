Namespace EXCEL必备工具箱
    Partial Public Class PictureInfoForm
        ''' <summary>
        ''' Lets the user pick a folder (optionally with subfolders) or files, and leaves the picture files
        ''' among them in SelectionCache from index 1, or False when the dialog was cancelled.
        ''' </summary>
        Private Sub 同时支持按文件夹或所选文件获取所有图片全名函数(isFolder As Boolean, subFolder As Boolean, picturesOnly As Boolean, sKeyword As String, sFolderTitle As String, sFileTitle As String)
            Dim files As List(Of String) = Validation.ExcelHelper.SelectFiles(isFolder, subFolder, "jpg|jpeg|png|bmp|gif|tif", sKeyword)
            If files Is Nothing Then
                ExcelExport.AddinGlobals.SelectionCache = False
                Return
            End If
            If picturesOnly Then files = files.FindAll(Function(f) GetFullPICName(f) <> "")
            files.Insert(0, "")
            ExcelExport.AddinGlobals.SelectionCache = files.ToArray()
        End Sub
    End Class
End Namespace
