' Reads barcodes and QR codes with ZXing's BarcodeReader and writes the decoded text into
' worksheet cells, from one of two sources. In the PLR1 mode it gathers the qualifying shapes
' whose top-left cell lies in the selected areas. It copies each one to the clipboard as a bitmap
' and writes each result beside or over that shape's top-left cell. In the PLR2 mode it decodes
' the image files listed in PLlistbox1 and writes the results down a column starting at the target
' range. Both modes back up the affected range before writing, then report their counts in a
' message box.
Imports System.IO
Imports Microsoft.Office.Core
Imports ZXing
Imports Validation
Imports SheetExport
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class QrBarcodeForm
        Inherits Form

        ''' <summary>
        ''' Runs each checked mode in turn, PLR1 first. Each mode validates its input and exits
        ''' early with a message before it touches any cells.
        ''' </summary>
        Private Sub ScanButtonClick(sender As Object, e As EventArgs)
            Dim sheet As Excel.Worksheet
            Dim shapeIds As List(Of Long)
            Dim reader As BarcodeReader
            Dim result As Result
            Dim outputMode As Integer
            Dim text As String
            Dim decodedCount As Integer
            Dim fileReader As BarcodeReader
            Dim fileResult As Result
            Dim texts As List(Of String)
            Dim fileText As String
            Dim path As String
            Dim processedCount As Integer
            Dim areas As List(Of ExcelHelper.AreaBounds)
            Dim fileCount As Integer
            Dim topLeft As Excel.Range
            Dim img As Image
            Try
                If PLR1.Checked Then
                    If _selectionRange Is Nothing Then
                        MsgBox(LookupText(229282), MsgBoxStyle.Information, LookupText(380))
                        Exit Sub
                    End If
                    ' The worksheet comes from the stored selection rather than the active sheet,
                    ' so the shapes searched are on the sheet the selection belongs to.
                    sheet = CType(_selectionRange.Parent, Excel.Worksheet)
                    If sheet.Shapes.Count = 0 Then
                        MsgBox(LookupText(229316), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    ' A selection can hold several areas. A shape qualifies when its top-left
                    ' cell's row and column fall inside any of them.
                    areas = ExcelHelper.GetAreaBounds(_selectionRange)
                    shapeIds = New List(Of Long)
                    ' The first pass only collects shape IDs. The second pass can then size the
                    ' progress bar and skip non-qualifying shapes by ID.
                    For Each shape As Excel.Shape In sheet.Shapes
                        ' Only autoshapes, pictures and linked pictures are considered. Charts and
                        ' other shape types are ignored.
                        If shape.Type = MsoShapeType.msoAutoShape OrElse shape.Type = MsoShapeType.msoPicture Or shape.Type = MsoShapeType.msoLinkedPicture Then
                            Dim cell As Excel.Range = shape.TopLeftCell
                            Dim row As Integer = cell.Row
                            Dim col As Integer = cell.Column
                            If ExcelHelper.FindAreaContaining(areas, row, col) Then
                                shapeIds.Add(shape.ID)
                            End If
                        End If
                    Next
                    If shapeIds.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(229316), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    reader = New BarcodeReader()
                    ' Index 0 writes each result one column to the right of the shape's top-left
                    ' cell. Any other index overwrites that cell itself.
                    outputMode = PLcom.SelectedIndex
                    text = ""
                    processedCount = 0
                    decodedCount = 0
                    SetControlsEnabled(True)
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = shapeIds.Count
                    ' The selection is backed up before any cell is written. CommitBackup after
                    ' the loop finalises that backup under a caption string.
                    ExcelSheetExporter.BackupRange(_selectionRange, 0)
                    For Each shape As Excel.Shape In sheet.Shapes
                        If shapeIds.Contains(shape.ID) Then
                            processedCount += 1
                            ProgressBar1.Value += 1
                            ' DoEvents lets the form repaint and handle a close request between
                            ' shapes. When _isClosing is set, Excel's display settings are
                            ' restored and the method returns without committing the backup.
                            Application.DoEvents()
                            If _isClosing Then
                                AddinGlobals.ExcelApp.ScreenUpdating = True
                                AddinGlobals.ExcelApp.DisplayAlerts = True
                                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                Exit Sub
                            End If
                            ' Clearing first ensures that ContainsImage below reflects this
                            ' shape's copy, not an image left over from the previous shape.
                            Clipboard.Clear()
                            Try
                                shape.CopyPicture(Excel.XlPictureAppearance.xlScreen, Excel.XlCopyPictureFormat.xlBitmap)
                            Catch copyEx As Exception
                                ' A failed copy is retried once after 100 ms. If the retry also
                                ' fails, the clipboard stays empty and the shape is skipped.
                                Threading.Thread.Sleep(100)
                                Try
                                    shape.CopyPicture(Excel.XlPictureAppearance.xlScreen, Excel.XlCopyPictureFormat.xlBitmap)
                                Catch retryEx As Exception
                                End Try
                            End Try
                            If Clipboard.ContainsImage() Then
                                ' The bitmap is disposed right after decoding. Only the Result
                                ' object is kept.
                                Using clipImage As Bitmap = CType(Clipboard.GetImage(), Bitmap)
                                    result = reader.Decode(clipImage)
                                End Using
                                If result IsNot Nothing Then
                                    topLeft = shape.TopLeftCell
                                    text = result.Text
                                    ' Only non-empty results add to decodedCount, but the text is
                                    ' written to the cell either way.
                                    If text <> "" Then
                                        decodedCount += 1
                                    End If
                                    text = CStr(ExcelHelper.ReadCellValue(text, True, False))
                                    If outputMode = 0 Then
                                        topLeft.Offset(0, 1).Value = text
                                    Else
                                        topLeft.Value = text
                                    End If
                                End If
                            End If
                        End If
                    Next
                    reader = Nothing
                    result = Nothing
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    SetControlsEnabled(False)
                    ' Screen updating is turned back on and controls are reset before the backup
                    ' is committed and the decoded-shape count is reported.
                    SheetExport.ExcelSheetExporter.CommitBackup(ResourceStrings.StringTable.GetString(229346))
                    MsgBox(String.Format(ResourceStrings.StringTable.GetString(229370), decodedCount), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
                If PLR2.Checked Then
                    If PLlistbox1.Items.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(229410), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    ' The file mode writes into _targetRange, so both a file list and a target are
                    ' required.
                    If _targetRange Is Nothing Then
                        MsgBox(LookupText(229450), MsgBoxStyle.Information, LookupText(380))
                        Exit Sub
                    End If
                    Dim targetSheet As Excel.Worksheet = CType(_targetRange.Parent, Excel.Worksheet)
                    fileReader = New BarcodeReader()
                    fileCount = 0
                    texts = New List(Of String)
                    fileText = ""
                    SetControlsEnabled(True)
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = PLlistbox1.Items.Count
                    ' The progress bar advances once for every listed path, including paths that
                    ' no longer exist and files that fail to decode.
                    For Each item In PLlistbox1.Items
                        path = CStr(item)
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                        If _isClosing Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        ' Missing files are skipped silently. They still count in the final total,
                        ' which uses PLlistbox1.Items.Count.
                        If File.Exists(path) Then
                            Try
                                img = Image.FromFile(path)
                                ' The loaded image is disposed straight after decoding, so the
                                ' file is not held open for the rest of the loop.
                                fileResult = fileReader.Decode(CType(img, Bitmap))
                                img.Dispose()
                                img = Nothing
                                If fileResult IsNot Nothing Then
                                    fileText = fileResult.Text
                                    ' Empty results are dropped here, so texts holds only
                                    ' non-empty strings, in list order.
                                    If fileText <> "" Then
                                        fileCount += 1
                                        fileText = CStr(ExcelHelper.ReadCellValue(fileText, True, False))
                                        texts.Add(fileText)
                                    End If
                                End If
                            Catch decodeEx As Exception
                                ' A file that fails to load or decode is skipped after its image
                                ' is released. The loop then continues with the next path.
                                If img IsNot Nothing Then
                                    img.Dispose()
                                    img = Nothing
                                End If
                                AddinGlobals.RestoreExcelState()
                            End Try
                        End If
                    Next
                    fileReader = Nothing
                    fileResult = Nothing
                    SetControlsEnabled(False)
                    ' Cells are backed up and written only when at least one file decoded. The
                    ' undo registration below runs regardless.
                    If texts.Count > 0 Then
                        ExcelSheetExporter.BackupRange(_targetRange, 0)
                        ' Resize keeps the target's column count and sets the row count to the
                        ' number of results. With 3 results and a target of B2, cells B2:B4 are
                        ' filled in one assignment from the 2-D array.
                        _targetRange.Resize(texts.Count).Value = ExcelHelper.ToTwoDimensionalArray(texts.ToArray())
                    End If
                    ExcelSheetExporter.RegisterUndo(LookupText(229480))
                    ' The message reports the number of listed files and the number that yielded
                    ' non-empty text.
                    MsgBox(String.Format(ResourceStrings.StringTable.GetString(229504), PLlistbox1.Items.Count, fileCount), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
            Catch ex As Exception
                ' Any unexpected error ends the scan and reports the error.
                AddinGlobals.RestoreExcelState()
                ' The error path restores Excel's state and resets the controls, the same cleanup
                ' a normal run performs.
                SetControlsEnabled(False)
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End Try
        End Sub
    End Class
End Namespace
