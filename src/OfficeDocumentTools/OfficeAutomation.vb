' Fills Excel cell values into text. GetFormulaValueText rebuilds a formula string, putting each
' cell it references in place as that cell's displayed value. InsertExcelDataIntoWord walks a Word
' document with a wildcard Find and resolves each delimited tag to a workbook cell. It then
' replaces the tag with formatted text, a boxed-character rendering, or a picture loaded from a
' path stored in the cell. The two private helpers serve only the Word path: 带框文本 draws characters
' with borders, and ConvertDateToText spells a date using characters from a string table.
' Operators, separators, markers and format strings all come from ResourceStrings.StringTable, so
' the parsing depends on those entries. The Word routines catch their errors and call
' AddinGlobals.RestoreExcelState instead of rethrowing.
Imports System.IO
Imports Microsoft.Office.Core
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word

Namespace OfficeDocumentTools
    Partial Module OfficeAutomation
        ''' <summary>
        ''' Module-level scratch holding the number format most recently read in
        ''' GetFormulaValueText. Each lookup overwrites it before it is used, so no value carries
        ''' meaning from one call to the next.
        ''' </summary>
        Dim CKConvert_Num As String = ""

        ''' <summary>
        ''' Scans the formula one character at a time, splitting it into tokens at any of seven
        ''' operator characters from the string table. The formula itself is not changed. For a
        ''' formula shaped like X op Y op Z, X and Y are looked up as cells, and Z is never looked
        ''' up: the active cell's formatted value is appended in its place. If the formula contains
        ''' no operator, the result is just the active cell's formatted value.
        ''' </summary>
        Public Function GetFormulaValueText(ByRef formula As String) As String
            '将公式中的单元格引用替换为按格式显示的值
            Dim resultText As String
            Dim position As Integer
            Dim tokenEnd As Integer
            Dim sheetPosition As Integer
            Dim afterOperator As Boolean
            Dim currentChar As String
            Dim isOperator As Boolean
            Dim token As String
            Dim sheetCell As Object
            Dim cellRange As Excel.Range
            Dim tokenStart As Integer

            ' The position is 1-based to match Left/Right/Len. tokenStart stays 0 unless the first
            ' character is a non-operator, or a non-operator follows an operator.
            position = 1
            resultText = ""
            currentChar = ""
            afterOperator = False
            tokenStart = 0
            Do While position <= Len(formula)
                ' Left then Right picks the single character at the current position.
                currentChar = Right(Left(formula, position), 1)
                isOperator = currentChar = ResourceStrings.StringTable.GetString(7862) Or
                             currentChar = ResourceStrings.StringTable.GetString(7412) Or
                             currentChar = ResourceStrings.StringTable.GetString(52404) Or
                             currentChar = ResourceStrings.StringTable.GetString(24518) Or
                             currentChar = ResourceStrings.StringTable.GetString(5794) Or
                             currentChar = ResourceStrings.StringTable.GetString(12594) Or
                             currentChar = ResourceStrings.StringTable.GetString(43628)
                ' While afterOperator is set, further operators are copied straight to the output.
                ' The first non-operator after them starts the next token.
                If afterOperator Then
                    If isOperator Then
                        resultText = resultText & currentChar
                    Else
                        afterOperator = False
                        tokenStart = position
                    End If
                ElseIf isOperator Then
                    afterOperator = True
                    tokenEnd = position - 1
                    token = Right(Left(formula, tokenEnd), tokenEnd - tokenStart + 1)
                    ' Empty or numeric tokens are copied unchanged. Only other text is treated as
                    ' a cell reference.
                    If token <> "" And Not IsNumeric(token) Then
                        sheetPosition = InStr(1, token, ResourceStrings.StringTable.GetString(50220), CompareMethod.Binary)
                        ' A qualified reference is split at the first separator: the text before
                        ' it names the sheet, and the text after it is passed to a property on
                        ' that sheet through late binding.
                        If sheetPosition > 0 Then
                            '带工作表名的引用
                            sheetCell = CallByName(AddinGlobals.ExcelApp.Sheets(Left(token, sheetPosition - 1)), ResourceStrings.StringTable.GetString(8906), CallType.Get, Right(token, Len(token) - sheetPosition))
                            CKConvert_Num = CStr(CallByName(sheetCell, ResourceStrings.StringTable.GetString(501910), CallType.Get))
                            ' Only when the format's first 8 characters match entry 38856 is the
                            ' value run through Format with that entry. Otherwise the cell's text
                            ' property is taken as is.
                            If Left(CKConvert_Num, 8) <> ResourceStrings.StringTable.GetString(38856) Then
                                token = CStr(CallByName(sheetCell, ResourceStrings.StringTable.GetString(21678), CallType.Get))
                            Else
                                CKConvert_Num = ResourceStrings.StringTable.GetString(38856)
                                token = Format(CallByName(sheetCell, ResourceStrings.StringTable.GetString(21678), CallType.Get), CKConvert_Num)
                            End If
                            sheetCell = Nothing
                        Else
                            ' An unqualified reference goes to the application-level Range, so it
                            ' resolves against the active sheet.
                            cellRange = AddinGlobals.ExcelApp.Range(token)
                            CKConvert_Num = CStr(cellRange.NumberFormat)
                            ' This is the same 8-character test as the qualified branch, applied
                            ' to NumberFormat on the typed Range.
                            If Left(CKConvert_Num, 8) = ResourceStrings.StringTable.GetString(38856) Then
                                CKConvert_Num = ResourceStrings.StringTable.GetString(38856)
                                token = Format(cellRange.Value, CKConvert_Num)
                            Else
                                token = CStr(cellRange.Value)
                            End If
                            cellRange = Nothing
                        End If
                    End If
                    ' The resolved token is written before the operator that ended it, which keeps
                    ' the formula's operator order.
                    resultText = resultText & token & currentChar
                ElseIf position = 1 Then
                    tokenStart = 1
                End If
                position = position + 1
            Loop

            ' The closing segment is never resolved. Instead, the active cell's value is formatted
            ' with its own number format, after dropping one trailing character that matches entry
            ' 26536.
            CKConvert_Num = CStr(AddinGlobals.ExcelApp.ActiveCell.NumberFormat)
            If Right(Trim(CKConvert_Num), 1) = ResourceStrings.StringTable.GetString(26536) Then
                CKConvert_Num = Left(Trim(CKConvert_Num), Len(Trim(CKConvert_Num)) - 1)
            End If
            Return resultText & Format(AddinGlobals.ExcelApp.ActiveCell.Value, CKConvert_Num)
        End Function

        ''' <summary>
        ''' WD is the Word application whose Selection is searched, and WD2 is the workbook that
        ''' tags resolve against. When SheetTemp is non-empty, it is appended to each unqualified
        ''' tag to form the address. In that mode, BeginOrder and BeginWorksheet decide which
        ''' numbered tags are filled, deleted or left in place. RichANDSmart floats inserted
        ''' pictures. TextANDPic suppresses the missing-file message.
        ''' </summary>
        Public Sub InsertExcelDataIntoWord(ByRef WD As Word.Application, ByRef WDS As Word.Document, ByRef WD2 As Excel.Workbook, Optional SheetTemp As String = "", Optional BeginWorksheet As Integer = 1, Optional BeginOrder As Integer = 1, Optional RichANDSmart As Boolean = False, Optional TextANDPic As Boolean = False)
            Dim sheetIndex As Integer
            Dim tagText As String, lookupText As String
            Dim cellValue As Object
            Dim numberFormat As String
            Dim rng As Excel.Range
            Dim invalidTag As Boolean, sheetFound As Boolean
            Dim sheetName As String
            Dim boxedText As Boolean, isPicture As Boolean, pictureInserted As Boolean
            Dim pictureWidth As Single, pictureHeight As Single
            Dim orderNumber As Integer
            Dim finder As Word.Find
            Dim sheetCount As Integer
            Dim digitText As String
            Dim charIndex As Integer
            Dim dateValue As Date
            Dim folderPath As String, picturePath As String
            Dim horizontalPosition As Integer, verticalPosition As Integer
            Dim aspectRatio As Single
            Dim floatingPicture As Word.Shape
            Dim inlinePicture As Word.InlineShape
            Dim cellAddress As String
            Try
                boxedText = False
                isPicture = False
                pictureInserted = False
                pictureWidth = 0
                pictureHeight = 0
                orderNumber = 1
                ' The search starts from wherever the selection is and stops at the document end
                ' without wrapping. Each Execute selects the next match, and later steps edit that
                ' selection directly.
                finder = WD.Selection.Find
                finder.ClearFormatting()
                finder.Text = ResourceStrings.StringTable.GetString(503580)
                finder.MatchWildcards = True
                finder.Wrap = Word.WdFindWrap.wdFindStop
                Do While finder.Execute()
                    pictureInserted = False
                    invalidTag = False
                    boxedText = False
                    isPicture = False
                    ' The first and last characters of the match are the tag delimiters and are
                    ' stripped.
                    tagText = WD.Selection.Text
                    tagText = Mid(tagText, 2, Len(tagText) - 2)
                    ' A 4-character prefix marks boxed text, and a 2-character prefix marks a
                    ' picture. Both are removed before the cell reference is parsed.
                    If Left(tagText, 4) = ResourceStrings.StringTable.GetString(503594) Then
                        '带框文本
                        boxedText = True
                        tagText = Right(tagText, Len(tagText) - 4)
                    End If
                    If Left(tagText, 2) = ResourceStrings.StringTable.GetString(211030) Then
                        '图片
                        isPicture = True
                        tagText = Right(tagText, Len(tagText) - 2)
                        pictureWidth = 0
                        pictureHeight = 0
                        If tagText.Contains(ResourceStrings.StringTable.GetString(503606)) And tagText.Contains(ResourceStrings.StringTable.GetString(503614)) Then
                            ' Width and height in centimetres are read with Val from the text
                            ' between their markers and the closing marker. A missing marker
                            ' leaves that dimension at 0, meaning "not given".
                            pictureWidth = CSng(Val(Validation.ExcelHelper.FindLastMatch(tagText, ResourceStrings.StringTable.GetString(503606), ResourceStrings.StringTable.GetString(503614), 1)))
                        End If
                        If tagText.Contains(ResourceStrings.StringTable.GetString(503624)) And tagText.Contains(ResourceStrings.StringTable.GetString(503614)) Then
                            pictureHeight = CSng(Val(Validation.ExcelHelper.FindLastMatch(tagText, ResourceStrings.StringTable.GetString(503624), ResourceStrings.StringTable.GetString(503614), 1)))
                        End If
                        If tagText.Contains(ResourceStrings.StringTable.GetString(503614)) Then
                            ' Keeps only the text after the last closing marker, dropping two
                            ' further characters as well.
                            tagText = Right(tagText, Len(tagText) - InStrRev(tagText, ResourceStrings.StringTable.GetString(503614)) - 2)
                        End If
                    End If

                    orderNumber = 1
                    ' An optional order suffix follows the marker; Val reads the number and the
                    ' tag is cut before the marker. For example, a suffix of 3 gives orderNumber
                    ' 3, while a missing suffix or one that is zero, negative or non-numeric
                    ' leaves 1.
                    If InStr(tagText, ResourceStrings.StringTable.GetString(17328)) > 0 Then
                        orderNumber = CInt(Val(Right(tagText, Len(tagText) - InStr(tagText, ResourceStrings.StringTable.GetString(17328)))))
                        tagText = Left(tagText, InStr(tagText, ResourceStrings.StringTable.GetString(17328)) - 1)
                    End If
                    If orderNumber <= 0 Then orderNumber = 1

                    ' Each of these four Mid assignments overwrites only the first occurrence of
                    ' an alternative character with its canonical form. This lets the separator
                    ' and quote checks below work on one spelling.
                    If InStr(tagText, ResourceStrings.StringTable.GetString(503632)) > 0 Then
                        Mid(tagText, InStr(tagText, ResourceStrings.StringTable.GetString(503632)), 1) = ResourceStrings.StringTable.GetString(21076)
                    End If
                    If InStr(tagText, ResourceStrings.StringTable.GetString(503638)) > 0 Then
                        Mid(tagText, InStr(tagText, ResourceStrings.StringTable.GetString(503638)), 1) = ResourceStrings.StringTable.GetString(21076)
                    End If
                    If InStr(tagText, ResourceStrings.StringTable.GetString(56178)) > 0 Then
                        Mid(tagText, InStr(tagText, ResourceStrings.StringTable.GetString(56178)), 1) = ResourceStrings.StringTable.GetString(50220)
                    End If
                    If InStr(tagText, ResourceStrings.StringTable.GetString(56172)) > 0 Then
                        Mid(tagText, InStr(tagText, ResourceStrings.StringTable.GetString(56172)), 1) = ResourceStrings.StringTable.GetString(8970)
                    End If
                    If InStr(tagText, ResourceStrings.StringTable.GetString(43570)) > 0 Or InStr(tagText, ResourceStrings.StringTable.GetString(21486)) < 0 Then
                        invalidTag = True
                    End If

                    ' Sheet-qualified tags are rejected when SheetTemp is set. Otherwise, the
                    ' sheet name has one wrapping character trimmed from each end, and the name is
                    ' compared against every worksheet through late-bound property 8238.
                    If InStr(tagText, ResourceStrings.StringTable.GetString(50220)) > 0 And Not invalidTag Then
                        If SheetTemp <> "" Then
                            invalidTag = True
                        Else
                            '检查工作表是否存在
                            lookupText = Left(tagText, InStr(tagText, ResourceStrings.StringTable.GetString(50220)) - 1)
                            If Left(lookupText, 1) = ResourceStrings.StringTable.GetString(21076) Then lookupText = Right(lookupText, Len(lookupText) - 1)
                            If Right(lookupText, 1) = ResourceStrings.StringTable.GetString(21076) Then lookupText = Left(lookupText, Len(lookupText) - 1)
                            sheetFound = False
                            sheetCount = WD2.Worksheets.Count
                            For sheetIndex = 1 To sheetCount
                                If CallByName(WD2.Worksheets(sheetIndex), ResourceStrings.StringTable.GetString(8238), CallType.Get) = lookupText Then
                                    sheetFound = True
                                    Exit For
                                End If
                            Next
                            If Not sheetFound Then invalidTag = True
                        End If
                    End If
                    If InStr(tagText, ResourceStrings.StringTable.GetString(8970)) > 0 And Not invalidTag Then
                        invalidTag = True
                    End If

                    ' The address part, plus SheetTemp when no sheet is named, must resolve
                    ' through GetRangeAddress against the workbook. An empty result marks the tag
                    ' invalid.
                    If Not invalidTag Then
                        If InStr(tagText, ResourceStrings.StringTable.GetString(50220)) > 0 Then
                            lookupText = Right(tagText, Len(tagText) - InStr(tagText, ResourceStrings.StringTable.GetString(50220)))
                        Else
                            lookupText = tagText
                            If SheetTemp <> "" Then lookupText = lookupText & SheetTemp
                        End If
                        If GetRangeAddress(WD2, lookupText) = "" Then invalidTag = True
                    End If

                    ' SheetTemp supplies the rest of the address, so a tag used with it must
                    ' contain no digit at all.
                    If SheetTemp <> "" Then
                        digitText = tagText
                        For charIndex = 0 To digitText.Length - 1
                            If IsNumeric(CStr(digitText.Chars(charIndex))) Then
                                invalidTag = True
                                Exit For
                            End If
                        Next
                    End If

                    ' Invalid tags stay in the document, highlighted red, so they can be found
                    ' afterwards.
                    If invalidTag Then
                        WD.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdRed
                    Else
                        If InStr(tagText, ResourceStrings.StringTable.GetString(50220)) > 0 Then
                            sheetName = Left(tagText, InStr(tagText, ResourceStrings.StringTable.GetString(50220)) - 1)
                            If Left(sheetName, 1) = ResourceStrings.StringTable.GetString(21076) Then sheetName = Right(sheetName, Len(sheetName) - 1)
                            If Right(sheetName, 1) = ResourceStrings.StringTable.GetString(21076) Then sheetName = Left(sheetName, Len(sheetName) - 1)
                            cellAddress = Right(tagText, Len(tagText) - InStr(tagText, ResourceStrings.StringTable.GetString(50220)))
                        Else
                            ' Unqualified tags read from the workbook's active sheet, not from a
                            ' sheet named in the tag.
                            sheetName = CStr(CallByName(WD2.ActiveSheet, ResourceStrings.StringTable.GetString(8238), CallType.Get))
                            cellAddress = tagText
                            If SheetTemp <> "" Then
                                ' In SheetTemp mode, tags numbered above BeginOrder are deleted.
                                ' Tags whose number differs from BeginWorksheet are skipped but
                                ' kept. For example, with BeginOrder 2 and BeginWorksheet 2, tag 3
                                ' is deleted, tag 1 is left and tag 2 is filled.
                                If orderNumber > BeginOrder Then
                                    WD.Selection.Text = ""
                                    WD.Selection.MoveRight()
                                    Continue Do
                                End If
                                If orderNumber <> BeginWorksheet Then
                                    WD.Selection.MoveRight()
                                    Continue Do
                                End If
                                cellAddress = cellAddress & SheetTemp
                            End If
                        End If

                        rng = CType(WD2.Sheets(sheetName), Excel.Worksheet).Range(cellAddress)
                        lookupText = CStr(rng.Value)
                        ' The value is used only when its text occurs inside entry 503644 and
                        ' IsCellValueEmpty reports it non-empty. Otherwise the tag text is turned
                        ' red and left.
                        If InStr(ResourceStrings.StringTable.GetString(503644), lookupText) > 0 And Not Validation.ExcelHelper.IsCellValueEmpty(rng.Value) Then
                            numberFormat = CStr(rng.NumberFormatLocal)
                            ' Each group of local number-format strings is mapped to one format
                            ' string that Format applies to the raw value. Formats not listed fall
                            ' back to the plain string form.
                            Select Case numberFormat
                                Case ResourceStrings.StringTable.GetString(78058), ResourceStrings.StringTable.GetString(38856), ResourceStrings.StringTable.GetString(504098), ResourceStrings.StringTable.GetString(504270), ResourceStrings.StringTable.GetString(504370)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(38856))
                                Case ResourceStrings.StringTable.GetString(503988), ResourceStrings.StringTable.GetString(504006), ResourceStrings.StringTable.GetString(503968)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(504006))
                                Case ResourceStrings.StringTable.GetString(504246), ResourceStrings.StringTable.GetString(504220), ResourceStrings.StringTable.GetString(504192)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(504246))
                                Case ResourceStrings.StringTable.GetString(504502), ResourceStrings.StringTable.GetString(170630)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(504686))
                                Case ResourceStrings.StringTable.GetString(503836), ResourceStrings.StringTable.GetString(503846), ResourceStrings.StringTable.GetString(21820)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(21820))
                                Case ResourceStrings.StringTable.GetString(504476)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(504668))
                                Case ResourceStrings.StringTable.GetString(504146), ResourceStrings.StringTable.GetString(504170), ResourceStrings.StringTable.GetString(504120)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(504170))
                                Case ResourceStrings.StringTable.GetString(503920), ResourceStrings.StringTable.GetString(503938), ResourceStrings.StringTable.GetString(503954)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(503954))
                                Case ResourceStrings.StringTable.GetString(504080), ResourceStrings.StringTable.GetString(504060), ResourceStrings.StringTable.GetString(504038)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(504080))
                                Case ResourceStrings.StringTable.GetString(86008), ResourceStrings.StringTable.GetString(109288), ResourceStrings.StringTable.GetString(504022)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(86008))
                                Case ResourceStrings.StringTable.GetString(503880), ResourceStrings.StringTable.GetString(503854), ResourceStrings.StringTable.GetString(503868)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(503880))
                                Case ResourceStrings.StringTable.GetString(503818)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(503818))
                                Case ResourceStrings.StringTable.GetString(85996), ResourceStrings.StringTable.GetString(503890), ResourceStrings.StringTable.GetString(503906)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(85996))
                                Case ResourceStrings.StringTable.GetString(503802)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(503802))
                                Case ResourceStrings.StringTable.GetString(503790)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(503790))
                                Case ResourceStrings.StringTable.GetString(86030)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(86030))
                                Case ResourceStrings.StringTable.GetString(86022)
                                    cellValue = Format(rng.Value, ResourceStrings.StringTable.GetString(86022))
                                ' For these two formats, the value is spelled out with
                                ' ConvertDateToText only when the cell text equals entry 259914.
                                ' Otherwise the plain text is used.
                                Case ResourceStrings.StringTable.GetString(504536), ResourceStrings.StringTable.GetString(504604)
                                    '日期
                                    If lookupText = ResourceStrings.StringTable.GetString(259914) Then
                                        dateValue = CDate(rng.Value)
                                        cellValue = ConvertDateToText(dateValue)
                                    Else
                                        cellValue = CStr(rng.Value)
                                    End If
                                Case Else
                                    cellValue = CStr(rng.Value)
                            End Select
                            ' This check runs after the Select, so a match puts the raw cell value
                            ' back in place of any formatting above.
                            If lookupText = ResourceStrings.StringTable.GetString(10292) Then
                                cellValue = rng.Value
                            End If

                            If boxedText Then
                                带框文本(WD, CStr(cellValue))
                            ElseIf isPicture Then
                                ' A picture path without the separator character is treated as
                                ' relative to the workbook's folder. The separator is appended to
                                ' the folder first when it is missing. An unsaved workbook has an
                                ' empty Path, which leaves the cell text unchanged.
                                folderPath = WD2.Path
                                picturePath = ""
                                If folderPath <> "" Then
                                    If Right(folderPath, 1) <> ResourceStrings.StringTable.GetString(400) Then
                                        folderPath = folderPath & ResourceStrings.StringTable.GetString(400)
                                    End If
                                End If
                                picturePath = Trim(CStr(cellValue))
                                If Not picturePath.Contains(ResourceStrings.StringTable.GetString(400)) Then
                                    picturePath = folderPath & picturePath
                                End If
                                If File.Exists(picturePath) Then
                                    ' The page position is read before the insert, while the
                                    ' selection still sits on the tag. It is used afterwards to
                                    ' place a floating picture.
                                    horizontalPosition = CInt(WD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                                    verticalPosition = CInt(WD.Selection.Information(Word.WdInformation.wdVerticalPositionRelativeToPage))
                                    inlinePicture = WD.Selection.InlineShapes.AddPicture(picturePath)
                                    ' The ratio is height over width, taken before any resizing,
                                    ' and is 0 for a zero-width image so no division happens.
                                    aspectRatio = CSng(IIf(inlinePicture.Width > 0, inlinePicture.Height / inlinePicture.Width, 0))
                                    pictureInserted = True
                                    ' Given both sizes, the aspect lock is released and each is
                                    ' set exactly. Given one size, the other is derived from the
                                    ' ratio: width 4 cm with ratio 0.75 gives height 3 cm. Sizing
                                    ' errors are swallowed, so the picture keeps whatever size it
                                    ' reached.
                                    If pictureWidth > 0 Or pictureHeight > 0 Then
                                        If pictureWidth > 0 And pictureHeight > 0 Then
                                            inlinePicture.LockAspectRatio = MsoTriState.msoFalse
                                        Else
                                            inlinePicture.LockAspectRatio = MsoTriState.msoTrue
                                        End If
                                        If pictureWidth > 0 Then
                                            Try
                                                inlinePicture.Width = WD.CentimetersToPoints(pictureWidth)
                                                If pictureHeight = 0 Then
                                                    If aspectRatio > 0 Then
                                                        inlinePicture.Height = WD.CentimetersToPoints(pictureWidth * aspectRatio)
                                                    End If
                                                End If
                                            Catch ex As Exception
                                            End Try
                                        End If
                                        If pictureHeight > 0 Then
                                            Try
                                                inlinePicture.Height = WD.CentimetersToPoints(pictureHeight)
                                                If pictureWidth = 0 AndAlso aspectRatio > 0 Then
                                                    inlinePicture.Width = WD.CentimetersToPoints(pictureHeight / aspectRatio)
                                                End If
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    End If
                                    ' The inline picture is converted to a shape with no wrapping.
                                    ' It is then centred horizontally on the tag position, shifted
                                    ' 20 points right, and placed above it by its height plus 10
                                    ' points.
                                    If RichANDSmart Then
                                        floatingPicture = inlinePicture.ConvertToShape()
                                        floatingPicture.WrapFormat.Type = Word.WdWrapType.wdWrapNone
                                        floatingPicture.Left = horizontalPosition - floatingPicture.Width / 2 + 20
                                        floatingPicture.Top = verticalPosition - floatingPicture.Height - 10
                                    End If
                                Else
                                    ' A missing file either writes the message entry, followed by
                                    ' the path when there is one, or clears the tag when
                                    ' TextANDPic is set. In both cases the text is turned red.
                                    WD.Selection.Text = CStr(IIf(Not TextANDPic, ResourceStrings.StringTable.GetString(504708) & IIf(picturePath <> "", ResourceStrings.StringTable.GetString(8970) & picturePath, ""), ""))
                                    WD.Selection.Font.Color = Word.WdColor.wdColorRed
                                End If
                            Else
                                WD.Selection.Text = CStr(cellValue)
                            End If
                        Else
                            WD.Selection.Font.Color = Word.WdColor.wdColorRed
                        End If
                    End If

                    ' The selection is collapsed to the right past the processed or rejected tag
                    ' so the next Execute continues after it. This step is skipped when a picture
                    ' was inserted.
                    If Not pictureInserted Then
                        WD.Selection.MoveRight()
                    End If
                Loop
                ' Returns the cursor to the document start once all tags are done. An exception
                ' ends the loop early, leaving any later tags untouched.
                WD.Selection.HomeKey(Unit:=Word.WdUnits.wdStory)
                finder = Nothing
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        ''' <summary>
        ''' Expands the text by placing separator entry 7406 after every character that is not
        ''' already that separator. The result replaces the current selection. Each non-separator
        ''' character is then drawn with the default border style at 200% scaling, while separators
        ''' get no border and 100% scaling. Empty input does nothing.
        ''' </summary>
        Private Sub 带框文本(ByRef WD1 As Word.Application, StrTemp As String)
            Dim a As Integer, B As Integer
            Try
                If StrTemp = "" Then Exit Sub
                a = 1
                B = Len(StrTemp)
                ' B grows with each insertion, and a skips over the separator just inserted. So
                ' "AB" becomes A, separator, B, separator, and each original character is visited
                ' once.
                Do While a <= B
                    If Mid(StrTemp, a, 1) <> ResourceStrings.StringTable.GetString(7406) Then
                        StrTemp = Left(StrTemp, a) & ResourceStrings.StringTable.GetString(7406) & Right(StrTemp, B - a)
                        B = B + 1
                        a = a + 1
                    End If
                    a = a + 1
                Loop
                ' Trim drops leading and trailing spaces, so the length is recomputed before the
                ' formatting loop.
                StrTemp = Trim(StrTemp)
                B = Len(StrTemp)
                With WD1
                    .Selection.Text = StrTemp
                    .Selection.Font.Borders(1).LineStyle = Word.WdLineStyle.wdLineStyleNone
                    ' Collapses to the start of the inserted text so the loop can format it one
                    ' character at a time from the left.
                    .Selection.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)
                    For a = 1 To B
                        ' Extends over one character, styles it, and then collapses past it. This
                        ' leaves the selection positioned on the next character.
                        .Selection.MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=1, Extend:=Word.WdMovementType.wdExtend)
                        If .Selection.Text = ResourceStrings.StringTable.GetString(7406) Then
                            .Selection.Font.Borders(1).LineStyle = Word.WdLineStyle.wdLineStyleNone
                            .Selection.Font.Scaling = 100
                        Else
                            .Selection.Font.Borders(1).LineStyle = .Options.DefaultBorderLineStyle
                            .Selection.Font.Scaling = 200
                        End If
                        .Selection.MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=1)
                    Next
                    ' The border is cleared at the end so anything typed after the inserted text
                    ' does not inherit it.
                    .Selection.Font.Borders(1).LineStyle = Word.WdLineStyle.wdLineStyleNone
                End With
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        ''' <summary>
        ''' Spells a date using characters from the digit table in entry 504726. Digit d maps to the
        ''' table's character at position d+1. The pieces are joined as year, separator, month,
        ''' separator, day, suffix. On any exception it returns the empty string it started with.
        ''' </summary>
        Private Function ConvertDateToText(ByRef dateValue As Date) As String
            Dim resultText As String = ""
            Dim digits As String
            Dim yearText As String
            Dim yearLength As Integer
            Dim index As Integer
            Dim digit As String
            Dim converted As String
            Dim monthText As String
            Dim dayText As String
            Dim dayNumber As Integer
            Try
                digits = ResourceStrings.StringTable.GetString(504726)
                yearText = CStr(Year(dateValue))
                yearLength = Len(yearText)
                ' Each year digit is replaced in place. For 2024, the table's characters 3, 1, 3
                ' and 5 are used.
                For index = 1 To yearLength
                    digit = Mid(yearText, index, 1)
                    converted = yearText
                    Mid(converted, index, 1) = Mid(digits, CInt(CDbl(digit) + 1), 1)
                    yearText = converted
                Next

                ' Months 1 to 9 use the digit character alone. Months 10 to 12 take entry 64462
                ' followed by the character for the last digit. When the result ends with entry
                ' 100980, only its first character is kept.
                monthText = Right(CStr(Month(dateValue)), 1)
                If Month(dateValue) >= 10 Then
                    monthText = ResourceStrings.StringTable.GetString(64462) & Mid(digits, CInt(CDbl(monthText) + 1), 1)
                Else
                    monthText = Mid(digits, CInt(CDbl(monthText) + 1), 1)
                End If
                If Right(monthText, 1) = ResourceStrings.StringTable.GetString(100980) Then
                    monthText = Left(monthText, 1)
                End If

                dayText = CStr(DateAndTime.Day(dateValue))
                dayNumber = DateAndTime.Day(dateValue)
                ' Days 1 to 9 use one digit character, and 10, 20, 30 and 31 use fixed entries.
                ' Days 11 to 19 are entry 64462 plus the units character. Days 21 to 29 are the
                ' tens character, the entry, and then the units character, so day 25 uses table
                ' positions 3 and 6 around it.
                If dayNumber >= 1 And dayNumber <= 9 Then
                    dayText = Mid(digits, CInt(CDbl(dayText) + 1), 1)
                ElseIf dayNumber = 10 Then
                    dayText = ResourceStrings.StringTable.GetString(64462)
                ElseIf dayNumber >= 11 And dayNumber <= 19 Then
                    dayText = ResourceStrings.StringTable.GetString(64462) & Mid(digits, CInt(Val(Right(dayText, 1)) + 1), 1)
                ElseIf dayNumber = 20 Then
                    dayText = ResourceStrings.StringTable.GetString(504750)
                ElseIf dayNumber >= 21 And dayNumber <= 29 Then
                    dayText = Mid(digits, CInt(Val(Left(dayText, 1)) + 1), 1) & ResourceStrings.StringTable.GetString(64462) & Mid(digits, CInt(Val(Right(dayText, 1)) + 1), 1)
                ElseIf dayNumber = 30 Then
                    dayText = ResourceStrings.StringTable.GetString(504758)
                ElseIf dayNumber = 31 Then
                    dayText = ResourceStrings.StringTable.GetString(504766)
                End If

                resultText = yearText & ResourceStrings.StringTable.GetString(79684) & monthText & ResourceStrings.StringTable.GetString(79690) & dayText & ResourceStrings.StringTable.GetString(85676)
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
            Return resultText
        End Function
    End Module
End Namespace
