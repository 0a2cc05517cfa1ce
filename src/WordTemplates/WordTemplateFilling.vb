' Fills a Word template from an Excel workbook. 填写Word文档 runs a wildcard Find through the Word
' selection and parses each matched field into optional border and picture flags, an index, an
' optional sheet name and a cell address or name. It checks the field against the workbook, then
' replaces it with the formatted cell value, with boxed characters from 带框文本, or with an inline
' picture. Invalid fields are highlighted or coloured red where they stand. 公式转计算过程 separately
' walks a formula string and replaces each reference with its cell value, and 日期转中文 renders dates
' for one number-format branch.
Imports System.IO
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Word
Namespace WordTemplates
Partial Module Word模板填充


    ''' <summary>
    ''' Scratch holding the number format read from the most recently inspected cell. Only 公式转计算过程
    ''' reads and writes it, and each use overwrites it first.
    ''' </summary>
    Private S1_沙 As String = ""

    ''' <summary>
    ''' Scans the formula one character at a time, treating characters that match the listed tokens
    ''' as separators. Each run of other characters is a reference, which is looked up and emitted
    ''' followed by its separator. The text after the last separator is not emitted; the active
    ''' cell's formatted value ends the result instead. The ByRef argument is never written.
    ''' </summary>
    Public Function 公式转计算过程(ByRef 公式文本 As String) As String
        Dim 结果 As String, 起点 As Integer, 前为运算符 As Boolean, 字符 As String, 引用 As String
        Dim 区域 As Object, 单元格 As Microsoft.Office.Interop.Excel.Range, 叹号位置 As Integer
        Dim i As Integer, 终点 As Integer

        i = 1
        结果 = ""
        字符 = ""
        前为运算符 = False
        起点 = 0
        ' 起点 marks where the current reference starts. It is set to the first character after a
        ' run of separators, or to 1 when the text begins with a non-separator.
        Do While i <= Len(公式文本)
            字符 = Mid(公式文本, i, 1)
            ' Inside a separator run, further separators are copied through unchanged. The first
            ' other character ends the run and starts a new reference at i.
            If 前为运算符 Then
                If 字符 = "希望" Or 字符 = "保证" Or 字符 = "尊敬" Or 字符 = "一事" Or 字符 = "特此" Or 字符 = "我们" Or 字符 = "有限" Then
                    结果 = 结果 & 字符
                Else
                    前为运算符 = False
                    起点 = i
                End If
            Else
                ' A separator closes the reference spanning 起点 to i-1. Example: with 起点=1 and a
                ' separator at i=3, 终点=2 and Right(Left(text,2),2) gives characters 1 and 2.
                If 字符 = "希望" Or 字符 = "保证" Or 字符 = "尊敬" Or 字符 = "一事" Or 字符 = "特此" Or 字符 = "我们" Or 字符 = "有限" Then
                    前为运算符 = True
                    终点 = i - 1
                    引用 = Right(Left(公式文本, 终点), 终点 - 起点 + 1)
                    ' Empty and numeric references pass through as written; only other text is
                    ' looked up in Excel.
                    If 引用 <> "" And Not IsNumeric(引用) Then
                        叹号位置 = InStr(1, 引用, "")
                        ' When the separator search finds a position, the text before it names a
                        ' sheet and the rest is the range on that sheet. Otherwise the address is
                        ' resolved through Application.Range.
                        If 叹号位置 > 0 Then
                            区域 = Globals.ThisAddIn.Application.Sheets(Left(引用, 叹号位置 - 1)).Range(Right(引用, Len(引用) - 叹号位置))
                            S1_沙 = CStr(区域.NumberFormat)
                            ' The first eight characters of the cell's number format decide
                            ' whether the raw value or a formatted value is used.
                            If Left(S1_沙, 8) <> "" Then
                                引用 = CStr(区域.Value)
                            Else
                                S1_沙 = ""
                                引用 = Format(区域.Value, S1_沙)
                            End If
                            区域 = Nothing
                        Else
                            单元格 = Globals.ThisAddIn.Application.Range(引用)
                            S1_沙 = CStr(单元格.NumberFormat)
                            If Left(S1_沙, 8) = "" Then
                                S1_沙 = ""
                                引用 = Format(单元格.Value, S1_沙)
                            Else
                                引用 = CStr(单元格.Value)
                            End If
                            单元格 = Nothing
                        End If
                    End If
                    结果 = 结果 & 引用 & 字符
                ElseIf i = 1 Then
                    起点 = 1
                End If
            End If
            i = i + 1
        Loop

        ' The active cell's number format is trimmed, with one trailing character removed when it
        ' matches, and then formats the value that closes the result.
        S1_沙 = CStr(Globals.ThisAddIn.Application.ActiveCell.NumberFormat)
        If Right(Trim(S1_沙), 1) = "" Then
            S1_沙 = Left(Trim(S1_沙), Len(Trim(S1_沙)) - 1)
        End If
        Return 结果 & Format(Globals.ThisAddIn.Application.ActiveCell.Value, S1_沙)

    End Function

    ''' <summary>
    ''' Fills fields through WD1's Selection. Find stops at the end without wrapping, so the
    ''' selection must start before the fields to process. With a nonempty 后缀, fields without a
    ''' sheet fill only when their index equals 当前序号, and the suffix is appended to their address.
    ''' Fields with other indices stay for another call, and fields above 最大序号 are erased.
    ''' </summary>
    Public Sub 填写Word文档(ByRef WD1 As Microsoft.Office.Interop.Word.Application, ByRef 文档 As Microsoft.Office.Interop.Word.Document, ByRef 工作簿 As Microsoft.Office.Interop.Excel.Workbook, Optional 后缀 As String = "", Optional 当前序号 As Integer = 1, Optional 最大序号 As Integer = 1)
        Dim 表序号 As Integer, 域文本 As String, 名称 As String, 值 As Object, 格式 As String
        Dim 出错 As Boolean, 找到工作表 As Boolean, 表名 As String, 地址 As String
        Dim 地址文本 As String, 位置 As Integer, 路径 As String, 图片文件 As String
        Dim 图片 As Microsoft.Office.Interop.Word.InlineShape, 单元格 As Microsoft.Office.Interop.Excel.Range
        Dim 带框 As Boolean, 插图 As Boolean, 已插图 As Boolean, 图片宽度 As Single, 序号 As Integer
        Dim 查找 As Microsoft.Office.Interop.Word.Find

        带框 = False
        插图 = False
        已插图 = False
        图片宽度 = 0
        序号 = 1
        查找 = WD1.Selection.Find
        查找.ClearFormatting()
        查找.Text = ""
        查找.MatchWildcards = True
        查找.Wrap = WdFindWrap.wdFindStop

        ' Each successful Execute selects the next match. Every path below moves the selection
        ' past the field so that the next search resumes after it.
        Do While 查找.Execute()
            已插图 = False
            出错 = False
            带框 = False
            插图 = False
            域文本 = WD1.Selection.Text
            域文本 = Mid(域文本, 2, Len(域文本) - 2)
            ' A four-character prefix switches the value to boxed-character output and is
            ' stripped.
            If Left(域文本, 4) = "" Then
                带框 = True
                域文本 = Right(域文本, Len(域文本) - 4)
            End If
            ' A two-character prefix marks a picture field, and an optional second two-character
            ' marker is also skipped. If a width marker follows, Val of the text before it is the
            ' width in centimetres, and the text is cut two characters past the marker.
            If Left(域文本, 2) = "" Then
                插图 = True
                域文本 = Right(域文本, Len(域文本) - 2)
                If Left(域文本, 2) = "" Then
                    域文本 = Right(域文本, Len(域文本) - 2)
                End If
                If InStr(域文本, "") > 0 Then
                    图片宽度 = Val(Left(域文本, InStr(域文本, "") - 1))
                    域文本 = Right(域文本, Len(域文本) - InStr(域文本, "") - 2)
                End If
            End If

            序号 = 1
            ' The number after the index marker becomes 序号. Val of non-numeric text is 0, which
            ' the next check turns into 1.
            If InStr(域文本, "") > 0 Then
                序号 = CInt(Val(Right(域文本, Len(域文本) - InStr(域文本, ""))))
                域文本 = Left(域文本, InStr(域文本, "") - 1)
            End If
            If 序号 <= 0 Then
                序号 = 1
            End If

            ' Each of these four checks overwrites only the first occurrence of one character in
            ' place; later occurrences stay.
            If InStr(域文本, "") > 0 Then
                Mid(域文本, InStr(域文本, ""), 1) = ""
            End If
            If InStr(域文本, "") > 0 Then
                Mid(域文本, InStr(域文本, ""), 1) = ""
            End If
            If InStr(域文本, "") > 0 Then
                Mid(域文本, InStr(域文本, ""), 1) = ""
            End If
            If InStr(域文本, "") > 0 Then
                Mid(域文本, InStr(域文本, ""), 1) = ""
            End If

            ' Any field containing this character is rejected.
            If InStr(域文本, "") > 0 Or InStr(域文本, "") < 0 Then
                出错 = True
            End If

            ' A sheet-qualified field is allowed only when there is no suffix. The sheet name,
            ' with one leading and one trailing marker character trimmed, must match a worksheet
            ' name exactly.
            If InStr(域文本, "") > 0 And Not 出错 Then
                If 后缀 = "" Then
                    名称 = Left(域文本, InStr(域文本, "") - 1)
                    If Left(名称, 1) = "" Then
                        名称 = Right(名称, Len(名称) - 1)
                    End If
                    If Right(名称, 1) = "" Then
                        名称 = Left(名称, Len(名称) - 1)
                    End If
                    找到工作表 = False
                    For 表序号 = 1 To 工作簿.Worksheets.Count
                        If 工作簿.Worksheets(表序号).Name = 名称 Then
                            找到工作表 = True
                            Exit For
                        End If
                    Next
                    If Not 找到工作表 Then
                        出错 = True
                    End If
                Else
                    出错 = True
                End If
            End If

            If InStr(域文本, "") > 0 And Not 出错 Then
                出错 = True
            End If

            ' The part after the sheet separator, or the whole field plus any suffix, must resolve
            ' through 取名称引用, and an empty result marks an error.
            If Not 出错 Then
                If InStr(域文本, "") > 0 Then
                    名称 = Right(域文本, Len(域文本) - InStr(域文本, ""))
                Else
                    名称 = 域文本
                    If 后缀 <> "" Then
                        名称 = 名称 & 后缀
                    End If
                End If
                If 取名称引用(工作簿, 名称) = "" Then
                    出错 = True
                End If
            End If

            ' With a suffix, any digit left in the field text is an error. The address is built as
            ' field text plus suffix, so field B with suffix 5 addresses B5.
            If 后缀 <> "" Then
                地址文本 = 域文本
                位置 = 0
                Do While 位置 < 地址文本.Length
                    If IsNumeric(CStr(地址文本.Chars(位置))) Then
                        出错 = True
                        Exit Do
                    End If
                    位置 = 位置 + 1
                Loop
            End If

            ' Invalid fields keep their text and get a red highlight.
            If 出错 Then
                WD1.Selection.Range.HighlightColorIndex = WdColorIndex.wdRed
            Else
                If InStr(域文本, "") > 0 Then
                    表名 = Left(域文本, InStr(域文本, "") - 1)
                    If Left(表名, 1) = "" Then
                        表名 = Right(表名, Len(表名) - 1)
                    End If
                    If Right(表名, 1) = "" Then
                        表名 = Left(表名, Len(表名) - 1)
                    End If
                    地址 = Right(域文本, Len(域文本) - InStr(域文本, ""))
                Else
                    表名 = CStr(工作簿.ActiveSheet.Name)
                    地址 = 域文本
                    ' Example with 最大序号=3 and 当前序号=2: a field with index 5 is erased, a field with
                    ' index 1 is skipped untouched, and a field with index 2 is filled with the
                    ' suffix appended.
                    If 后缀 <> "" Then
                        If 序号 > 最大序号 Then
                            WD1.Selection.Text = ""
                            WD1.Selection.MoveRight()
                            Continue Do
                        ElseIf 序号 <> 当前序号 Then
                            WD1.Selection.MoveRight()
                            Continue Do
                        End If
                        地址 = 地址 & 后缀
                    End If
                End If

                单元格 = CType(工作簿.Sheets(表名), Microsoft.Office.Interop.Excel.Worksheet).Range(地址)
                名称 = TypeName(单元格.Value)
                ' Only values whose type name appears in the listed string are written, and Excel
                ' error values are excluded. Other fields keep their text in red.
                If InStr("", 名称) > 0 And Not IsError(单元格.Value) Then
                    格式 = CStr(单元格.NumberFormatLocal)
                    ' The local number format selects a Format pattern, and unlisted formats fall
                    ' back to the plain string. One pair of formats uses 日期转中文 unless the type
                    ' name matches the excluded one.
                    Select Case 格式
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case "", ""
                            If 名称 <> "" Then
                                值 = CStr(单元格.Value)
                            Else
                                值 = 日期转中文(CDate(单元格.Value))
                            End If
                        Case ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case "", ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case ""
                            值 = Format(单元格.Value, "")
                        Case ""
                            值 = Format(单元格.Value, "")
                        Case ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case "", "", ""
                            值 = Format(单元格.Value, "")
                        Case ""
                            值 = Format(单元格.Value, "")
                        Case ""
                            值 = Format(单元格.Value, "")
                        Case Else
                            值 = CStr(单元格.Value)
                    End Select

                    ' For this type name, the raw cell value overrides the formatted text.
                    If 名称 = "" Then
                        值 = 单元格.Value
                    End If

                    If 带框 Then
                        带框文本(WD1, CStr(值))
                    ElseIf 插图 Then
                        路径 = 工作簿.Path
                        图片文件 = ""
                        ' A picture name without the path marker is resolved against the
                        ' workbook's folder, and a separator is added when the path lacks one. An
                        ' unsaved workbook has an empty Path, so the name stays unchanged.
                        If 路径 <> "" Then
                            If Right(路径, 1) <> "" Then
                                路径 = 路径 & ""
                            End If
                        End If
                        图片文件 = Trim(CStr(值))
                        If Not 图片文件.Contains("") Then
                            图片文件 = 路径 & 图片文件
                        End If
                        ' AddPicture replaces the selection. With a width given, the aspect ratio
                        ' is locked so the height scales with it. A missing file is replaced by
                        ' red message text that includes the name if there is one.
                        If File.Exists(图片文件) Then
                            图片 = WD1.Selection.InlineShapes.AddPicture(图片文件)
                            已插图 = True
                            If 图片宽度 > 0 Then
                                图片.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue
                                图片.Width = WD1.CentimetersToPoints(图片宽度)
                            End If
                        Else
                            WD1.Selection.Text = "" & IIf(图片文件 <> "", "" & 图片文件, "")
                            WD1.Selection.Font.Color = WdColor.wdColorRed
                        End If
                    Else
                        WD1.Selection.Text = CStr(值)
                    End If
                Else
                    WD1.Selection.Font.Color = WdColor.wdColorRed
                End If
            End If

            ' Moving right is skipped after a picture insert; every other outcome steps past the
            ' field.
            If Not 已插图 Then
                WD1.Selection.MoveRight()
            End If
        Loop

        ' The selection returns to the start of the document, leaving it ready for another Find
        ' pass.
        WD1.Selection.HomeKey(Unit:=WdUnits.wdStory)
        查找 = Nothing

    End Sub

    ''' <summary>
    ''' Writes StrTemp over the selection as boxed characters. An "x" is inserted after every
    ''' character that is not already "x". Each other character then gets the default border at 200%
    ''' scaling, while each "x" gets no border at 100%. Example: "12" becomes "1x2x". Empty input
    ''' leaves the document unchanged.
    ''' </summary>
    Private Function 带框文本(ByRef WD1 As Microsoft.Office.Interop.Word.Application, ByVal StrTemp As String)


        Dim 虚0 As Microsoft.Office.Interop.Word.Application, i1 As Integer

        Dim 文本长度 As Integer '判断文本是几位数

        If StrTemp <> "" Then
            i1 = 1
            文本长度 = Len(StrTemp)
            Do While i1 <= 文本长度
                ' Existing "x" characters are passed over. After an insert, the two increments
                ' step over the character and the new "x".
                If Mid(StrTemp, i1, 1) <> "x" Then
                    StrTemp = Left(StrTemp, i1) & "x" & Right(StrTemp, 文本长度 - i1)
                    文本长度 = 文本长度 + 1
                    i1 = i1 + 1
                End If
                i1 = i1 + 1
            Loop

            StrTemp = Trim(StrTemp)
            文本长度 = Len(StrTemp)
            虚0 = WD1
            虚0.Selection.Text = StrTemp
            虚0.Selection.Font.Borders(1).LineStyle = WdLineStyle.wdLineStyleNone
            虚0.Selection.MoveLeft(Unit:=WdUnits.wdCharacter, Count:=1)
            ' The selection is collapsed at the start of the text. Each character is then extended
            ' over, styled and collapsed past, so the loop ends just after the text.
            For i1 = 1 To 文本长度
                虚0.Selection.MoveRight(Unit:=WdUnits.wdCharacter, Count:=1, Extend:=WdMovementType.wdExtend)
                If 虚0.Selection.Text = "x" Then
                    虚0.Selection.Font.Borders(1).LineStyle = WdLineStyle.wdLineStyleNone
                    虚0.Selection.Font.Scaling = 100
                Else
                    虚0.Selection.Font.Borders(1).LineStyle = 虚0.Options.DefaultBorderLineStyle
                    虚0.Selection.Font.Scaling = 200
                End If
                虚0.Selection.MoveRight(Unit:=WdUnits.wdCharacter, Count:=1)
            Next
            虚0.Selection.Font.Borders(1).LineStyle = WdLineStyle.wdLineStyleNone
            虚0 = Nothing
        End If

    End Function

    ''' <summary>
    ''' Maps each digit to the character at position digit+1 in 数字表, then joins year, month and day
    ''' with literal separators. Months from 10 up get a prefix before the mapped units digit. A
    ''' final check may cut the month text to its first character.
    ''' </summary>
    Private Function 日期转中文(ByRef 日期 As Date) As String
        Dim 年文本, 月文本, 日文本, 单字
        Dim i As Integer
        Dim 数字表 As String

        数字表 = ""
        年文本 = CStr(Year(日期))
        For i = 1 To Len(年文本)
            单字 = Mid(年文本, i, 1)
            ' The Mid statement overwrites the digit in place. For example, digit 7 is replaced by
            ' table character 8.
            Mid(年文本, i, 1) = Mid(数字表, Val(单字) + 1, 1)
        Next

        月文本 = Right(CStr(Month(日期)), 1)
        If Month(日期) >= 10 Then
            月文本 = "" & Mid(数字表, Val(月文本) + 1, 1)
        Else
            月文本 = Mid(数字表, Val(月文本) + 1, 1)
        End If
        If Right(月文本, 1) = "" Then
            月文本 = Left(月文本, 1)
        End If

        日文本 = CStr(Day(日期))
        ' Days 1–9 use one mapped digit. Days 11–19 use a prefix plus the units digit. Days 21–29
        ' use the tens digit, an infix and the units digit, so day 23 uses table positions 3 and
        ' 4. Days 10, 20, 30 and 31 use fixed text.
        Select Case Day(日期)
            Case 1 To 9
                日文本 = Mid(数字表, Val(日文本) + 1, 1)
            Case 10
                日文本 = ""
            Case 11 To 19
                日文本 = "" & Mid(数字表, Val(Right(日文本, 1)) + 1, 1)
            Case 20
                日文本 = ""
            Case 21 To 29
                日文本 = Mid(数字表, Val(Left(日文本, 1)) + 1, 1) & "" & Mid(数字表, Val(Right(日文本, 1)) + 1, 1)
            Case 30
                日文本 = ""
            Case 31
                日文本 = ""
        End Select

        Return 年文本 & "" & 月文本 & "" & 日文本 & ""

    End Function

End Module
End Namespace
