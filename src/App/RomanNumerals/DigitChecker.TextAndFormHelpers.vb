' These helpers turn text into usable file or worksheet names, pull a delimited segment out of
' text, keep one open window per form type, pick a display font and scale grid layout to screen
' DPI. Four of the six functions catch any exception, report it through
' AppContext.AddinGlobals.ReportError and still return whatever result they had built, so callers
' get a partial or default value instead of an exception. GetOrRestoreForm uses
' AddinGlobals.FormHandles, keyed by a form type's full name, as the shared record of which window
' is already open. The sheet-name function calls itself when a suffixed name must be checked
' against the workbook again.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports Excel = Microsoft.Office.Interop.Excel
Namespace App.RomanNumerals
Partial Module DigitChecker

    ''' <summary>
    ''' 替换文本中不能使用的字符
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="replacement"></param>
    ''' <returns></returns>
    Public Function ReplaceCharacters(ByVal text As String, Optional ByVal replacement As String = "") As String
        Dim result As String
        ' The result starts as the untouched input, so if ExpandRanges throws, the caller gets the
        ' original text back.
        result = text
        Try
            result = ExpandRanges(text)
            ' Each character from Path.GetInvalidFileNameChars is replaced in turn, and the
            ' default empty replacement deletes it.
            For Each invalidChar As Char In Path.GetInvalidFileNameChars()
                result = result.Replace(CStr(invalidChar), replacement)
            Next
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 生成工作簿中不重复的工作表名称
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="book"></param>
    ''' <param name="replacement"></param>
    ''' <returns></returns>
    Public Function ReadSheetValues(ByVal text As String, ByVal book As Excel.Workbook, Optional ByVal replacement As String = "") As String
        Dim sheetName As String = ""
        Dim existingNames As List(Of String)
        Dim numberPart As String
        Dim character As String
        Dim invalidChars As String
        Dim digitStart As Integer
        Dim position As Integer
        Dim sheetIndex As Integer
        Dim sheetCount As Integer
        Dim compareName As String
        Try
            If text Is Nothing Then
                Return ""
            End If
            ' The name is built from the result of GetDefinedRange. The text argument only decides
            ' the two early returns, and the empty check comes after this call.
            sheetName = DirectCast(GetDefinedRange(text), String)
            If text = "" Then
                Return ""
            End If
            ' Each character of message-table text 64836 is replaced, in the same way that
            ' ReplaceCharacters treats invalid file-name characters.
            invalidChars = ResourceProvider.MessageTable.GetText(64836)
            For Each invalidChar As Char In invalidChars
                sheetName = sheetName.Replace(CStr(invalidChar), replacement)
            Next
            sheetName = Left(sheetName, 31) '工作表名称最多31个字符
            ' Without a workbook, the cleaned and cut name comes back with no uniqueness check.
            If book Is Nothing Then
                Return sheetName
            End If

            existingNames = New List(Of String)
            numberPart = ""
            character = ""
            sheetCount = book.Sheets.Count
            For sheetIndex = 1 To sheetCount
                ' Each sheet's property is read late-bound through CallByName, with the property
                ' name taken from message text 43576. The two replacements that follow are the
                ' same pairs applied to compareName, so both sides are compared in the same
                ' normalised form.
                numberPart = CStr(CallByName(book.Sheets(sheetIndex), ResourceProvider.MessageTable.GetText(43576), CallType.Get))
                numberPart = numberPart.Replace(ResourceProvider.MessageTable.GetText(52428), ResourceProvider.MessageTable.GetText(7862))
                numberPart = numberPart.Replace(DirectCast(GetString(52434), String), ResourceProvider.MessageTable.GetText(7412))
                existingNames.Add(numberPart)
            Next

            compareName = sheetName.Replace(DirectCast(GetString(52428), String), ResourceProvider.MessageTable.GetText(7862))
            compareName = compareName.Replace(ResourceProvider.MessageTable.GetText(52434), DirectCast(GetString(7412), String))
            ' The name changes only on a collision, and a name not already in the list is returned
            ' as it is.
            If existingNames.Contains(compareName) Then
                If Len(compareName) >= 28 Then
                    ' Both copies are cut to the same length, so the start position found in
                    ' compareName can be applied to sheetName at the same offset.
                    compareName = Left(compareName, 28)
                    sheetName = Left(sheetName, 28)
                End If
                digitStart = 0
                '从后往前查找末尾的序号
                For position = Len(compareName) To 1 Step -1
                    ' digitStart ends on the leftmost character of the trailing run of characters
                    ' found in text 64190. For a 10-character name whose last two characters are
                    ' in that set, digitStart is 9 and the counter is characters 9 to 10. If the
                    ' last character is not in the set, digitStart stays 0.
                    character = Mid(compareName, position, 1)
                    If Not ResourceProvider.MessageTable.GetText(64190).Contains(character) Then
                        Exit For
                    End If
                    digitStart = position
                Next
                If digitStart <> 0 Then
                    numberPart = Mid(compareName, digitStart, Len(compareName) - digitStart + 1)
                    Do
                        ' The counter goes up by one and is formatted at its current width by
                        ' repeating the pattern character. The loop repeats until the prefix plus
                        ' the counter is missing from the existing names.
                        numberPart = Format(Val(numberPart) + 1, StrDup(Len(numberPart), DirectCast(GetString(21820), String)))
                        ' One specific formatted counter value is swapped for another fixed text
                        ' before the collision check.
                        If numberPart = ResourceProvider.MessageTable.GetText(64864) Then
                            numberPart = ResourceProvider.MessageTable.GetText(64876)
                        End If
                    Loop While existingNames.Contains(Left(compareName, digitStart - 1) & numberPart)
                    ' The prefix comes from sheetName, not compareName, so the caller's characters
                    ' are kept as they were before normalisation.
                    sheetName = Left(sheetName, digitStart - 1) & numberPart
                Else
                    ' With no trailing counter to increment, a fixed suffix is appended instead,
                    ' and a name that was not cut above is checked against the workbook in turn
                    ' (cutting again would drop the suffix and come back to the same name).
                    sheetName = sheetName & ResourceProvider.MessageTable.GetText(64858)
                    If Len(compareName) < 28 Then sheetName = ReadSheetValues(sheetName, book, replacement)
                End If
            End If
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        ' After an exception, sheetName is returned with whatever value it held at that point.
        Return sheetName
    End Function

    ''' <summary>
    ''' 在指定左右文本之间提取内容
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="startMark"></param>
    ''' <param name="endMark"></param>
    ''' <param name="occurrence"></param>
    ''' <returns></returns>
    Public Function FindSubstringSegment(ByVal text As String, ByVal startMark As String, ByVal endMark As String, Optional ByVal occurrence As Integer = 1) As String
        Dim result As String = ""
        Dim segment As String = ""
        Dim startPos As Integer = 0
        Dim endPos As Integer = 0
        Dim index As Integer
        Try
            ' Each pass consumes one startMark and endMark pair. For text "a[1]b[2]c" with "[" and
            ' "]" and occurrence 2, pass 1 cuts to "1]b[2]c" and then to "b[2]c", and pass 2 cuts
            ' to "2]c" and returns "2".
            For index = 1 To occurrence
                startPos = InStr(text, startMark, CompareMethod.Binary)
                ' If startMark is absent, the pass changes nothing and segment stays "". A missing
                ' endMark also ends the search with "".
                If startPos > 0 Then
                    ' The text is trimmed to everything after startMark, and the second trim skips
                    ' past endMark.
                    text = Right(text, Len(text) - startPos - Len(startMark) + 1)
                    endPos = InStr(text, endMark, CompareMethod.Binary)
                    If endPos <= 0 Then
                        Exit For
                    End If
                    If index = occurrence Then
                        segment = Left(text, endPos - 1)
                    Else
                        text = Right(text, Len(text) - endPos - Len(endMark) + 1)
                    End If
                End If
            Next
            result = segment
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 获取已打开的窗体实例
    ''' </summary>
    ''' <param name="targetForm"></param>
    ''' <returns></returns>
    Public Function GetOrRestoreForm(ByRef targetForm As Form) As Form
        Dim result As Form = Nothing
        Try
            ' Only one instance per form type is tracked, because the key is the type's full name.
            If AddinGlobals.FormHandles.Keys.Contains(targetForm.GetType().FullName) Then
                Try
                    ' Control.FromHandle gives Nothing when no live control owns the stored
                    ' handle, and that case falls through to registering targetForm. When the
                    ' existing form is reused, targetForm is disposed, so callers must use the
                    ' returned form.
                    result = CType(Control.FromHandle(New IntPtr(AddinGlobals.FormHandles(targetForm.GetType().FullName))), Form)
                    If result IsNot Nothing Then
                        targetForm.Dispose()
                    End If
                Catch ex As Exception
                End Try
            End If
            '当为空时，返回自己
            If result Is Nothing Then
                result = targetForm
                ' Reading Handle creates the window handle if needed, and it is stored as an
                ' Int32.
                AddinGlobals.FormHandles(targetForm.GetType().FullName) = targetForm.Handle.ToInt32()
            End If
            ' This runs for both the reused and the new form, bringing a minimised window back and
            ' to the front. Any exception is swallowed, so Nothing can come back, for example when
            ' targetForm is Nothing.
            result.Show()
            result.WindowState = FormWindowState.Normal
            result.Activate()
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    '''取系统所有的字体，能用到的
    ''' </summary>
    ''' <returns></returns>
    Public Function GetInstalledFontName() As String
        ' The default from GetString(5902) is returned unless a family whose name exactly matches
        ' GetString(30580) is installed. Returning inside Using still disposes the collection.
        Dim fontName As String = DirectCast(GetString(5902), String)
        Try
            Using fontCollection As New Drawing.Text.InstalledFontCollection()
            Dim families As Drawing.FontFamily() = fontCollection.Families
            Dim index As Integer = 0
            While index <= families.Length - 1
                If families(index).Name = DirectCast(GetString(30580), String) Then
                    Return DirectCast(GetString(30580), String)
                End If
                index += 1
            End While
            End Using
        Catch ex As Exception
        End Try
        Return fontName
    End Function

    ''' <summary>
    ''' 自动设置数据集的自动调整大小样式
    ''' </summary>
    ''' <param name="ownerForm"></param>
    ''' <param name="grid"></param>
    ''' <param name="resizeColumns">默认调整列宽</param>
    ''' <returns></returns>
    Public Function FormatGridLayout(ByRef ownerForm As Form, ByRef grid As DataGridView, Optional resizeColumns As Boolean = True) As Boolean
        Dim success As Boolean = False
        Dim dpiScale As Double
        Try
            Using ownerGraphics As Graphics = Graphics.FromHwnd(ownerForm.Handle)
                ' DPI is read from the owner form's window, with 96 as the 1.0 baseline.
                dpiScale = ownerGraphics.DpiX / 96
            End Using
            With grid
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' At 144 DPI the scale is 1.5, so row headers and rows become 30. The column
                ' header becomes CInt(34.5), which is 34 because CInt rounds halves to even.
                .RowHeadersWidth = CInt(20 * dpiScale)
                .RowTemplate.Height = CInt(20 * dpiScale)
                .ColumnHeadersHeight = CInt(23 * dpiScale)
                .AllowUserToResizeColumns = resizeColumns
                .AllowUserToResizeRows = False
            End With
            ' True is returned only when every layout step ran without an exception.
            success = True
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        Return success
    End Function

End Module
End Namespace
