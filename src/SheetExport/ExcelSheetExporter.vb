' Runs queued sheet-export jobs against the host spreadsheet application. ExecuteJob takes one
' SheetSpec from the module-level Jobs array and loads its template data, either onto the
' clipboard or, under a WPS host, into a temporary workbook opened from a file. It then reshapes
' the target sheet, pastes the data at PasteTarget, and applies formulas, comment shapes and
' hyperlinks. The structures describe those per-job edits. ValidateInput separately checks that a
' file exists under a folder read from the add-in settings.
Imports Microsoft.Office.Interop

Namespace SheetExport
Partial Module ExcelSheetExporter
    ''' <summary>
    ''' Describes the shape of an existing cell comment; ExecuteJob resolves Text with
    ''' Worksheet.Range, so it must be a valid address whose cell already has a comment.
    ''' </summary>
    Public Structure CellComment                                '批注数据元素
        Dim Text As String                                      '批注所在单元格地址
        Dim ShapeType As Integer                                '批注形状类型
        Dim Height As Single
        Dim Width As Single
    End Structure
    Public Structure CellLink                                   '超链接相对应的数据元素
        Dim CellAddress As String                               '超链接单元格当前
        Dim LinkAddress As String                               '超链接定位
        Dim SubAddress As String                                '超链接子地址
        Dim LinkText As String                                  '提示信息
    End Structure                                               '超链接相对应的数据元素
    Public Structure CellFormula                                '公式结构
        Dim Address As String
        Dim Formula As String
    End Structure                                               '公式结构
    ''' <summary>
    ''' ExecuteJob reads SheetName, TemplateStream, PasteTarget, the insert and hide fields,
    ''' Formulas, Comments and Hyperlinks; every array is walked from index 1, so element 0 is never
    ''' applied.
    ''' </summary>
    Public Structure SheetSpec                                  '这是一个用于执行指令的结构
        Dim Layout As LayoutKind
        Dim SheetName As String                                 '工作表名 [唯一标识]
        Dim Title As String
        Dim HasHeader As Boolean
        Dim Caption As String
        Dim PasteTarget As String                               '数值粘贴位置
        ''' <summary>
        ''' Its content is read from the current position, so a stream already at its end yields
        ''' empty text under WPS.
        ''' </summary>
        Dim TemplateStream As System.IO.MemoryStream            '数值内存数据流
        Dim Formulas() As CellFormula                           '公式粘贴位置+公式内容
        Dim Comments() As CellComment                           '批注：单元格地址，形状类型，高度，宽度
        Dim Hyperlinks() As CellLink                            '超链接
        Dim RowsToHide As String                                '要隐藏整行的区域
        Dim ColumnsToHide As String                             '要隐藏整列的区域
        Dim Headers() As String
        Dim Footers() As String
        Dim HiddenColumns() As String                           '要插入整行的区域
        Dim HiddenRows() As String                              '要插入整列的区域
    End Structure                                               '这是一个用于执行指令的结构
    Public BlankValue As String = ""
    Public StartedAt As DateTime
    Public RetryCount As Integer
    Public Book As Excel.Workbook
    Public Sheet As Excel.Worksheet
    ''' <summary>
    ''' ExecuteJob indexes this array directly, so it must be filled before any job runs.
    ''' </summary>
    Public Jobs() As SheetSpec                                  '操作队列
    ''' <summary>
    ''' Applies one queued job to the sheet named by its SheetName. Any exception is handled inside
    ''' and not rethrown to the caller.
    ''' </summary>
    Private Sub ExecuteJob(ByVal index As Integer)
        Dim Worksheet As Excel.Worksheet
        Dim 当前区域 As Excel.Range
        Dim xiaobiaoTeam As String
        Dim msg As String
        Dim w_Workbook As Excel.Workbook
        Dim f As String
        Dim i As Integer
        Dim k As Integer
        Try
            With Jobs(index)
                System.Windows.Forms.Application.DoEvents()
                ' An unknown SheetName throws here and goes straight to the outer handler.
                Worksheet = ExcelExport.AddinGlobals.ExcelApp.Sheets(.SheetName)            '相关工作表
                w_Workbook = Nothing
                xiaobiaoTeam = ""
                If ExcelExport.AddinGlobals.IsWpsHost Then
                    msg = ""
                    ' Disposing the reader also closes TemplateStream, so the same job's stream
                    ' cannot be read a second time.
                    Using SteamRead As New IO.StreamReader(.TemplateStream)                  '装载文本文档内容
                        msg = SteamRead.ReadToEnd()
                    End Using
                    ' When the template text is empty, no temporary workbook is opened, and the
                    ' paste below uses whatever the clipboard already holds.
                    If msg <> "" Then
                        Try
                            ' The file name comes from a fixed resource string, so every job
                            ' writes to the same temporary path.
                            xiaobiaoTeam = IO.Path.GetTempPath() & ResourceStrings.StringTable.GetString(436392)
                            If IO.File.Exists(xiaobiaoTeam) Then
                                IO.File.Delete(xiaobiaoTeam)
                            End If
                            IO.File.WriteAllText(xiaobiaoTeam, msg, System.Text.Encoding.UTF8)
                            ' The copied used range of this workbook's first sheet is the data
                            ' pasted at PasteTarget later.
                            w_Workbook = ExcelExport.AddinGlobals.ExcelApp.Workbooks.OpenXML(xiaobiaoTeam)
                            CType(w_Workbook.Worksheets(1), Excel.Worksheet).UsedRange.Copy()
                        Catch ex As Exception
                            ' The workbook is closed here before rethrowing; the outer handler
                            ' then deletes the temporary file.
                            If w_Workbook IsNot Nothing Then w_Workbook.Close(False)
                            w_Workbook = Nothing
                            Throw
                        End Try
                    End If
                Else
                    ' On other hosts the raw stream goes onto the clipboard under a named format,
                    ' and the paste below reads it back from there.
                    System.Windows.Forms.Clipboard.SetData(ResourceStrings.StringTable.GetString(435932), .TemplateStream)
                End If
                If .HiddenColumns IsNot Nothing Then                                         '插入整行
                    ' Each listed address has whole rows inserted at every area it covers. An
                    ' address of two separate blocks therefore inserts twice.
                    For i = 1 To UBound(.HiddenColumns)
                        当前区域 = Validation.ExcelHelper.GetRangeByAddress(Worksheet, .HiddenColumns(i))
                        If 当前区域 IsNot Nothing Then
                            For k = 1 To 当前区域.Areas.Count
                                当前区域.Areas(k).EntireRow.Insert()
                            Next
                        End If
                    Next
                End If
                If .HiddenRows IsNot Nothing Then                                            '插入整列
                    For i = 1 To UBound(.HiddenRows)
                        当前区域 = Validation.ExcelHelper.GetRangeByAddress(Worksheet, .HiddenRows(i))
                        If 当前区域 IsNot Nothing Then
                            For k = 1 To 当前区域.Areas.Count
                                当前区域.Areas(k).EntireColumn.Insert()
                            Next
                        End If
                    Next
                End If
                ' A string left as Nothing also compares equal to "" in VB, so unset fields skip
                ' this step.
                If .RowsToHide <> "" Then                                                    '隐藏行
                    当前区域 = Validation.ExcelHelper.GetRangeByAddress(Worksheet, .RowsToHide)
                    If 当前区域 IsNot Nothing Then
                        当前区域.EntireRow.Hidden = True
                    End If
                End If
                If .ColumnsToHide <> "" Then                                                 '隐藏列
                    当前区域 = Validation.ExcelHelper.GetRangeByAddress(Worksheet, .ColumnsToHide)
                    If 当前区域 IsNot Nothing Then
                        当前区域.EntireColumn.Hidden = True
                    End If
                End If
                当前区域 = Validation.ExcelHelper.FindDifferenceRange(Worksheet.UsedRange, Worksheet.Range(.PasteTarget))
                If 当前区域 IsNot Nothing Then
                    当前区域.Clear()                                                          '清空 有效数据
                End If
                Try
                    ' The template range is copied again right before pasting, after the row and
                    ' column edits above. Paste failures are ignored, and the formula, comment and
                    ' hyperlink steps still run.
                    If w_Workbook IsNot Nothing Then CType(w_Workbook.Worksheets(1), Excel.Worksheet).UsedRange.Copy()
                    Worksheet.Paste(Worksheet.Range(.PasteTarget))
                Catch ex As Exception
                End Try
                If ExcelExport.AddinGlobals.IsWpsHost Then                                    '关闭外部模板表格
                    Try
                        ' Alerts are turned off so closing without saving does not prompt the
                        ' user.
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                        If w_Workbook IsNot Nothing Then
                            w_Workbook.Close(False)
                            w_Workbook = Nothing
                        End If
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        IO.File.Delete(xiaobiaoTeam)
                    Catch ex As Exception
                    End Try
                End If
                System.Windows.Forms.Application.DoEvents()
                If .Formulas IsNot Nothing Then                                              '设定公式
                    ' Assigning Formula to a multi-cell address puts it in every cell of that
                    ' range.
                    For i = 1 To UBound(.Formulas)
                        f = .Formulas(i).Address
                        Worksheet.Range(f).Formula = .Formulas(i).Formula
                    Next
                End If
                If .Comments IsNot Nothing Then                                              '批注处理
                    For i = 1 To UBound(.Comments)
                        f = .Comments(i).Text
                        当前区域 = Worksheet.Range(f)
                        当前区域.Comment.Shape.AutoShapeType = CType(.Comments(i).ShapeType, Microsoft.Office.Core.MsoAutoShapeType)
                        当前区域.Comment.Shape.Height = .Comments(i).Height
                        当前区域.Comment.Shape.Width = .Comments(i).Width
                    Next
                End If
                If .Hyperlinks IsNot Nothing Then                                            '设定超链接
                    For i = 1 To UBound(.Hyperlinks)
                        当前区域 = Worksheet.Range(.Hyperlinks(i).CellAddress)
                        ' The fourth argument is the screen tip shown when hovering over the link.
                        Worksheet.Hyperlinks.Add(当前区域, .Hyperlinks(i).LinkAddress, .Hyperlinks(i).SubAddress, .Hyperlinks(i).LinkText)
                    Next
                End If
            End With
        Catch ex As Exception
            ' Cleanup mirrors the normal path: the temporary workbook is closed unsaved and the
            ' temporary file removed. Errors during cleanup are ignored.
            Try
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                If w_Workbook IsNot Nothing Then
                    w_Workbook.Close(False)
                End If
                If xiaobiaoTeam <> "" AndAlso IO.File.Exists(xiaobiaoTeam) Then
                    IO.File.Delete(xiaobiaoTeam)
                End If
            Catch
            End Try
            ' Within this method, RestoreExcelState is called only on the failure path.
            ExcelExport.AddinGlobals.RestoreExcelState()         '开启屏幕刷新
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the file named by a resource string exists inside the folder read
    ''' from the settings.
    ''' </summary>
    Public Function ValidateInput() As Boolean
        Dim u_Str As String
        u_Str = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(31352))
        ' A separator is appended when the setting does not end with one, so that the file name
        ' joins onto a folder path; a value that already ends with it is left unchanged.
        If Right(u_Str, 1) <> ResourceStrings.StringTable.GetString(400) Then
            u_Str = u_Str & ResourceStrings.StringTable.GetString(400)
        End If
        If My.Computer.FileSystem.FileExists(u_Str & ResourceStrings.StringTable.GetString(66394)) Then
            Return True
        End If
        Return False
    End Function
End Module
End Namespace
