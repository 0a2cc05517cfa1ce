' Helpers for an Excel add-in: cleaning text for use as a file name, choosing a worksheet name
' that does not clash with the sheets already in a workbook, cutting out text between delimiters,
' reusing an already-open form, choosing a font, and sizing grid controls for screen DPI. Each
' function catches its own exceptions and returns whatever value it holds at that point instead of
' throwing. Several of them report the failure through AddinGlobals.ReportError first.
' ReadSheetValues calls itself to recheck a name after adding a suffix. RestoreFormState uses
' AddinGlobals.FormHandles, keyed by trimmed form caption, to track which forms are open.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Namespace Validation
Partial Module ExcelHelper
    ''' <summary>
    ''' 去除文本首尾空格，并将文件名中不允许出现的字符替换掉
    ''' </summary>
    ''' <param name="sLink">原始本文</param>
    ''' <param name="Link">替换用的文本，默认为空</param>
    ''' <returns></returns>
    Public Function ReText(ByVal sLink As String, Optional ByVal Link As String = "") As String
        ' Rstr starts as the untrimmed input, so that input is what comes back if trimming or
        ' replacing throws.
        Dim Rstr As String = sLink
        Try
            Rstr = Trim(sLink)
            ' Every character that is invalid in a file name is replaced with Link. With the
            ' default empty Link those characters are removed, so on Windows "a/b" becomes "ab".
            Dim invalidChars As Char() = Path.GetInvalidFileNameChars()
            For i As Integer = 0 To invalidChars.Length - 1
                Dim s As Char = invalidChars(i)
                Rstr = Rstr.Replace(CStr(s), Link)
            Next
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return Rstr
    End Function

    ''' <summary>
    ''' 生成工作簿中不重复的工作表名
    ''' </summary>
    ''' <param name="uData">期望的工作表名</param>
    ''' <param name="ExWorkbook">工作簿</param>
    ''' <param name="uTabNmae">替换非法字符所用的文本</param>
    ''' <returns>返回可用的工作表名</returns>
    Public Function ReadSheetValues(ByVal uData As String, ByVal ExWorkbook As Microsoft.Office.Interop.Excel.Workbook, Optional ByVal uTabNmae As String = "") As String
        Dim uAllRow As String = ""
        Dim uCmp As String = ""
        Try
            If uData Is Nothing Then
                Return ""
            End If
            ' The text that is cleaned and returned is the result of ExpandRangeList, not uData
            ' itself.
            uAllRow = ExpandRangeList(uData)
            If uData = "" Then
                Return ""
            End If

            ' Each character of this resource string is replaced with uTabNmae wherever it appears
            ' in the name.
            Dim yRegText As String = ResourceStrings.StringTable.GetString(64836)
            For p As Integer = 0 To Len(yRegText) - 1
                Dim uZM As String = CStr(yRegText.Chars(p))
                uAllRow = uAllRow.Replace(uZM, uTabNmae)
            Next
            ' The name is cut to 31 characters, which is Excel's limit for sheet names.
            uAllRow = Left(uAllRow, 31)

            If ExWorkbook IsNot Nothing Then
                Dim rList As New List(Of String)
                Dim sWKName As String = ""
                Dim uHz As String = ""
                ' Excel interop collections are 1-based, so the loop runs from 1 to Count.
                Dim sheetCount As Integer = ExWorkbook.Sheets.Count
                For iIndex As Integer = 1 To sheetCount
                    ' Each sheet's property is read late-bound and then passed through two
                    ' replacements. The candidate gets the same replacements at the next step, so
                    ' both sides are compared in the same form.
                    sWKName = CStr(CallByName(ExWorkbook.Sheets(iIndex), ResourceStrings.StringTable.GetString(43576), CallType.Get))
                    sWKName = sWKName.Replace(ResourceStrings.StringTable.GetString(52428), CStr(GetText(7862)))
                    sWKName = sWKName.Replace(CStr(GetText(52434)), CStr(GetText(7412)))
                    rList.Add(sWKName)
                Next

                uCmp = uAllRow.Replace(ResourceStrings.StringTable.GetString(52428), CStr(GetText(7862)))
                uCmp = uCmp.Replace(CStr(GetText(52434)), ResourceStrings.StringTable.GetString(7412))

                If rList.Contains(uCmp) Then
                    ' Cutting to 28 characters leaves three characters of room under the 31 limit
                    ' for the suffix or increment added below.
                    If Len(uCmp) >= 28 Then
                        uCmp = Left(uCmp, 28)
                        uAllRow = Left(uAllRow, 28)
                    End If

                    '查找末尾的数字
                    Dim uKs As Integer = 0
                    ' Scans backwards while each character belongs to the GetText(64190) set. uKs
                    ' ends as the position where that trailing run starts, or 0 if the last
                    ' character is outside the set. For "Data12" with "1" and "2" in the set, uKs
                    ' is 5.
                    For li As Integer = Len(uCmp) To 1 Step -1
                        uHz = Mid(uCmp, li, 1)
                        If Not CStr(GetText(64190)).Contains(uHz) Then
                            Exit For
                        End If
                        uKs = li
                    Next

                    ' Without a trailing run a fixed suffix is appended instead of incrementing,
                    ' and a name that was not cut above is checked against the workbook in turn
                    ' (cutting again would drop the suffix and come back to the same name).
                    If uKs = 0 Then
                        uAllRow = uAllRow & ResourceStrings.StringTable.GetString(64858)
                        If Len(uCmp) < 28 Then uAllRow = ReadSheetValues(uAllRow, ExWorkbook, uTabNmae)
                    Else
                        ' sWKName now holds the trailing run, such as "12" in the example above.
                        sWKName = Mid(uCmp, uKs, Len(uCmp) - uKs + 1)
                        Do
                            ' Adds 1 to the run's numeric value and formats it with a pattern that
                            ' repeats one resource character as many times as the run is long.
                            ' This repeats until the normalized prefix plus the new run matches no
                            ' existing sheet.
                            sWKName = Format(Val(sWKName) + 1, StrDup(Len(sWKName), ResourceStrings.StringTable.GetString(21820)))
                            ' One particular formatted result is swapped for a different resource
                            ' text before the clash check.
                            If sWKName = ResourceStrings.StringTable.GetString(64864) Then
                                sWKName = CStr(GetText(64876))
                            End If
                        Loop While rList.Contains(Left(uCmp, uKs - 1) & sWKName)
                        ' The returned name keeps the unnormalized prefix from uAllRow and adds
                        ' the new run.
                        uAllRow = Left(uAllRow, uKs - 1) & sWKName
                    End If
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        '返回结果
        Return uAllRow
    End Function

    ''' <summary>
    ''' 截取第 n 次出现的开始字符串与结束字符串之间的文本
    ''' </summary>
    ''' <param name="source">原本表格的文本</param>
    ''' <param name="startText">开始的字符串</param>
    ''' <param name="endText">结束的字符串</param>
    ''' <param name="occurrence">限制需要出现的次数,默认1</param>
    ''' <returns></returns>
    Public Function FindLastMatch(ByVal source As String, ByVal startText As String, ByVal endText As String, Optional ByVal occurrence As Integer = 1) As String
        Dim result As String = ""
        Dim found As String = ""
        Dim startPos As Integer = 0
        Dim endPos As Integer = 0
        Try
            Dim Gsjs As Integer = occurrence
            ' Each pass finds startText, drops everything up to and including it, then looks for
            ' endText. Only on the pass equal to occurrence is the text before endText kept;
            ' earlier passes also drop through endText. With source "[a][b]", start "[", end "]"
            ' and occurrence 2, the first pass leaves "[b]" and the second returns "b".
            For xb As Integer = 1 To Gsjs
                startPos = InStr(source, startText)
                If startPos > 0 Then
                    source = Right(source, Len(source) - startPos - Len(startText) + 1)
                    endPos = InStr(source, endText)
                    If endPos > 0 Then
                        If xb = occurrence Then
                            found = Left(source, endPos - 1)
                        Else
                            source = Right(source, Len(source) - endPos - Len(endText) + 1)
                        End If
                    Else
                        ' If endText is missing the loop stops and the result stays "". A missing
                        ' startText leaves source unchanged, so nothing is found after that
                        ' either.
                        Exit For
                    End If
                End If
            Next
            result = found
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 若窗体已经打开则跳转至已打开的窗体，否则显示传入的窗体
    ''' </summary>
    ''' <param name="StrForms">必备：传入的窗体</param>
    ''' <returns>返回显示的窗体用于二次操作</returns>
    Public Function RestoreFormState(ByRef StrForms As Form) As Form
        Dim SetStrForms As Form = Nothing
        Try
            If AddinGlobals.FormHandles.Keys.Contains(StrForms.Text.Trim) Then
                Try
                    '存在即跳转
                    SetStrForms = CType(Control.FromHandle(New IntPtr(CInt(AddinGlobals.FormHandles(StrForms.Text.Trim)))), Form)
                    If SetStrForms IsNot Nothing Then
                        ' When an existing form is reused, the new instance is disposed. The
                        ' caller's variable then points to a disposed form, so the return value is
                        ' the form to use.
                        StrForms.Dispose()
                    End If
                Catch ex As Exception
                End Try
            End If
            If SetStrForms Is Nothing Then
                '不存在时使用传入的窗体
                SetStrForms = StrForms
                ' Reading Handle creates the window handle if it does not exist yet. It is
                ' recorded so later calls with the same caption find this form.
                AddinGlobals.FormHandles(StrForms.Text.Trim) = StrForms.Handle.ToInt32()
            End If
            SetStrForms.Show()
            SetStrForms.WindowState = FormWindowState.Normal
            SetStrForms.Activate()
        Catch ex As Exception
        End Try
        Return SetStrForms
    End Function

    ''' <summary>
    ''' 检查系统中是否安装了指定字体
    ''' </summary>
    ''' <returns>返回字体名称</returns>
    Public Function FindInstalledFont() As String
        ' This fallback is returned unless an installed family name matches the resource name.
        Dim sX As String = CStr(GetText(5902))
        Dim i As Integer
        Try
            Using fontCollection As New System.Drawing.Text.InstalledFontCollection()
            Dim fs As FontFamily() = fontCollection.Families
            For i = 0 To fs.Length - 1
                If fs(i).Name = ResourceStrings.StringTable.GetString(30580) Then
                    sX = CStr(GetText(30580))
                End If
            Next
            End Using
        Catch ex As Exception
        End Try
        Return sX
    End Function

    ''' <summary>
    ''' 按屏幕DPI设置表格控件的样式
    ''' </summary>
    ''' <param name="ownerForm">表格所在的窗体</param>
    ''' <param name="grid">表格控件</param>
    ''' <param name="showRowHeaders">是否显示行标题，默认显示</param>
    ''' <returns>设置成功返回True</returns>
    Public Function ApplyGridStyle(ByRef ownerForm As Form, ByRef grid As DataGridView, Optional ByVal showRowHeaders As Boolean = True) As Boolean
        Dim result As Boolean = False
        Try
            Dim dpiScale As Double
            Using ownerGraphics As Graphics = Graphics.FromHwnd(ownerForm.Handle)
                ' The scale is relative to 96 DPI. At 144 DPI it is 1.5, which gives row headers
                ' 30 wide, rows 30 high and column headers CInt(34.5) = 34 high, because CInt
                ' rounds halves to even.
                dpiScale = ownerGraphics.DpiX / 96.0F
            End Using
            With grid
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .RowHeadersWidth = CInt(20 * dpiScale)
                .RowTemplate.Height = CInt(20 * dpiScale)
                .ColumnHeadersHeight = CInt(23 * dpiScale)
                .RowHeadersVisible = showRowHeaders
                ' Hides the blank new-row line at the bottom of the grid.
                .AllowUserToAddRows = False
            End With
            result = True
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return result
    End Function

End Module
End Namespace
