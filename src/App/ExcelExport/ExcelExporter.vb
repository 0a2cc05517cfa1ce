' Applies export jobs to Excel worksheets. ExportJobs holds the jobs, and ProcessExportJob runs
' one of them by index. It fills the target sheet from the job's source data, then inserts and
' hides rows and columns, clears the old contents, pastes the new data, and finally adds formulas,
' comment shapes and hyperlinks. When the RnIliDlaVnx flag is set, the source XML goes through a
' temporary file and workbook, which are removed afterwards or on failure. The Friend helpers take
' late-bound Object arguments and cast them to Excel interop types before forwarding to Excel or
' ExcelHelpers.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop

Namespace App.ExcelExport

Partial Module ExcelExporter
#Region " 模块级变量(模块唯一地址:451c8939-b949-45e3-b9e4-2e1707a3ceca) "
    Public LastError As String = ""
    Public LastRunTime As Date
    Public ExportCount As Integer
    Public ActiveWorkbook As Excel.Workbook
    Public TargetSheet As Excel.Worksheet
    ''' <summary>
    ''' Jobs are addressed by the index passed to RunExportJobAt; an index outside the array throws
    ''' inside ProcessExportJob and is reported there.
    ''' </summary>
    Public ExportJobs() As ExportJob

    ''' <summary>
    ''' Describes one export into an existing worksheet: where the data comes from, where it is
    ''' pasted and what structural and cell edits surround the paste. The array fields are read from
    ''' element 1 up to UBound, so element 0 is never applied.
    ''' </summary>
    Public Structure ExportJob
        Public Style As RangeStyle
        Public SheetName As String 'sheet名字
        Public Title As String
        Public IsEnabled As Boolean
        Public Description As String
        ''' <summary>
        ''' Resolved only after rows and columns are inserted, so this address refers to the sheet's
        ''' layout after insertion; it is both cleared and used as the paste destination.
        ''' </summary>
        Public PasteRange As String '单元格名字
        ''' <summary>
        ''' Read to the end inside a Using block, and disposing the StreamReader also closes this
        ''' stream, so a job's stream can be consumed only once.
        ''' </summary>
        Public SourceStream As System.IO.MemoryStream
        Public CellFormulas() As CellFormula '公式单元格名字, 公式
        Public Comments() As CommentSpec '图形批注单元格名字, 图形,宽高大小
        Public Hyperlinks() As HyperlinkSpec '超链接单元格名字, 地址, 子地址, 屏幕说明
        Public RowRange As String '要隐藏整行的单元格范围
        Public ColumnRange As String '要隐藏整列的单元格范围
        Public BottomBorderRanges() As String
        Public Headers() As String
        ''' <summary>
        ''' An entry may name a multi-area range; each area gets its own entire-row insert.
        ''' </summary>
        Public RowAddresses() As String '要插入整行的单元格范围
        Public ColumnAddresses() As String '要插入整列的单元格范围
    End Structure
    '公式单元格
    Public Structure CellFormula
        Public TargetAddress As String '单元格名字
        Public FormulaText As String '单元格公式
    End Structure
    '图形批注单元格
    Public Structure CommentSpec
        ''' <summary>
        ''' Used as the address of the cell whose existing comment shape is reshaped; if that cell
        ''' has no comment, reading its shape throws and the rest of the job is abandoned through
        ''' the outer handler.
        ''' </summary>
        Public CommentText As String '单元格名字
        ''' <summary>
        ''' Stored as an Integer and cast to MsoAutoShapeType when applied.
        ''' </summary>
        Public ShapeType As Integer '形状类型MsoAutoShapeType
        Public ShapeHeight As Single '形状高
        Public ShapeWidth As Single '形状宽
    End Structure
    '超链接结构
    Public Structure HyperlinkSpec
        Public CellAddress As String '单元格名字
        Public LinkAddress As String '地址
        Public LinkSubAddress As String '子地址
        Public LinkText As String '屏幕说明
    End Structure
#End Region

