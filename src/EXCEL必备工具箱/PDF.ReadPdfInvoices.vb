' Reads the first page of each chosen PDF with iTextSharp, pulls invoice fields out of its text by
' marker matching, and writes one row per kept file into a new Excel workbook. 读取PDF发票 gets its
' paths from the drag caller or from Validation.ExcelHelper.SelectFiles. It fills a 12-column
' object array in memory, then writes that array to the sheet in one assignment before formatting
' it and adding a summary row. The _stopRequested flag is polled once per file so the loop can end
' early and give back Excel's screen, alert and link settings.
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.parser
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class PDF
        Inherits Form

#Region "读取PDF发票"
        ''' <summary>
        ''' When IsDrag is True, FNlist must already hold the paths. Otherwise FNlist is replaced
        ''' through ByRef by the user's selection, and the method returns with no work if that
        ''' selection is Nothing or empty.
        ''' </summary>
        Private Sub 读取PDF发票(IsDrag As Boolean, ByRef FNlist As List(Of String))
            Dim rowCount As Integer
            Dim sFilename As String
            Dim pdfText As String
            Dim invoiceNumbers As List(Of String)
            Dim fpinfo As FPinfo
            Dim typeFound As Boolean
            Dim marker As String
            Dim pos As Integer
            Dim shtu As Excel.Worksheet
            Dim writeRow As Boolean
            Dim segment As String
            Dim arr(,) As Object
            Dim skipDuplicates As Boolean
            Dim pdfFile As FileInfo
            Dim strategy As LocationTextExtractionStrategy
            Try
                If Not IsDrag Then
                    FNlist = Validation.ExcelHelper.SelectFiles(SecondRadio.Checked, OptionCheck.Checked, "", "", "", "")
                    If FNlist Is Nothing Then
                        Me.Activate()
                        Exit Sub
                    End If
                    If FNlist.Count = 0 Then
                        MsgBox("该文件夹内没有PDF文件！", MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                End If

                Me.Activate()
                rowCount = 0
                sFilename = ""
                pdfText = ""
                skipDuplicates = FpCheck.Checked
                invoiceNumbers = New List(Of String)
                ' The array has one row per input file, but rows are packed by rowCount, so
                ' skipped files leave unused rows at the end. For example, 5 files with 2 skipped
                ' fill rows 0 to 2, and only those 3 rows are written later.
                arr = New Object(FNlist.Count - 1, 11) {}
                ProgressBar1.Maximum = FNlist.Count
                ProgressBar1.Value = 0
                SetControlsEnabled(True)

                For i As Integer = 0 To FNlist.Count - 1
                    sFilename = FNlist(i) '获取文件名
                    ' The bar moves before the stop check. DoEvents lets pending window messages
                    ' run between files, so the form stays responsive while the loop is busy.
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    ' On a stop, nothing gathered so far is written. The flag is reset here so the
                    ' next run does not abort at once.
                    If _stopRequested Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        _stopRequested = False
                        SetControlsEnabled(False)
                        Exit Sub
                    End If

                    pdfFile = New FileInfo(sFilename)
                    ' Missing and zero-length files are skipped silently but still use up an index
                    ' i. Because of that, the NO numbers can have gaps.
                    If Not pdfFile.Exists Then Continue For
                    If pdfFile.Length = 0 Then Continue For

                    pdfText = ""
                    Try
                        ' Only page 1 is read. If reading fails, pdfText stays as it was cleared
                        ' above, and the file still gets a row with the fallback type.
                        Using reader As New PdfReader(sFilename)
                            strategy = New LocationTextExtractionStrategy()
                            pdfText = pdfText & PdfTextExtractor.GetTextFromPage(reader, 1, strategy)
                        End Using
                    Catch ex As Exception
                        AddinGlobals.RestoreExcelState()
                    End Try
                    pdfText = Replace(pdfText, "", "")

                    fpinfo = New FPinfo()
                    fpinfo.Filename = Path.GetFileName(sFilename)
                    fpinfo.ML = Path.GetDirectoryName(sFilename)
                    ' NO comes from the file's position in FNlist, not from rowCount. So the third
                    ' file is always "3", even when the second one was skipped.
                    fpinfo.NO = CStr(i + 1)
                    typeFound = False
                    segment = ""
                    ' This normalised copy is used only to detect the type. All field extraction
                    ' below works on pdfText.
                    segment = Replace(pdfText, "", "")
                    segment = Replace(segment, "", "")

                    '发票类型
                    If segment.Contains("") Then
                        fpinfo.Type = ""
                        typeFound = True
                    End If
                    If segment.Contains("") Then
                        fpinfo.Type = ""
                        typeFound = True
                    End If
                    ' If both checks match, the second one's type wins. Unrecognised files get no
                    ' fields, and their type label tells apart pages that yielded text from pages
                    ' that yielded none.
                    If Not typeFound Then
                        If pdfText <> "" Then
                            fpinfo.Type = ""
                        Else
                            fpinfo.Type = ""
                        End If
                    End If

                    If typeFound Then
                        '发票号码
                        fpinfo.发票号码 = "" & Trim(Validation.ExcelHelper.FindLastMatch(pdfText, "", "", 1))
                        '发票日期
                        fpinfo.开票日期 = Trim(Validation.ExcelHelper.FindLastMatch(pdfText, "", "", 1))
                        fpinfo.购买方名称 = Trim(Validation.ExcelHelper.FindLastMatch(pdfText, "", "", 1))
                        ' The seller fields take two searches. First a wider segment is found,
                        ' then a suffix is appended to it, and the inner FindLastMatch runs on
                        ' that extended segment.
                        segment = Trim(Validation.ExcelHelper.FindLastMatch(pdfText, "", "", 1))
                        If segment <> "" Then
                            segment = segment & ""
                            fpinfo.销售方名称 = Trim(Validation.ExcelHelper.FindLastMatch(segment, "", "", 1))
                        End If
                        fpinfo.购买方统一社会信用代码 = "" & Trim(Validation.ExcelHelper.FindLastMatch(pdfText, "", "", 1))
                        segment = Trim(Validation.ExcelHelper.FindLastMatch(pdfText, "", "", 1))
                        If segment <> "" Then
                            segment = segment & ""
                            fpinfo.销售方统一社会信用代码 = "" & Trim(Validation.ExcelHelper.FindLastMatch(segment, "", "", 1))
                        End If

                        ' Fallback when both codes came back with at most one character: one
                        ' combined match is split at position 18. A 36-character match gives
                        ' characters 1 to 18 to the buyer and 19 to 36 to the seller. A
                        ' 10-character match sets only the buyer, and Left returns all 10
                        ' characters.
                        If Len(fpinfo.购买方统一社会信用代码) <= 1 AndAlso Len(fpinfo.销售方统一社会信用代码) <= 1 Then
                            segment = Validation.ExcelHelper.FindLastMatch(pdfText, "", "", 1)
                            If Len(segment) > 1 Then
                                fpinfo.购买方统一社会信用代码 = CStr(Validation.ExcelHelper.ReadCellValue(Strings.Left(segment, 18), True, False))
                            End If
                            If Len(segment) > 18 Then
                                fpinfo.销售方统一社会信用代码 = CStr(Validation.ExcelHelper.ReadCellValue(Strings.Right(segment, Len(segment) - 18), True, False))
                            End If
                        End If

                        '价税合计
                        marker = ""
                        ' The total is taken from the text before the marker, after the last
                        ' delimiter in it, and only if it ends with the expected suffix. Val
                        ' parses the leading number after the suffix is cut off: a tail like
                        ' "123.45" plus the suffix gives 123.45, and non-numeric text gives 0.
                        pos = InStr(pdfText, marker & "", CompareMethod.Binary)
                        If pos > 0 Then
                            segment = Mid(pdfText, 1, pos - 1)
                            pos = InStrRev(segment, "", -1, CompareMethod.Binary)
                            If pos > 0 Then
                                segment = Strings.Right(segment, Len(segment) - pos)
                                If segment.EndsWith("") Then
                                    fpinfo.价税合计 = Val(Trim(Strings.Left(segment, Len(segment) - Len(""))))
                                End If
                            End If
                        ElseIf InStr(pdfText, marker & "", CompareMethod.Binary) > 0 Then
                            fpinfo.价税合计 = Val(Validation.ExcelHelper.FindLastMatch(pdfText, marker & "", "", 1))
                        End If

                        '备注
                        segment = Trim(Validation.ExcelHelper.FindLastMatch(pdfText, marker & "", "", 1))
                        segment = ParseInput(segment)
                        ' If the first attempt is blank and the other marker is absent, take
                        ' everything from the marker and drop text up to the first delimiter. When
                        ' InStr finds no delimiter it returns 0, so Right keeps the whole segment.
                        If Trim(segment) = "" AndAlso InStr(pdfText, marker & "", CompareMethod.Binary) = 0 Then
                            segment = Trim(Validation.ExcelHelper.FindLastMatch(pdfText, marker, "", 1))
                            pos = InStr(segment, "", CompareMethod.Binary)
                            segment = Strings.Right(segment, Len(segment) - pos)
                            segment = ParseInput(segment)
                        End If
                        fpinfo.备注 = CStr(Validation.ExcelHelper.ReadCellValue(Trim(segment), True, False))
                    End If

                    writeRow = True
                    ' Duplicates are filtered only when FpCheck is checked and the type was
                    ' recognised, and the first occurrence is kept. The comparison is exact and
                    ' case-sensitive, and unrecognised files are always written.
                    If skipDuplicates AndAlso typeFound Then
                        If invoiceNumbers.Contains(fpinfo.发票号码) Then
                            writeRow = False
                        Else
                            invoiceNumbers.Add(fpinfo.发票号码)
                            writeRow = True
                        End If
                    End If

                    If writeRow Then
                        ' The column order here must match the headers below: array column k lands
                        ' in sheet column k+1.
                        arr(rowCount, 0) = fpinfo.NO
                        arr(rowCount, 1) = fpinfo.发票号码
                        arr(rowCount, 2) = fpinfo.开票日期
                        arr(rowCount, 3) = fpinfo.购买方名称
                        arr(rowCount, 4) = fpinfo.购买方统一社会信用代码
                        arr(rowCount, 5) = fpinfo.销售方名称
                        arr(rowCount, 6) = fpinfo.销售方统一社会信用代码
                        arr(rowCount, 7) = fpinfo.价税合计
                        arr(rowCount, 8) = fpinfo.备注
                        arr(rowCount, 9) = fpinfo.Type
                        arr(rowCount, 10) = fpinfo.Filename
                        arr(rowCount, 11) = fpinfo.ML
                        rowCount = rowCount + 1
                    End If
                Next

                SetControlsEnabled(False)
                AddinGlobals.ExcelApp.Workbooks.Add()
                ' Screen updating stays off while the sheet is filled and formatted, and is turned
                ' back on at the end.
                AddinGlobals.ExcelApp.ScreenUpdating = False
                shtu = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                shtu.Cells(1, 1).Value = "序号"
                shtu.Cells(1, 2).Value = "发票号码"
                shtu.Cells(1, 3).Value = "开票日期"
                shtu.Cells(1, 4).Value = "购买方名称"
                shtu.Cells(1, 5).Value = "购买方统一社会信用代码"
                shtu.Cells(1, 6).Value = "销售方名称"
                shtu.Cells(1, 7).Value = "销售方统一社会信用代码"
                shtu.Cells(1, 8).Value = "价税合计"
                shtu.Cells(1, 9).Value = "备注"
                shtu.Cells(1, 10).Value = "类型"
                shtu.Cells(1, 11).Value = "文件名"
                shtu.Cells(1, 12).Value = ""
                ' Resize with zero rows would raise an error, so an empty result leaves only the
                ' header row.
                If rowCount > 0 Then
                    ' A 2-D array assigned to a range is written in one COM call. Because arr is
                    ' larger than the range, only its top-left rowCount by 12 block is used.
                    CType(shtu.Cells(2, 1), Excel.Range).Resize(rowCount, 12).Value = arr
                End If
                shtu.Columns.AutoFit()
                shtu.Rows.RowHeight = 25
                shtu.Cells.Font.Name = Validation.ExcelHelper.FindInstalledFont()
                shtu.Cells.Font.Size = 9
                shtu.Rows(1).HorizontalAlignment = XlConstants.xlCenter
                shtu.Columns(1).HorizontalAlignment = XlConstants.xlCenter '设置列居中
                shtu.Columns(8).NumberFormatLocal = "0.00"
                ' The header fill's theme colour index differs when the host is WPS.
                shtu.Range("").Interior.ThemeColor = IIf(AddinGlobals.IsWpsHost, 8, 10)
                shtu.Range("").Interior.TintAndShade = 0.6
                ' Addresses are built from rowCount: data occupies rows 2 to rowCount+1, and row
                ' rowCount+2 holds the label and the formula. With 3 rows, the borders end at row
                ' 4, the formula refers up to row 4, and row 5 is bold.
                shtu.Range("" & CStr(rowCount + 1)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                shtu.Range("" & CStr(rowCount + 2)).Value = ""
                shtu.Range("" & CStr(rowCount + 2)).HorizontalAlignment = XlConstants.xlCenter
                shtu.Range("" & CStr(rowCount + 2)).Formula = "" & CStr(rowCount + 1) & ""
                shtu.Rows(rowCount + 2).Font.Bold = True
                AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
                ' Splitting at row 1 before freezing keeps the header visible while scrolling.
                AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 1
                AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = True
                shtu = Nothing
                AddinGlobals.ExcelApp.ScreenUpdating = True

                MsgBox(String.Format("完成！", rowCount), MsgBoxStyle.Information, "提示")
            Catch ex As Exception
                ' Errors in selection, the loop or sheet writing end up here. A failure reading
                ' one PDF is caught inside the loop and does not stop the run.
                AddinGlobals.ReportError()
            End Try
        End Sub
#End Region

    End Class

End Namespace
