' Fills text from Excel cells into composed strings and into Word documents. BuildCellText walks a
' string, replaces each non-numeric token between separator characters with the value of the cell
' it names, and ends the result with the active cell's formatted value. InsertExcelDataIntoWord
' finds each wildcard placeholder in a Word document through the selection, parses optional
' prefixes, a width and an index from it, and checks it against the workbook. It then writes the
' cell's formatted value, a framed text, a picture or a red mark in its place. Both share the
' format field XLS格式 and take every character and format they compare or write from
' GetResourceString.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word

Namespace DocumentTools
    Partial Module DocumentMacros

        ''' <summary>
        ''' Scratch holder for the number format most recently read by BuildCellText; each read
        ''' overwrites it and nothing resets it between calls, so after a call it holds the active
        ''' cell's format as trimmed at the end.
        ''' </summary>
        Dim XLS格式 As String = ""

        ''' <summary>
        ''' Splits Str1 at any of seven separator characters from the resource table and copies
        ''' separators through unchanged. Non-numeric tokens are replaced by cell values, numeric
        ''' tokens stay as literal text, and empty tokens add nothing. For example, token1 s token2
        ''' s s 5 s tail gives value1 s value2 s s 5 s followed by the active cell's value.
        ''' </summary>
        Public Function BuildCellText(ByRef Str1 As String) As String
            Dim i, startPos, endPos, sepPos As Integer
            Dim strSQL, ch, cellText As String, inSeparator As Boolean
            Dim Sht1 As Object, Rng1 As Excel.Range

            ' startPos marks where the current token begins; it stays 0 until the first character
            ' is seen.
            i = 1
            strSQL = ""
            ch = ""
            inSeparator = False
            startPos = 0

            Do While i <= Len(Str1)
                ' Right(Left(Str1, i), 1) yields the i-th character.
                ch = Right(Left(Str1, i), 1)
                ' Inside a run of separators, further separators are appended directly; the first
                ' non-separator ends the run and starts a new token at i.
                If inSeparator Then
                    If ch = GetResourceString(12324) Or ch = GetResourceString(19764) Or ch = GetResourceString(40220) _
                        Or ch = GetResourceString(7310) Or ch = GetResourceString(24322) Or ch = GetResourceString(6156) _
                        Or ch = GetResourceString(7270) Then
                        strSQL = strSQL & ch
                    Else
                        inSeparator = False
                        startPos = i
                    End If
                ElseIf ch = GetResourceString(12324) Or ch = GetResourceString(19764) Or ch = GetResourceString(40220) _
                    Or ch = GetResourceString(7310) Or ch = GetResourceString(24322) Or ch = GetResourceString(6156) _
                    Or ch = GetResourceString(7270) Then
                    inSeparator = True
                    ' The token ends just before the separator. When the string starts with a
                    ' separator, endPos is 0 and Right of an empty string gives an empty token, so
                    ' only the separator is appended.
                    endPos = i - 1
                    cellText = Right(Left(Str1, endPos), endPos - startPos + 1)
                    If cellText <> "" And Not IsNumeric(cellText) Then
                        ' A sheet separator splits the token into sheet name and address; the
                        ' sheet comes from wxa.Sheets and its members are reached through
                        ' CallByName with resource-string names, the text after the separator
                        ' passed as argument.
                        sepPos = InStr(1, cellText, GetResourceString(85672))
                        If sepPos > 0 Then
                            Sht1 = CallByName(ExcelHost.ThisAddIn.wxa.Sheets(Left(cellText, sepPos - 1)), GetResourceString(5462), CallType.Get, Right(cellText, Len(cellText) - sepPos))
                            XLS格式 = CStr(CallByName(Sht1, GetResourceString(396712), CallType.Get))
                            ' The value goes through Format only when the first eight characters
                            ' of its format match the fixed resource format; any other format
                            ' yields the plain string of the value.
                            If Left(XLS格式, 8) <> GetResourceString(13630) Then
                                cellText = CStr(CallByName(Sht1, GetResourceString(2140), CallType.Get))
                            Else
                                XLS格式 = GetResourceString(13630)
                                cellText = Format(CallByName(Sht1, GetResourceString(2140), CallType.Get), XLS格式)
                            End If
                            Sht1 = Nothing
                        Else
                            ' Without a sheet separator the whole token is passed to wxa.Range
                            ' unchanged.
                            Rng1 = ExcelHost.ThisAddIn.wxa.Range(cellText)
                            XLS格式 = CStr(Rng1.NumberFormat)
                            If Left(XLS格式, 8) <> GetResourceString(13630) Then
                                cellText = CStr(Rng1.Value)
                            Else
                                XLS格式 = GetResourceString(13630)
                                cellText = Format(Rng1.Value, XLS格式)
                            End If
                            Rng1 = Nothing
                        End If
                    End If
                    ' Numeric tokens reach this line unresolved and are appended as written.
                    strSQL = strSQL & cellText & ch
                ElseIf i = 1 Then
                    startPos = 1
                End If
                i = i + 1
            Loop

            ' Text after the last separator is never resolved or appended; the active cell's
            ' value, formatted by its own number format, is added in its place.
            XLS格式 = CStr(ExcelHost.ThisAddIn.wxa.ActiveCell.NumberFormat) '取得当前单元格格式
            ' One trailing character matching a resource string is dropped from the format before
            ' Format uses it.
            If Right(Trim(XLS格式), 1) = GetResourceString(2080) Then
                XLS格式 = Left(Trim(XLS格式), Len(Trim(XLS格式)) - 1)
            End If

            BuildCellText = strSQL & Format(ExcelHost.ThisAddIn.wxa.ActiveCell.Value, XLS格式)

        End Function

        ''' <summary>
        ''' Replaces every placeholder from the current selection to the end of the document with
        ''' data from wb. With a non-empty suffix only unqualified codes are accepted, the suffix is
        ''' appended to each address, and the index after the index marker selects what is filled.
        ''' For example, with fromIndex 2 and toIndex 3, indexes 1 and 3 are left, 2 is filled, and
        ''' 4 and above are deleted.
        ''' </summary>
        Public Sub InsertExcelDataIntoWord(ByRef wordApp As Word.Application, ByRef doc As Word.Document, ByRef wb As Excel.Workbook, Optional ByVal suffix As String = "", Optional ByVal fromIndex As Integer = 1, Optional ByVal toIndex As Integer = 1)
            Dim sheetIndex As Integer, code As String, part As String, cellValue As Object, numFmt As String
            Dim rng As Excel.Range, isError As Boolean, sheetFound As Boolean, sheetName As String, address As String
            Dim picWidth As Single, indexNo As Integer, finder As Word.Find, ch As String
            Dim dateValue As Date, folder As String, picPath As String, pic As Word.InlineShape
            Dim framed, isPicture, pictureAdded As Boolean

            framed = False
            isPicture = False
            pictureAdded = False
            picWidth = 0
            indexNo = 1

            ' The search runs on wordApp.Selection, so each successful Execute selects the match,
            ' and wdFindStop ends the loop at the document end instead of wrapping.
            finder = wordApp.Selection.Find
            finder.ClearFormatting()
            finder.Text = GetResourceString(398342)
            finder.MatchWildcards = True
            finder.Wrap = Word.WdFindWrap.wdFindStop

            Do While finder.Execute()
                pictureAdded = False
                isError = False
                framed = False
                isPicture = False

                ' The first and last characters of the match are delimiters and are cut off; the
                ' rest is the code parsed below.
                code = wordApp.Selection.Text
                code = Mid(code, 2, Len(code) - 2)

                ' An optional four-character prefix requests framed text. A two-character prefix
                ' requests a picture and may be followed by a second two-character prefix, which
                ' is discarded.
                If Left(code, 4) = GetResourceString(398356) Then
                    framed = True
                    code = Right(code, Len(code) - 4)
                End If
                If Left(code, 2) = GetResourceString(130806) Then
                    isPicture = True
                    code = Right(code, Len(code) - 2)
                    If Left(code, 2) = GetResourceString(398368) Then
                        code = Right(code, Len(code) - 2)
                    End If
                    ' The number before the width marker becomes picWidth in centimetres; Val
                    ' reads leading digits only, and the code keeps only the characters from three
                    ' positions after the marker's start onward.
                    If InStr(code, GetResourceString(398376)) > 0 Then
                        picWidth = CSng(Val(Left(code, InStr(code, GetResourceString(398376)) - 1)))
                        code = Right(code, Len(code) - InStr(code, GetResourceString(398376)) - 2)
                    End If
                End If

                indexNo = 1
                ' Anything after the index marker is read with Val; a missing, non-numeric or
                ' non-positive index becomes 1, so a trailing index of 0 acts as index 1.
                If InStr(code, GetResourceString(9216)) > 0 Then
                    indexNo = CInt(Val(Right(code, Len(code) - InStr(code, GetResourceString(9216)))))
                    code = Left(code, InStr(code, GetResourceString(9216)) - 1)
                End If
                If indexNo <= 0 Then indexNo = 1

                ' Each Mid statement rewrites only the first occurrence of a character into its
                ' normalised form; later occurrences stay as they are.
                If InStr(code, GetResourceString(398386)) > 0 Then Mid(code, InStr(code, GetResourceString(398386)), 1) = GetResourceString(2420)
                If InStr(code, GetResourceString(398392)) > 0 Then Mid(code, InStr(code, GetResourceString(398392)), 1) = GetResourceString(2420)
                If InStr(code, GetResourceString(398398)) > 0 Then Mid(code, InStr(code, GetResourceString(398398)), 1) = GetResourceString(85672)
                If InStr(code, GetResourceString(26380)) > 0 Then Mid(code, InStr(code, GetResourceString(26380)), 1) = GetResourceString(15180)

                If InStr(code, GetResourceString(26368)) > 0 Or InStr(code, GetResourceString(26374)) < 0 Then
                    isError = True
                End If

                ' A sheet-qualified code is an error when a suffix is given. Otherwise the name
                ' before the sheet separator, with one edge character trimmed at each end, must
                ' equal the name of some worksheet, read through CallByName.
                If InStr(code, GetResourceString(85672)) > 0 And Not isError Then
                    If suffix <> "" Then
                        isError = True
                    Else
                        part = Left(code, InStr(code, GetResourceString(85672)) - 1)
                        If Left(part, 1) = GetResourceString(2420) Then part = Right(part, Len(part) - 1)
                        If Right(part, 1) = GetResourceString(2420) Then part = Left(part, Len(part) - 1)
                        sheetFound = False
                        For sheetIndex = 1 To wb.Worksheets.Count
                            If CallByName(wb.Worksheets(sheetIndex), GetResourceString(14458), CallType.Get) = part Then
                                sheetFound = True
                                Exit For
                            End If
                        Next
                        If Not sheetFound Then isError = True
                    End If
                End If

                ' After the normalisation above, any remaining character of this kind marks the
                ' code as an error.
                If InStr(code, GetResourceString(15180)) > 0 And Not isError Then
                    isError = True
                End If

                If Not isError Then
                    If InStr(code, GetResourceString(85672)) > 0 Then
                        part = Right(code, Len(code) - InStr(code, GetResourceString(85672)))
                    Else
                        part = code
                        If suffix <> "" Then part = part & suffix
                    End If
                    ' The lookup helper's result, converted to a string, must be non-empty; for
                    ' unqualified codes the suffix is appended first, matching the address used
                    ' later.
                    If CStr(ReadWorkbookSheetValue(wb, part)) = "" Then
                        isError = True
                    End If
                End If

                ' With a suffix the code may contain no digit at all, because the suffix is
                ' appended to it to build the address.
                If suffix <> "" Then
                    For Each ch In code
                        If IsNumeric(ch) Then
                            isError = True
                            Exit For
                        End If
                    Next
                End If

                ' Errors leave the placeholder text in place, highlighted red, and the selection
                ' then moves past it.
                If isError Then
                    wordApp.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdRed
                Else
                    If InStr(code, GetResourceString(85672)) > 0 Then
                        sheetName = Left(code, InStr(code, GetResourceString(85672)) - 1)
                        If Left(sheetName, 1) = GetResourceString(2420) Then sheetName = Right(sheetName, Len(sheetName) - 1)
                        If Right(sheetName, 1) = GetResourceString(2420) Then sheetName = Left(sheetName, Len(sheetName) - 1)
                        address = Right(code, Len(code) - InStr(code, GetResourceString(85672)))
                    Else
                        ' Unqualified codes read from the active sheet of wb.
                        sheetName = CStr(CallByName(wb.ActiveSheet, GetResourceString(14458), CallType.Get))
                        address = code
                        If suffix <> "" Then
                            ' Continue Do skips the MoveRight at the loop end, so each of these
                            ' branches moves past its placeholder itself; placeholders above
                            ' toIndex are cleared first.
                            If indexNo > toIndex Then
                                wordApp.Selection.Text = ""
                                wordApp.Selection.MoveRight()
                                Continue Do
                            ElseIf indexNo <> fromIndex Then
                                wordApp.Selection.MoveRight()
                                Continue Do
                            Else
                                address = address & suffix
                            End If
                        End If
                    End If

                    ' part now holds the cell value as text for the checks below.
                    rng = CType(wb.Sheets(sheetName), Excel.Worksheet).Range(address)
                    part = Convert.ToString(rng.Value)

                    ' The value is written only when InStr finds that text inside a fixed resource
                    ' string and the add-in does not report an error value; otherwise the
                    ' placeholder turns red and stays.
                    If InStr(GetResourceString(398404), part) > 0 And Not ExcelHost.ThisAddIn.IsErrorValue(rng.Value) Then
                        numFmt = CStr(rng.NumberFormatLocal)
                        ' Several local format names map to one canonical format string that
                        ' Format applies; formats not listed fall through to the plain string of
                        ' the value.
                        Select Case numFmt
                            Case GetResourceString(398628), GetResourceString(398640), GetResourceString(398614)
                                cellValue = Format(rng.Value, GetResourceString(398640))
                            Case GetResourceString(18898), GetResourceString(398800), GetResourceString(398782)
                                cellValue = Format(rng.Value, GetResourceString(18898))
                            Case GetResourceString(398948), GetResourceString(398924), GetResourceString(398898)
                                cellValue = Format(rng.Value, GetResourceString(398948))
                            Case GetResourceString(18920)
                                cellValue = Format(rng.Value, GetResourceString(18920))
                            Case GetResourceString(398998), GetResourceString(399024), GetResourceString(398970)
                                cellValue = Format(rng.Value, GetResourceString(399024))
                            Case GetResourceString(398766), GetResourceString(398728), GetResourceString(398748)
                                cellValue = Format(rng.Value, GetResourceString(398766))
                            Case GetResourceString(18912)
                                cellValue = Format(rng.Value, GetResourceString(18912))
                            Case GetResourceString(399148), GetResourceString(399048), GetResourceString(13630), GetResourceString(10000), GetResourceString(398876)
                                cellValue = Format(rng.Value, GetResourceString(13630))
                            Case GetResourceString(18886), GetResourceString(398650), GetResourceString(398666)
                                cellValue = Format(rng.Value, GetResourceString(18886))
                            Case GetResourceString(398838), GetResourceString(398816), GetResourceString(398858)
                                cellValue = Format(rng.Value, GetResourceString(398858))
                            Case GetResourceString(398698), GetResourceString(398680), GetResourceString(398714)
                                cellValue = Format(rng.Value, GetResourceString(398714))
                            Case GetResourceString(398606), GetResourceString(2414), GetResourceString(398596)
                                cellValue = Format(rng.Value, GetResourceString(2414))
                            Case GetResourceString(399280), GetResourceString(91200)
                                cellValue = Format(rng.Value, GetResourceString(399464))
                            Case GetResourceString(398562)
                                cellValue = Format(rng.Value, GetResourceString(398562))
                            Case GetResourceString(398550)
                                cellValue = Format(rng.Value, GetResourceString(398550))
                            Case GetResourceString(399254)
                                cellValue = Format(rng.Value, GetResourceString(399446))
                            Case GetResourceString(398578)
                                cellValue = Format(rng.Value, GetResourceString(398578))
                            ' These formats give the spelled-out date only when the cell text
                            ' equals one specific resource string, and CDate must then succeed on
                            ' the value.
                            Case GetResourceString(399382), GetResourceString(399314)
                                If part = GetResourceString(175270) Then
                                    dateValue = CDate(rng.Value)
                                    cellValue = DateToChineseText(dateValue)
                                Else
                                    cellValue = CStr(rng.Value)
                                End If
                            Case Else
                                cellValue = CStr(rng.Value)
                        End Select

                        ' For one specific cell text the raw value is kept, overriding any
                        ' formatting chosen above.
                        If part = GetResourceString(13544) Then
                            cellValue = rng.Value
                        End If

                        If framed Then
                            带框文本(wordApp, CStr(cellValue))
                        ElseIf isPicture Then
                            ' A picture path without a path separator is resolved against the
                            ' workbook folder, which gets a trailing separator if missing; for a
                            ' workbook with an empty path the name stays relative.
                            folder = wb.Path
                            picPath = ""
                            If folder <> "" Then
                                If Right(folder, 1) <> GetResourceString(20338) Then
                                    folder = folder & GetResourceString(20338)
                                End If
                            End If
                            picPath = Trim(CStr(cellValue))
                            If Not picPath.Contains(GetResourceString(20338)) Then
                                picPath = folder & picPath
                            End If
                            If File.Exists(picPath) Then
                                ' A placed picture sets pictureAdded so the trailing MoveRight is
                                ' skipped. With a width, the aspect ratio is locked so the height
                                ' follows; picWidth 5 becomes about 141.7 points.
                                pic = wordApp.Selection.InlineShapes.AddPicture(picPath)
                                pictureAdded = True
                                If picWidth > 0 Then
                                    pic.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue
                                    pic.Width = wordApp.CentimetersToPoints(picWidth)
                                End If
                            Else
                                ' A missing file is replaced by a message, plus a separator and
                                ' the path when the path is non-empty, coloured red.
                                wordApp.Selection.Text = GetResourceString(399486) & IIf(picPath <> "", GetResourceString(15180) & picPath, "")
                                wordApp.Selection.Font.Color = Word.WdColor.wdColorRed
                            End If
                        Else
                            wordApp.Selection.Text = CStr(cellValue)
                        End If
                    Else
                        wordApp.Selection.Font.Color = Word.WdColor.wdColorRed
                    End If
                End If

                ' Moving right collapses the selection past the text just written, so the next
                ' Find starts after it and never rematches inserted text.
                If Not pictureAdded Then
                    wordApp.Selection.MoveRight()
                End If
            Loop

            ' Returns the cursor to the document start so later searches cover the whole document.
            wordApp.Selection.HomeKey(Word.WdUnits.wdStory)
            finder = Nothing
        End Sub

        ''' <summary>
        ''' Writes StrTemp at the selection with a spacer character after each character, then steps
        ''' through the written text. Non-spacer characters get the default border line style and
        ''' 200 percent horizontal scaling; spacers get no border at 100 percent. An empty string
        ''' writes nothing and returns Nothing.
        ''' </summary>
        Private Function 带框文本(ByRef WD1 As Word.Application, ByVal StrTemp As String) As Object
            Dim I1 As Integer, EndPos As Integer

            If StrTemp = "" Then Exit Function

            I1 = 1
            EndPos = Len(StrTemp)
            ' Inserting a spacer after position I1 grows the string, so EndPos grows and I1 skips
            ' the spacer; two letters become letter, spacer, letter, spacer. Characters that
            ' already are spacers get none added.
            Do While I1 <= EndPos
                If Mid(StrTemp, I1, 1) <> GetResourceString(12402) Then
                    StrTemp = Left(StrTemp, I1) & GetResourceString(12402) & Right(StrTemp, EndPos - I1)
                    EndPos = EndPos + 1
                    I1 = I1 + 1
                End If
                I1 = I1 + 1
            Loop

            ' Trim removes only leading and trailing spaces; EndPos is recomputed so the
            ' formatting loop covers exactly the written text.
            StrTemp = Trim(StrTemp)
            EndPos = Len(StrTemp)

            With WD1
                .Selection.Text = StrTemp
                .Selection.Font.Borders(1).LineStyle = Word.WdLineStyle.wdLineStyleNone
                ' MoveLeft collapses the selection to the start of the new text; each pass then
                ' extends over one character, formats it and collapses past it.
                .Selection.MoveLeft(Word.WdUnits.wdCharacter, 1)
                For I1 = 1 To EndPos
                    .Selection.MoveRight(Word.WdUnits.wdCharacter, 1, Word.WdMovementType.wdExtend)
                    If .Selection.Text = GetResourceString(12402) Then
                        .Selection.Font.Borders(1).LineStyle = Word.WdLineStyle.wdLineStyleNone
                        .Selection.Font.Scaling = 100
                    Else
                        .Selection.Font.Borders(1).LineStyle = .Options.DefaultBorderLineStyle
                        .Selection.Font.Scaling = 200
                    End If
                    .Selection.MoveRight(Word.WdUnits.wdCharacter, 1)
                Next
                ' Clears the border at the collapsed insertion point after the last character.
                .Selection.Font.Borders(1).LineStyle = Word.WdLineStyle.wdLineStyleNone
            End With

        End Function

        ''' <summary>
        ''' Spells a date with the characters of a digit table in which position n+1 holds digit n.
        ''' Year digits are mapped one by one, so a year digit 7 becomes the character at position
        ''' 8.
        ''' </summary>
        Private Function DateToChineseText(ByRef dateValue As Date) As String
            Dim digits As String, tmp As String
            Dim yearText, monthText, dayText, digit As Object
            Dim i As Integer, dayNum As Integer

            digits = GetResourceString(399504)
            yearText = CStr(Year(dateValue))
            For i = 1 To Len(yearText)
                digit = Mid(CStr(yearText), i, 1)
                tmp = CStr(yearText)
                Mid(tmp, i, 1) = Mid(digits, CInt(Val(digit) + 1), 1)
                yearText = tmp
            Next

            ' Months 10 to 12 get the tens marker before the units character. For month 10 the
            ' units character is the table's first, and if it equals a given resource string only
            ' the marker is kept.
            monthText = Right(CStr(Month(dateValue)), 1)
            If Month(dateValue) >= 10 Then
                monthText = GetResourceString(31946) & Mid(digits, CInt(Val(monthText) + 1), 1)
            Else
                monthText = Mid(digits, CInt(Val(monthText) + 1), 1)
            End If
            If Right(CStr(monthText), 1) = GetResourceString(32014) Then
                monthText = Left(CStr(monthText), 1)
            End If

            dayText = CStr(Day(dateValue))
            dayNum = Day(dateValue)
            ' Days 10, 20, 30 and 31 come from fixed resource strings. Days 11 to 19 use the tens
            ' marker and units, and 21 to 29 use tens digit, marker and units, so day 25 becomes
            ' the characters at positions 3, the marker, then 6.
            Select Case dayNum
                Case 1 To 9
                    dayText = Mid(digits, CInt(Val(dayText) + 1), 1)
                Case 10
                    dayText = GetResourceString(31946)
                Case 11 To 19
                    dayText = GetResourceString(31946) & Mid(digits, CInt(Val(Right(CStr(dayText), 1)) + 1), 1)
                Case 20
                    dayText = GetResourceString(399528)
                Case 21 To 29
                    dayText = Mid(digits, CInt(Val(Left(CStr(dayText), 1)) + 1), 1) & GetResourceString(31946) & Mid(digits, CInt(Val(Right(CStr(dayText), 1)) + 1), 1)
                Case 30
                    dayText = GetResourceString(399536)
                Case 31
                    dayText = GetResourceString(399544)
            End Select

            ' Resource strings follow the year, the month and the day.
            DateToChineseText = yearText & GetResourceString(12312) & monthText & GetResourceString(12318) & dayText & GetResourceString(18560)
        End Function

        ''' <summary>
        ''' Every character, pattern and format this module compares or writes comes from here by
        ''' integer id, so changing an id changes matching everywhere that id is used.
        ''' </summary>
        Friend Function GetResourceString(ByVal id As Integer) As String
            Return ResourceStrings.Decoder.GetString(id)
        End Function

    End Module
End Namespace