#Region " 不可调用的函数(模块唯一地址:451c8939-b949-45e3-b9e4-2e1707a3ceca) "
    ''' <summary>
    ''' Runs the job at index in a fixed order: get the data, insert, hide, clear, paste, release
    ''' the temp workbook, then apply formulas, comment shapes and hyperlinks. Any exception skips
    ''' the remaining steps, removes the temp workbook and file, and goes to ReportError.
    ''' </summary>
    Private Sub ProcessExportJob(ByVal index As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim cellAddress As String
        Dim sheet As Excel.Worksheet
        Dim rng As Excel.Range
        Dim tempBook As Excel.Workbook
        Dim tempFile As String
        Dim xmlText As String

        Try
            With ExportJobs(index)
                ErrorReporter.InvokeSlot(ErrorReporter.CZ5hOXLVP5)

                ' Looks the sheet up by name in the application's Sheets; an unknown name throws
                ' before any temp file exists.
                sheet = CType(ExcelHost.AddinGlobals.ExcelApp.Sheets(.SheetName), Excel.Worksheet)
                ' Both start empty so the outer handler can tell whether there is a workbook to
                ' close or a file to delete.
                tempBook = Nothing
                tempFile = ""

                '取原文件数据
                If ExcelHost.ApplicationState.RnIliDlaVnx Then
                    xmlText = ""
                    Using reader As New IO.StreamReader(.SourceStream)
                        xmlText = reader.ReadToEnd()
                    End Using
                    If xmlText <> "" Then
                        Try
                            ' The temp path is built from a PathOps value plus a resource string;
                            ' any existing file there is replaced.
                            tempFile = PathOps.InvokeSlot(PathOps.EWsg4FMB2l) & StringResources.ComponentInitializer.GetComponentString(433598)
                            If IO.File.Exists(tempFile) Then IO.File.Delete(tempFile)
                            IO.File.WriteAllText(tempFile, xmlText, EncodingFactory.InvokeSlot(EncodingFactory.WEHkXKjEGU))
                            ' OpenXML opens the written XML as a workbook, and its first sheet's
                            ' used range is copied to the clipboard for the later paste.
                            tempBook = ExcelHost.AddinGlobals.ExcelApp.Workbooks.OpenXML(tempFile)
                            CType(tempBook.Worksheets(1), Excel.Worksheet).UsedRange.Copy()
                        Catch ex As Exception
                            ' Closes the half-opened workbook without saving, then rethrows so the
                            ' outer handler removes the file and reports the error.
                            If tempBook IsNot Nothing Then tempBook.Close(False)
                            tempBook = Nothing
                            Throw
                        End Try
                    End If
                Else
                    ' Without the flag no temp workbook is made, so the later re-copy is skipped
                    ' and the paste uses whatever the clipboard holds.
                    StatusLogger.InvokeSlot(StringResources.ComponentInitializer.GetComponentString(433138), .SourceStream, StatusLogger.UyVgwO3Nvn)
                End If

                '插入整行
                If .RowAddresses IsNot Nothing Then
                    ' Insertions run before the clear and the paste, so they shift existing cells
                    ' and every later address is read against the shifted sheet.
                    For i = 1 To UBound(.RowAddresses)
                        rng = CType(GetSheetRange(sheet, .RowAddresses(i)), Excel.Range)
                        If rng IsNot Nothing Then
                            For j = 1 To GetAreaCount(rng.Areas)
                                rng.Areas(j).EntireRow.Insert()
                            Next
                        End If
                    Next
                End If

                '插入整列
                If .ColumnAddresses IsNot Nothing Then
                    For i = 1 To UBound(.ColumnAddresses)
                        rng = ExcelHelpers.RangeHelpers.GetRangeFromAddress(sheet, .ColumnAddresses(i))
                        If rng IsNot Nothing Then
                            For j = 1 To rng.Areas.Count
                                rng.Areas(j).EntireColumn.Insert()
                            Next
                        End If
                    Next
                End If

                '隐藏整行
                If .RowRange <> "" Then
                    ' GetSheetRange may return Nothing, in which case hiding is skipped.
                    rng = CType(GetSheetRange(sheet, .RowRange), Excel.Range)
                    If rng IsNot Nothing Then rng.EntireRow.Hidden = True
                End If

                '隐藏整列
                If .ColumnRange <> "" Then
                    rng = ExcelHelpers.RangeHelpers.GetRangeFromAddress(sheet, .ColumnRange)
                    If rng IsNot Nothing Then rng.EntireColumn.Hidden = True
                End If

                ' Clears contents and formats over the union of the used range and the paste area.
                ' For example, a used range of A1:D20 with PasteRange A1 clears A1:D20, so old
                ' rows beyond the new data do not survive.
                rng = CType(UnionRanges(sheet.UsedRange, sheet.Range(.PasteRange)), Excel.Range)
                If rng IsNot Nothing Then rng.Clear()

                Try
                    ' Paste failures are ignored, for example when nothing was copied, so the
                    ' remaining steps still run. Clearing ends copy mode, so the temp workbook's
                    ' data is copied again first.
                    If tempBook IsNot Nothing Then CType(tempBook.Worksheets(1), Excel.Worksheet).UsedRange.Copy()
                    ' Paste with an explicit destination puts the clipboard contents at
                    ' PasteRange.
                    sheet.Paste(sheet.Range(.PasteRange))
                Catch ex As Exception
                End Try

                If ExcelHost.ApplicationState.RnIliDlaVnx Then
                    Try
                        ' Alerts are turned off so closing the temp workbook raises no prompt, and
                        ' turned back on afterwards.
                        ExcelHost.AddinGlobals.ExcelApp.DisplayAlerts = False
                        If tempBook IsNot Nothing Then tempBook.Close(False)
                        tempBook = Nothing
                        ExcelHost.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ' Errors while closing or deleting are swallowed, so a leftover temp file
                        ' never stops the formulas and links that follow.
                        IO.File.Delete(tempFile)
                    Catch ex As Exception
                    End Try
                End If

                ErrorReporter.InvokeSlot(ErrorReporter.CZ5hOXLVP5)

                '设置公式
                If .CellFormulas IsNot Nothing Then
                    ' Formulas are written after the paste so the clear and paste cannot overwrite
                    ' them.
                    For i = 1 To UBound(.CellFormulas)
                        cellAddress = .CellFormulas(i).TargetAddress
                        sheet.Range(cellAddress).Formula = .CellFormulas(i).FormulaText
                    Next
                End If

                '设置批注图形
                If .Comments IsNot Nothing Then
                    For i = 1 To UBound(.Comments)
                        cellAddress = .Comments(i).CommentText
                        rng = sheet.Range(cellAddress)
                        SetCommentShapeType(rng.Comment.Shape, CType(.Comments(i).ShapeType, MsoAutoShapeType))
                        SetShapeHeight(rng.Comment.Shape, .Comments(i).ShapeHeight)
                        SetShapeWidth(rng.Comment.Shape, .Comments(i).ShapeWidth)
                    Next
                End If

                '设置超链接
                If .Hyperlinks IsNot Nothing Then
                    For i = 1 To UBound(.Hyperlinks)
                        rng = sheet.Range(.Hyperlinks(i).CellAddress)
                        ' Arguments map to anchor, address, sub-address and screen tip, in that
                        ' order.
                        sheet.Hyperlinks.Add(rng, .Hyperlinks(i).LinkAddress,
                            .Hyperlinks(i).LinkSubAddress, .Hyperlinks(i).LinkText)
                    Next
                End If
            End With
        Catch ex As Exception
            Try
                ' Best-effort cleanup: failures here are ignored so that ReportError is still
                ' reached.
                ExcelHost.AddinGlobals.ExcelApp.DisplayAlerts = False
                If tempBook IsNot Nothing Then tempBook.Close(False)
                If tempFile <> "" AndAlso IO.File.Exists(tempFile) Then IO.File.Delete(tempFile)
            Catch
            End Try
            ExcelHost.AddinGlobals.ReportError()
        End Try
    End Sub

#End Region

#Region " 可调用的函数(模块唯一地址:451c8939-b949-45e3-b9e4-2e1707a3ceca) "
    ''' <summary>
    ''' True when the stored setting path, with a trailing separator (resource 382) added if
    ''' missing, plus resource 66252 equals the value read from the settings store through
    ''' PropertyAccess, as compared by EqualityHelper.
    ''' </summary>
    Public Function HasMatchingPath() As Boolean
        HasMatchingPath = False

        Dim settingPath As String

        settingPath = CStr(ReadSetting(LookupText(31196)))
        ' Ensures exactly one separator before the suffix: a path that already ends with it is not
        ' doubled.
        If Right(settingPath, 1) <> CStr(LookupText(382)) Then
            settingPath = settingPath & StringResources.ComponentInitializer.GetComponentString(382)
        End If
        If EqualityHelper.InvokeSlot(PropertyAccess.InvokeSlot(AppConfig.SettingsStore.WHBS4eb5o, PropertyAccess.o8xyUUMvsM), settingPath & CStr(LookupText(66252)), EqualityHelper.ms6NTg0U5Z) Then
            HasMatchingPath = True
        End If
    End Function

    ''' <summary>
    ''' Converts the key to a string before asking AddinGlobals for the setting.
    ''' </summary>
    Friend Function ReadSetting(ByVal key As Object) As Object
        Return ExcelHost.AddinGlobals.ReadSetting(CStr(key))
    End Function

    Friend Function LookupText(ByVal id As Integer) As Object
        Return StringResources.ComponentInitializer.GetComponentString(id)
    End Function

    Friend Function IsScreenUpdating(ByVal app As Object) As Boolean
        Return CType(app, Excel.Application).ScreenUpdating
    End Function

    ''' <summary>
    ''' Returns exactly what HasMatchingPath returns.
    ''' </summary>
    Friend Function IsVersionSupported() As Boolean
        Return HasMatchingPath()
    End Function

    Friend Function GetAreaCount(ByVal areas As Object) As Integer
        Return CType(areas, Excel.Areas).Count
    End Function

    ''' <summary>
    ''' Only calls ReportError; it does not close the Excel application.
    ''' </summary>
    Friend Sub QuitExcel()
        ExcelHost.AddinGlobals.ReportError()
    End Sub

    Friend Sub ApplyRangeStyle(ByVal target As Object, ByVal style As RangeStyle)
        NEAHRw02hZ0(CType(target, Excel.Range), style)
    End Sub

    Friend Function IsAutoFilterEnabled(ByVal sheet As Object) As Boolean
        Return CType(sheet, Excel.Worksheet).AutoFilterMode
    End Function

    Friend Function GetRangeObject(ByVal target As Object) As Object
        Return ExcelHelpers.RangeHelpers.JHfKPFd696(CType(target, Excel.Range))
    End Function

    ''' <summary>
    ''' Casts both arguments to Range and combines them through RangeHelpers; ProcessExportJob uses
    ''' it to build the area it clears.
    ''' </summary>
    Friend Function UnionRanges(ByVal first As Object, ByVal second As Object) As Object
        Return ExcelHelpers.RangeHelpers.CombineRanges(CType(first, Excel.Range), CType(second, Excel.Range))
    End Function

    Friend Function GetRangeInfo(ByVal target As Object) As Object
        Return ExcelHelpers.RangeHelpers.GetAreaAddresses(CType(target, Excel.Range))
    End Function

    Friend Function GetRangeCount(ByVal target As Object) As Integer
        Return CType(target, Excel.Range).Count
    End Function

    Friend Function GetEntireRange(ByVal target As Object) As Object
        Return ExcelHelpers.RangeHelpers.FXfKJniugG(CType(target, Excel.Range))
    End Function

    Friend Function GetShapeHeight(ByVal shape As Object) As Single
        Return CType(shape, Excel.Shape).Height
    End Function

    Friend Function GetShapeWidth(ByVal shape As Object) As Single
        Return CType(shape, Excel.Shape).Width
    End Function

    Friend Function GetHyperlinkType(ByVal link As Object) As Integer
        Return CType(link, Excel.Hyperlink).Type
    End Function

    ''' <summary>
    ''' Public entry point that forwards to the private ProcessExportJob.
    ''' </summary>
    Friend Sub RunExportJobAt(ByVal index As Integer)
        ProcessExportJob(index)
    End Sub

    Friend Sub RunPendingExport()
        KSgHRPTGsoe()
    End Sub

    Friend Sub FinalizeExport()
        mgWHRVYelWG()
    End Sub

    Friend Sub ReleaseResources()
        sPVHRJZg6aj()
    End Sub

    Friend Function GetSheetCount(ByVal sheets As Object) As Integer
        Return CType(sheets, Excel.Sheets).Count
    End Function

    ''' <summary>
    ''' Resolves a textual address on the given sheet; callers in this module check the result for
    ''' Nothing before using it.
    ''' </summary>
    Friend Function GetSheetRange(ByVal sheet As Object, ByVal address As Object) As Object
        Return ExcelHelpers.RangeHelpers.GetRangeFromAddress(CType(sheet, Excel.Worksheet), CStr(address))
    End Function

    ''' <summary>
    ''' Changes the outline type of the comment's shape without touching its text.
    ''' </summary>
    Friend Sub SetCommentShapeType(ByVal shape As Object, ByVal shapeType As MsoAutoShapeType)
        CType(shape, Excel.Shape).AutoShapeType = shapeType
    End Sub

    Friend Sub SetShapeHeight(ByVal shape As Object, ByVal height As Single)
        CType(shape, Excel.Shape).Height = height
    End Sub

    Friend Sub SetShapeWidth(ByVal shape As Object, ByVal width As Single)
        CType(shape, Excel.Shape).Width = width
    End Sub

#End Region

End Module
End Namespace
