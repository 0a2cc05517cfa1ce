Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Validation
Partial Module ExcelHelper

    ''' <summary>
    ''' One area of a selection as its first and last row and column, filled by GetAreaBounds.
    ''' </summary>
    Public Structure AreaBounds
        Public StartRow As Integer
        Public StartColumn As Integer
        Public EndRow As Integer
        Public EndColumn As Integer

        Public ReadOnly Property FirstRow As Integer
            Get
                Return StartRow
            End Get
        End Property

        Public ReadOnly Property LastRow As Integer
            Get
                Return EndRow
            End Get
        End Property

        Public ReadOnly Property FirstColumn As Integer
            Get
                Return StartColumn
            End Get
        End Property

        Public ReadOnly Property LastColumn As Integer
            Get
                Return EndColumn
            End Get
        End Property
    End Structure

#Region "工作表"

    ''' <summary>
    ''' True when the sheet's used range is the single empty first cell. With ignoreTitle an
    ''' unprotected blank sheet is written to and cleared, which resets its used range, and is
    ''' then reported as not blank.
    ''' </summary>
    Public Function IsSheetBlank(ByRef ws As Excel.Worksheet, Optional ignoreTitle As Boolean = False) As Boolean
        Dim isBlank As Boolean
        isBlank = False
        Try
            If ws Is Nothing Then
                Return False
            End If

            If ws.UsedRange.Address = ResourceStrings.StringTable.GetString(49146) Then
                If CallByName(ws.Cells(1, 1), ResourceStrings.StringTable.GetString(21566), CallType.Get) Is Nothing Then
                    isBlank = True
                End If
            End If

            If isBlank Then
                If ignoreTitle Then
                    If Not ws.ProtectContents Then
                        CallByName(ws.Cells(1, 1), ResourceStrings.StringTable.GetString(21566), CallType.Let, ResourceStrings.StringTable.GetString(7388))
                        CallByName(ws.Cells(1, 1), ResourceStrings.StringTable.GetString(21566), CallType.Let, "")
                        isBlank = False
                    End If
                End If
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try

        Return isBlank
    End Function

    Public Function CheckSheet(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function PrepareSheet(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function IsSheetEmpty(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function SaveActiveSheet(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function RememberSheet(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function CheckActiveSheet(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function CheckSheetNull(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function IsInvalidSheet(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function IsSheetUnavailable(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function IsSheetInvalid(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function IsSheetBlocked(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function IsSheetLocked(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function HoldActiveSheet(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function IsSheetProtected(ByRef ws As Excel.Worksheet, tryWrite As Boolean) As Boolean
        Return IsSheetBlank(ws, tryWrite)
    End Function

    Public Function ReleaseObject(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Public Function IsWorksheetBlank(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    Private Function 工作表激活(ByRef ws As Excel.Worksheet, ignoreTitle As Boolean) As Boolean
        Return IsSheetBlank(ws, ignoreTitle)
    End Function

    ''' <summary>
    ''' The last used row of the sheet when col is 0, otherwise the last filled row of column col.
    ''' An empty sheet gives 0.
    ''' </summary>
    Public Function GetLastRow(ByRef ws As Excel.Worksheet, Optional ByVal col As Integer = 0) As Integer
        Dim found As Excel.Range
        Try
            If ws Is Nothing Then Return 0
            If col > 0 Then
                found = CType(ws.Cells(ws.Rows.Count, col), Excel.Range).End(Excel.XlDirection.xlUp)
            Else
                found = ws.Cells.Find(What:="*", LookIn:=Excel.XlFindLookIn.xlFormulas, SearchOrder:=Excel.XlSearchOrder.xlByRows, SearchDirection:=Excel.XlSearchDirection.xlPrevious)
            End If
            If found Is Nothing Then Return 0
            Return found.Row
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The last used column of the sheet; an empty sheet gives 0.
    ''' </summary>
    Public Function GetLastColumn(ByRef ws As Excel.Worksheet) As Integer
        Dim found As Excel.Range
        Try
            If ws Is Nothing Then Return 0
            found = ws.Cells.Find(What:="*", LookIn:=Excel.XlFindLookIn.xlFormulas, SearchOrder:=Excel.XlSearchOrder.xlByColumns, SearchDirection:=Excel.XlSearchDirection.xlPrevious)
            If found Is Nothing Then Return 0
            Return found.Column
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        Return 0
    End Function

    Public Function LastRow(ByRef ws As Excel.Worksheet, Optional ByVal col As Integer = 0) As Integer
        Return GetLastRow(ws, col)
    End Function

    Public Function LastColumn(ByRef ws As Excel.Worksheet) As Integer
        Return GetLastColumn(ws)
    End Function

#End Region

#Region "区域"

    ''' <summary>
    ''' The filled cells of rng (constants and formulas whose values are of the kinds in
    ''' valueTypes, an Excel.XlSpecialCellsValue mask), inside the sheet's used range. Nothing
    ''' when no cell is left.
    ''' </summary>
    Public Function LimitToUsedRange(ByVal rng As Excel.Range, ByVal valueTypes As Integer) As Excel.Range
        Dim result As Excel.Range = Nothing
        Dim part As Excel.Range
        Try
            If rng Is Nothing Then Return Nothing
            rng = ExcelExport.AddinGlobals.ExcelApp.Intersect(rng, CType(rng.Parent, Excel.Worksheet).UsedRange)
            If rng Is Nothing Then Return Nothing
            For Each cellType As Excel.XlCellType In {Excel.XlCellType.xlCellTypeConstants, Excel.XlCellType.xlCellTypeFormulas}
                part = Nothing
                Try
                    ' SpecialCells raises an error when no cell matches.
                    part = rng.SpecialCells(cellType, valueTypes)
                Catch ex As Exception
                End Try
                If part IsNot Nothing Then
                    ' On a single cell SpecialCells searches the whole sheet, so the result is
                    ' cut back to rng.
                    part = ExcelExport.AddinGlobals.ExcelApp.Intersect(part, rng)
                End If
                If part IsNot Nothing Then
                    If result Is Nothing Then
                        result = part
                    Else
                        result = ExcelExport.AddinGlobals.ExcelApp.Union(result, part)
                    End If
                End If
            Next
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    Public Function ShrinkRange(ByVal rng As Excel.Range, ByVal valueTypes As Integer) As Excel.Range
        Return LimitToUsedRange(rng, valueTypes)
    End Function

    Public Function TrimRange(ByVal rng As Excel.Range, ByVal valueTypes As Integer) As Excel.Range
        Return LimitToUsedRange(rng, valueTypes)
    End Function

    Public Function ResizeToUsedRange(ByVal rng As Excel.Range, ByVal valueTypes As Integer) As Excel.Range
        Return LimitToUsedRange(rng, valueTypes)
    End Function

    Public Function TrimToUsedRange(ByVal rng As Excel.Range, ByVal valueTypes As Integer) As Excel.Range
        Return LimitToUsedRange(rng, valueTypes)
    End Function

    Public Function LimitRange(ByVal rng As Excel.Range, ByVal valueTypes As Integer) As Excel.Range
        Return LimitToUsedRange(rng, valueTypes)
    End Function

    Public Function SkipHeaderRows(ByVal rng As Excel.Range, ByVal valueTypes As Integer) As Excel.Range
        Return LimitToUsedRange(rng, valueTypes)
    End Function

    Public Function ClipToUsedRange(ByVal rng As Excel.Range, ByVal valueTypes As Integer) As Excel.Range
        Return LimitToUsedRange(rng, valueTypes)
    End Function

    ''' <summary>
    ''' The cells of rng that carry a comment; Nothing when there are none.
    ''' </summary>
    Public Function GetCommentCells(ByVal rng As Excel.Range) As Excel.Range
        Dim result As Excel.Range = Nothing
        Try
            If rng Is Nothing Then Return Nothing
            result = rng.SpecialCells(Excel.XlCellType.xlCellTypeComments)
            If result IsNot Nothing Then
                result = ExcelExport.AddinGlobals.ExcelApp.Intersect(result, rng)
            End If
        Catch ex As Exception
            ' SpecialCells raises an error when no cell has a comment.
            result = Nothing
        End Try
        Return result
    End Function

#End Region

#Region "单元格值"

    ''' <summary>
    ''' True for a cell error value (#NULL!, #DIV/0!, #VALUE!, #REF!, #NAME?, #NUM!, #N/A),
    ''' which Excel hands over as an Integer code, the same codes ReadCellValue turns into text.
    ''' </summary>
    Public Function IsErrorValue(ByVal value As Object) As Boolean
        If TypeOf value Is Exception Then Return True
        If Not TypeOf value Is Integer Then Return False
        Select Case CInt(value)
            Case -2146826288, -2146826281, -2146826273, -2146826265, -2146826259, -2146826252, -2146826246
                Return True
        End Select
        Return False
    End Function

    Public Function IsEmptyValue(ByVal value As Object) As Boolean
        Return IsErrorValue(value)
    End Function

    Public Function IsCellError(ByVal value As Object) As Boolean
        Return IsErrorValue(value)
    End Function

    Public Function IsNullValue(ByVal value As Object) As Boolean
        Return IsErrorValue(value)
    End Function

    Public Function IsExcluded(ByVal value As Object) As Boolean
        Return IsErrorValue(value)
    End Function

    Public Function NeedsConversion(ByVal value As Object) As Boolean
        Return IsErrorValue(value)
    End Function

    Public Function IsConvertible(ByVal value As Object) As Boolean
        Return IsErrorValue(value)
    End Function

    Public Function IsErrorCellValue(ByVal value As Object) As Boolean
        Return IsErrorValue(value)
    End Function

    ''' <summary>
    ''' True for Nothing, DBNull and text that is empty after trimming.
    ''' </summary>
    Public Function IsBlankValue(ByVal value As Object) As Boolean
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return True
        If TypeOf value Is String Then Return Trim(CStr(value)) = ""
        Return False
    End Function

    Public Function IsCellValueEmpty(ByVal value As Object) As Boolean
        Return IsBlankValue(value)
    End Function

#End Region

#Region "文本与文件"

    Public Function ToSafeFileName(ByVal sLink As String, Optional ByVal Link As String = "") As String
        Return ReText(sLink, Link)
    End Function

    Public Function SanitizeFileName(ByVal sLink As String, Optional ByVal Link As String = "") As String
        Return ReText(sLink, Link)
    End Function

    Public Function CleanName(ByVal sLink As String, Optional ByVal Link As String = "") As String
        Return ReText(sLink, Link)
    End Function

    Public Function CleanFileName(ByVal sLink As String, Optional ByVal Link As String = "") As String
        Return ReText(sLink, Link)
    End Function

    ''' <summary>
    ''' The hash of text's UTF-8 bytes with the named algorithm, as hexadecimal digits.
    ''' </summary>
    Public Function ComputeHash(ByVal text As String, ByVal hashName As String, Optional ByVal upperCase As Boolean = False) As String
        Dim hex As New System.Text.StringBuilder
        Using algorithm As System.Security.Cryptography.HashAlgorithm = System.Security.Cryptography.HashAlgorithm.Create(hashName)
            For Each b As Byte In algorithm.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))
                hex.Append(b.ToString(If(upperCase, "X2", "x2")))
            Next
        End Using
        Return hex.ToString()
    End Function

    Public Function ColumnToNumber(param As String) As Integer
        Return GetColumnNumber(param)
    End Function

    Public Function ColumnNumber(param As String) As Integer
        Return GetColumnNumber(param)
    End Function

    Public Function ColumnLettersToIndex(param As String) As Integer
        Return GetColumnNumber(param)
    End Function

    ''' <summary>
    ''' The first letter of a character's pinyin, from its GB2312 area/position code; a character
    ''' outside GB2312 is returned unchanged.
    ''' </summary>
    Private Function ConvertWideChar(ByVal ch As String) As String
        Dim bytes() As Byte = System.Text.Encoding.GetEncoding(936).GetBytes(ch)
        If bytes.Length < 2 OrElse bytes(0) < 161 OrElse bytes(1) < 161 Then
            Return ch
        End If
        Return LookupMessage((bytes(0) - 160) * 100 + (bytes(1) - 160))
    End Function

    Private Function Switch(ByVal ParamArray VarExpr() As Object) As Object
        Return Interaction.Switch(VarExpr)
    End Function

    Private Sub WriteErr()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    ''' <summary>
    ''' One escaped character code matched by ExpandPlaceholders, such as \u4E2D, turned back into
    ''' the character; the code is the match's last four hexadecimal digits.
    ''' </summary>
    Private Function EvaluatePlaceholder(ByVal m As System.Text.RegularExpressions.Match) As String
        Return ChrW(CInt("&H" & Right(m.Value, 4)))
    End Function

    Private Function ZH_Han_TXT(ByVal filePath As String) As String
        Return Trim(filePath)
    End Function

    Private Function 获取文件扩展名(ByVal filePath As String) As String
        Return LCase(Path.GetExtension(filePath))
    End Function

    Private Function 文件名取扩展名_中(ByVal filePath As String) As String
        Return 获取文件扩展名(filePath)
    End Function

    ''' <summary>
    ''' The image format that img was read in, or Nothing when it is none of the known formats.
    ''' </summary>
    Public Function CheckImage(ByVal img As Image) As ImageFormat
        If img Is Nothing Then Return Nothing
        For Each format As ImageFormat In {ImageFormat.Bmp, ImageFormat.Jpeg, ImageFormat.Png, ImageFormat.Gif, ImageFormat.Tiff, ImageFormat.Icon, ImageFormat.Emf, ImageFormat.Wmf, ImageFormat.Exif}
            If img.RawFormat.Guid = format.Guid Then
                Return format
            End If
        Next
        Return Nothing
    End Function

    Public Function ConvertImage(ByVal img As Image) As ImageFormat
        Return CheckImage(img)
    End Function

#End Region

#Region "对话框"

    ''' <summary>
    ''' Hides the visible forms while the message box is shown, then shows them again.
    ''' </summary>
    Public Function ShowMessageCloseForms(a As Object, Optional b As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional e As Object = Nothing) As MsgBoxResult
        Dim JHXX As List(Of Form)
        JHXX = New List(Of Form)
        Try
            For Each jhjhform As Form In Application.OpenForms
                If jhjhform.Visible = True Then
                    jhjhform.Visible = False
                    JHXX.Add(jhjhform)
                End If
            Next

            ShowMessageCloseForms = MsgBox(a, b, e)
        Finally
            For Each JHFd As Form In JHXX
                Try
                    If JHFd.Visible = True Then
                    Else
                        JHFd.Visible = True
                    End If
                Catch ex As Exception
                End Try
            Next
        End Try
    End Function

    Public Function ShowMessage(a As String, Optional b As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional e As Object = Nothing) As MsgBoxResult
        Return ShowMessageCloseForms(a, b, e)
    End Function

    Public Function ShowTimedMessage(a As String, Optional b As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional e As Object = Nothing) As MsgBoxResult
        Return ShowMessageCloseForms(a, b, e)
    End Function

    ''' <summary>
    ''' Lets the user pick a folder or files and leaves the result in AddinGlobals.SelectionCache:
    ''' Boolean False on cancel, otherwise a String array whose entries start at index 1. With
    ''' excelOnly only workbooks are kept; paths equal to sKeyword are left out.
    ''' </summary>
    Public Sub ShowPickDialog(bz1IsFolder As Boolean, bz2SubFolder As Boolean, excelOnly As Boolean,
    Optional sKeyword As String = "", Optional sFolderTitle As String = "请选择文件夹：", Optional sFileTitle As String = "请选择一个或多个文档")
        Dim lstFiles As List(Of String)
        lstFiles = SelectFiles(bz1IsFolder, bz2SubFolder, If(excelOnly, "xls|xlsx|xlsm", "*"), sKeyword, sFolderTitle, sFileTitle)
        If lstFiles Is Nothing Then
            ExcelExport.AddinGlobals.SelectionCache = False
        Else
            lstFiles.Insert(0, "")
            ExcelExport.AddinGlobals.SelectionCache = lstFiles.ToArray()
        End If
    End Sub

    Public Sub SelectFiles(bz1IsFolder As Boolean, bz2SubFolder As Boolean, excelOnly As Boolean,
    Optional sKeyword As String = "", Optional sFolderTitle As String = "请选择文件夹：", Optional sFileTitle As String = "请选择一个或多个文档")
        ShowPickDialog(bz1IsFolder, bz2SubFolder, excelOnly, sKeyword, sFolderTitle, sFileTitle)
    End Sub

    Public Sub SelectWorkbookFiles(bz1IsFolder As Boolean, bz2SubFolder As Boolean, excelOnly As Boolean,
    Optional sKeyword As String = "", Optional sFolderTitle As String = "请选择文件夹：", Optional sFileTitle As String = "请选择一个或多个文档")
        ShowPickDialog(bz1IsFolder, bz2SubFolder, excelOnly, sKeyword, sFolderTitle, sFileTitle)
    End Sub

    Public Sub SelectWorkbooks(bz1IsFolder As Boolean, bz2SubFolder As Boolean, excelOnly As Boolean,
    Optional sKeyword As String = "", Optional sFolderTitle As String = "请选择文件夹：", Optional sFileTitle As String = "请选择一个或多个文档")
        ShowPickDialog(bz1IsFolder, bz2SubFolder, excelOnly, sKeyword, sFolderTitle, sFileTitle)
    End Sub

    Public Sub PickWorkbookFiles(bz1IsFolder As Boolean, bz2SubFolder As Boolean, excelOnly As Boolean,
    Optional sKeyword As String = "", Optional sFolderTitle As String = "请选择文件夹：", Optional sFileTitle As String = "请选择一个或多个文档")
        ShowPickDialog(bz1IsFolder, bz2SubFolder, excelOnly, sKeyword, sFolderTitle, sFileTitle)
    End Sub

    Public Sub SelectSourceFiles(bz1IsFolder As Boolean, bz2SubFolder As Boolean, excelOnly As Boolean,
    Optional sKeyword As String = "", Optional sFolderTitle As String = "请选择文件夹：", Optional sFileTitle As String = "请选择一个或多个文档")
        ShowPickDialog(bz1IsFolder, bz2SubFolder, excelOnly, sKeyword, sFolderTitle, sFileTitle)
    End Sub

    Public Sub RecordOperation(bz1IsFolder As Boolean, bz2SubFolder As Boolean, excelOnly As Boolean,
    Optional sKeyword As String = "", Optional sFolderTitle As String = "请选择文件夹：", Optional sFileTitle As String = "请选择一个或多个文档")
        ShowPickDialog(bz1IsFolder, bz2SubFolder, excelOnly, sKeyword, sFolderTitle, sFileTitle)
    End Sub

#End Region

End Module
End Namespace
