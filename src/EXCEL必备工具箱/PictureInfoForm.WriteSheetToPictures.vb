Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class PictureInfoForm
    Inherits System.Windows.Forms.Form

    Private Sub ProcessWorkbookSheets(sender As Object, e As EventArgs)
        Dim answer As Integer
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                MsgBox("你没有打开工作簿，请打开工作簿", MsgBoxStyle.Information, "提示：")
                Return
            End If
            Dim activeSheet As Excel.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            Dim sheet As Excel.Worksheet = activeSheet
            Dim cellValue As Object = Nothing
            cellValue = sheet.Range(StringResources.StringResources.GetString(17648)).Value
            ' AndAlso means the text comparison only runs when the cell's type name matches.
            If TypeName(cellValue) = StringResources.StringResources.GetString(10292) AndAlso cellValue = StringResources.StringResources.GetString(109040) Then
                MsgBox(StringResources.StringResources.GetString(109494), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Return
            End If
            cellValue = sheet.Range(StringResources.StringResources.GetString(32484)).Value
            If TypeName(cellValue) = CStr(GetResourceString(10292)) AndAlso cellValue = GetResourceString(41268) Then
                MsgBox(GetResourceString(109494), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Return
            End If
            cellValue = sheet.Range(StringResources.StringResources.GetString(109554)).Value
            If TypeName(cellValue) = StringResources.StringResources.GetString(10292) AndAlso cellValue = StringResources.StringResources.GetString(109164) Then
                MsgBox(GetResourceString(109494), MsgBoxStyle.Information, GetResourceString(380))
                Return
            End If
            cellValue = sheet.Range(GetResourceString(109562)).Value
            If TypeName(cellValue) = StringResources.StringResources.GetString(10292) AndAlso cellValue = StringResources.StringResources.GetString(109172) Then
                MsgBox(StringResources.StringResources.GetString(109494), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Return
            End If

            Dim rowCount As Integer = Validation.ExcelHelper.GetLastRow(activeSheet, 0)
            Dim filePath As String = ""
            ' One temporary path is reused for every row and deleted after each copy.
            Dim tempPath As String = Environ(StringResources.StringResources.GetString(212)) & CStr(GetResourceString(109570))
            Dim coordinate As String = ""
            Dim reference As String = ""
            Dim imageFormat As ImageFormat = Nothing
            Dim creationTime As Date = Date.MinValue
            Dim lastWriteTime As Date = Date.MinValue
            Dim lastAccessTime As Date = Date.MinValue
            Dim picture As Image
            SetOptionsEnabled(True)
            ProgressBar1.Value = 0
            ' Data starts at row 2, so there are rowCount - 1 steps. The value is raised before
            ' each row's work, so it reaches Maximum on the last row. For example, if rowCount is
            ' 10, rows 2 to 10 give 9 steps.
            ProgressBar1.Maximum = rowCount - 1
            For row As Integer = 2 To rowCount
                ProgressBar1.Value += 1
                ' DoEvents lets a pending close set _isClosing, which is checked once per row. The
                ' Excel settings are restored before leaving.
                System.Windows.Forms.Application.DoEvents()
                If _isClosing Then
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Return
                End If
                ' The full path joins the text of columns 1 and 2.
                filePath = CStr(CallByName(sheet.Cells(row, 1), CStr(GetResourceString(44630)), CallType.Get)) & CStr(CallByName(sheet.Cells(row, 2), StringResources.StringResources.GetString(44630), CallType.Get))
                If File.Exists(filePath) Then
                    picture = Nothing
                    ' Zero-length files are skipped without trying to load them.
                    If New FileInfo(filePath).Length <> 0 Then
                        Try
                            picture = Image.FromFile(filePath)
                        Catch ex As Exception
                            ' An image that cannot be decoded surfaces here as error 7. Any other
                            ' error leaves picture as Nothing, so the row is skipped by the check
                            ' below without a prompt.
                            If Err.Number = 7 Then
                                answer = MsgBox(StringResources.StringResources.GetString(31050) & filePath & CStr(GetResourceString(108702)) & Err.Description & StringResources.StringResources.GetString(108762), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, StringResources.StringResources.GetString(380))
                                ' Cancel stops the whole run. No moves on to the next row. Yes
                                ' closes the form and starts the process named by the resource
                                ' before returning.
                                If answer = MsgBoxResult.Cancel Then
                                    Me.Close()
                                    AddinGlobals.ExcelApp.ScreenUpdating = True
                                    Return
                                ElseIf answer = MsgBoxResult.No Then
                                    Continue For
                                ElseIf answer = MsgBoxResult.Yes Then
                                    AddinGlobals.ExcelApp.ScreenUpdating = True
                                    Me.Close()
                                    Process.Start(CStr(GetResourceString(108922)))
                                    Return
                                End If
                            End If
                        End Try
                        If picture IsNot Nothing Then
                            Try
                            imageFormat = picture.RawFormat
                            coordinate = CStr(sheet.Range(StringResources.StringResources.GetString(38402) & row).Value)
                            reference = CStr(GetResourceString(38604))
                            ' Only the first character of the cell decides which reference text is
                            ' written. Any other start keeps the default.
                            If Mid(coordinate, 1, 1) = CStr(GetResourceString(24518)) Then
                                reference = StringResources.StringResources.GetString(56654)
                            End If
                            SetImageMetadata(picture, Encoding.ASCII.GetBytes(reference), 1, 2)
                            SetImageMetadata(picture, BuildHeaderBytes(coordinate), 2, 5)
                            coordinate = CStr(sheet.Range(CStr(GetResourceString(38342)) & row).Value)
                            reference = StringResources.StringResources.GetString(22252)
                            If Mid(coordinate, 1, 1) = StringResources.StringResources.GetString(24518) Then
                                reference = StringResources.StringResources.GetString(56666)
                            End If
                            SetImageMetadata(picture, Encoding.ASCII.GetBytes(reference), 3, 2)
                            SetImageMetadata(picture, BuildHeaderBytes(coordinate), 4, 5)
                            ' The dates are read before the overwrite and written back after the
                            ' copy, because replacing the file changes them.
                            Dim sourceInfo As FileInfo = New FileInfo(filePath)
                            creationTime = sourceInfo.CreationTime
                            lastWriteTime = sourceInfo.LastWriteTime
                            lastAccessTime = sourceInfo.LastAccessTime
                            ' Image.FromFile keeps the source file locked until the image is
                            ' disposed, so the image is saved to the temporary file, disposed, and
                            ' only then copied over the original.
                            picture.Save(tempPath, imageFormat)
                            Finally
                                picture.Dispose()
                            End Try
                            File.Copy(tempPath, filePath, True)
                            Dim targetInfo As FileInfo = New FileInfo(filePath)
                            targetInfo.CreationTime = creationTime
                            targetInfo.LastWriteTime = lastWriteTime
                            targetInfo.LastAccessTime = lastAccessTime
                            File.Delete(tempPath)
                        End If
                    End If
                End If
            Next
            sheet = Nothing
            AddinGlobals.ExcelApp.ScreenUpdating = True
            SetOptionsEnabled(False)
            If Not AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            MsgBox(StringResources.StringResources.GetString(109588), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
        Catch ex As Exception
            ' Any unexpected error ends the run after the application settings are restored.
            AddinGlobals.RestoreExcelState()
            SetOptionsEnabled(False)
            MsgBox(ex.Message, MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
        End Try
    End Sub

End Class
End Namespace
