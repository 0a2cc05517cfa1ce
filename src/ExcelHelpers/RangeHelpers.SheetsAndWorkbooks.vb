' Helpers for Excel workbooks and sheets, plus a string-similarity routine and an
' embedded-resource extractor, all living in one module that other code calls directly. The Excel
' helpers read the running Excel instance through ExcelHost.ApplicationState.Application or
' through a passed-in Workbook or Worksheet. They hand their own errors to
' ExcelHost.ApplicationState or ReleaseApplication instead of throwing. Many literal strings come
' from LookupString by number rather than being written inline. None of the methods keep state
' between calls, so they can be called in any order.
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelHelpers
    Partial Friend Module RangeHelpers
        ''' <summary>
        ''' Returns the 1-based position of the first sheet whose Name equals sheetName exactly. It
        ''' returns 0 when wb is Nothing, when no sheet matches, or when an error occurs partway
        ''' through.
        ''' </summary>
        Public Function FindSheetIndex(ByRef wb As Excel.Workbook, ByVal sheetName As String) As Integer
            Dim sheetIndex As Integer = 0
            Try
                ' 如果工作簿存在
                If Not wb Is Nothing Then
                    Dim i As Integer
                    Dim totalSheets As Integer
                    ' The count is read once, so the loop covers the sheets that existed when it
                    ' started.
                    totalSheets = wb.Sheets.Count
                    i = 1
                    ' 遍历所有工作表
                    While i <= totalSheets
                        ' Comparison is the plain = operator on strings, so a name that differs
                        ' only in case will not match here.
                        If wb.Sheets(i).Name = sheetName Then
                            sheetIndex = i
                            Exit While
                        End If
                        i += 1
                    End While
                End If
            Catch ex As Exception
                ' After an error sheetIndex keeps whatever it held at that point, which is 0
                ' unless a match had already been stored.
                ReleaseApplication()
            End Try
            Return sheetIndex
        End Function


        ''' <summary>
        ''' Returns a Decimal similarity from 0 to 1, computed as one minus the Levenshtein edit
        ''' distance divided by the longer string's length. For example, "kitten" against "sitting"
        ''' has distance 3 and a longer length of 7, giving 1 - 3/7 ≈ 0.571. If either input is
        ''' Nothing it returns 0 at once.
        ''' </summary>
        Public Function 比较字符串相似度(ByVal STR1 As String, ByVal STR2 As String, ByVal 忽略大小写 As Boolean, ByVal 忽略标点 As Boolean) As Decimal
            Dim distance As Integer = 0 ' 编辑距离
            比较字符串相似度 = 0
            If STR1 Is Nothing Or STR2 Is Nothing Then Exit Function
            ' 编辑距离法
            Dim d(,) As Integer ' 矩阵
            Dim n As Integer
            Dim m As Integer
            Dim i As Integer ' 遍历str1的
            Dim j As Integer ' 遍历str2的
            Dim ch1 As Char ' str1的
            Dim ch2 As Char ' str2的
            Dim temp As Integer ' 记录相同字符
            Dim minValue As Integer

            Try
                If 忽略大小写 Then
                    STR1 = LCase(STR1)
                    STR2 = LCase(STR2)
                End If

                If 忽略标点 Then
                    ' Each of the ten looked-up strings is removed from both inputs, so lengths
                    ' and distance are measured on the stripped text.
                    STR1 = Replace(STR1, LookupString(12030), "")
                    STR1 = Replace(STR1, LookupString(56012), "")
                    STR1 = Replace(STR1, LookupString(30888), "")
                    STR1 = Replace(STR1, LookupString(56018), "")
                    STR1 = Replace(STR1, LookupString(37862), "")
                    STR1 = Replace(STR1, LookupString(56024), "")
                    STR1 = Replace(STR1, LookupString(56030), "")
                    STR1 = Replace(STR1, LookupString(25670), "")
                    STR1 = Replace(STR1, LookupString(50064), "")
                    STR1 = Replace(STR1, LookupString(56036), "")

                    STR2 = Replace(STR2, LookupString(12030), "")
                    STR2 = Replace(STR2, LookupString(56012), "")
                    STR2 = Replace(STR2, LookupString(30888), "")
                    STR2 = Replace(STR2, LookupString(56018), "")
                    STR2 = Replace(STR2, LookupString(37862), "")
                    STR2 = Replace(STR2, LookupString(56024), "")
                    STR2 = Replace(STR2, LookupString(56030), "")
                    STR2 = Replace(STR2, LookupString(25670), "")
                    STR2 = Replace(STR2, LookupString(50064), "")
                    STR2 = Replace(STR2, LookupString(56036), "")
                End If

                n = Len(STR1)
                m = Len(STR2)
                temp = 0
                i = 0
                j = 0
                ' When one string is empty the distance is simply the other's length. A nonzero
                ' value then skips the matrix below, because distance is no longer 0.
                If n = 0 Then distance = m
                If m = 0 Then distance = n
                minValue = 0

                If distance = 0 Then
                    ' 获取str1作为行，str2作为列的矩阵d
                    ReDim d(n + 1, m + 1)
                    ' The first column and first row hold the cost of deleting or inserting every
                    ' character up to that index, which seeds the dynamic-programming table.
                    For i = 0 To n Step 1
                        d(i, 0) = i
                    Next

                    For j = 0 To m Step 1
                        d(0, j) = j
                    Next
                    ' 遍历所有元素
                    For i = 1 To n Step 1
                        ch1 = STR1.Chars(i - 1)

                        For j = 1 To m Step 1
                            ch2 = STR2.Chars(j - 1)
                            ' 如果相同，它不在需要编辑距离
                            If ch1.Equals(ch2) Then
                                temp = 0
                            Else
                                temp = 1
                            End If
                            ' 通过左边、上边与左上角求所需编辑距离
                            minValue = Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1)
                            ' Each cell takes the cheapest of a deletion (above + 1), an insertion
                            ' (left + 1), or a match/substitution (diagonal + 0 or 1).
                            d(i, j) = Math.Min(minValue, d(i - 1, j - 1) + temp)
                        Next
                    Next
                    ' The bottom-right cell holds the full edit distance between the two strings.
                    distance = d(n, m)
                End If

                ' 获取相似度
                If Len(STR1) = 0 And Len(STR2) = 0 Then
                    比较字符串相似度 = 1
                ElseIf Len(STR1) = 0 Or Len(STR2) = 0 Then
                    比较字符串相似度 = 0
                Else
                    比较字符串相似度 = 1 - distance / Math.Max(Len(STR1), Len(STR2))
                End If
            Catch ex As Exception
                ' On an error the message is shown in a dialog and the function returns whatever
                ' value was assigned before it, which is 0 unless the final assignment ran.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try

        End Function

        ' ======================================================
        '               获取Excel已加载的工作簿
        ' ======================================================
        Public Function GetWorkbookNames(Optional 包含完整路径 As Boolean = True) As List(Of String)
            Dim WorkbookArray As New List(Of String)()

            Try
                ' Excel's Workbooks collection is 1-based, so the loop runs from 1 to Count.
                Dim workbookCount As Integer = ExcelHost.ApplicationState.Application.Workbooks.Count
                ' 遍历每个打开的工作簿并将其名称添加到列表中
                For i As Integer = 1 To workbookCount
                    If 包含完整路径 Then
                        WorkbookArray.Add(ExcelHost.ApplicationState.Application.Workbooks(i).FullName)
                    Else
                        WorkbookArray.Add(ExcelHost.ApplicationState.Application.Workbooks(i).Name)
                    End If
                Next
            Catch ex As Exception
                ' If an error happens partway through, the names already collected are still
                ' returned.
                ExcelHost.ApplicationState.Workbbooks_bugerehandle()
            End Try

            Return WorkbookArray
        End Function


        ''' <summary>
        ''' Reports True only when the used range's address equals a looked-up value and a looked-up
        ''' property of cell A1 is Nothing. A Nothing worksheet returns False.
        ''' </summary>
        Public Function IsSheetBlank(ByRef ws As Excel.Worksheet, Optional ignoreTitle As Boolean = False) As Boolean
            Dim isBlank As Boolean
            isBlank = False
            Try
                If ws Is Nothing Then
                    Return False
                End If

                If ws.UsedRange.Address = LookupString(49146) Then
                    If CallByName(ws.Cells(1, 1), LookupString(21566), CallType.Get) Is Nothing Then
                        isBlank = True
                    End If
                End If

                If isBlank Then
                    ' With ignoreTitle set on an unprotected sheet, a value is written into cell
                    ' A1's property and then cleared, and the sheet is reported as not blank. On a
                    ' protected sheet it stays True.
                    If ignoreTitle Then
                        If Not IsSheetProtected(ws) Then
                            CallByName(ws.Cells(1, 1), LookupString(21566), CallType.Let, LookupString(7388))
                            CallByName(ws.Cells(1, 1), LookupString(21566), CallType.Let, "")
                            isBlank = False
                        End If
                    End If
                End If
            Catch ex As Exception
                ExcelHost.ApplicationState.Workbbooks_bugerehandle()
            End Try

            Return isBlank
        End Function

        ''' <summary>
        ''' Copies the manifest resource named "&lt;entry assembly name&gt;.&lt;Nresource&gt;" into
        ''' a file built from two looked-up strings followed by Nresource. It returns True only when
        ''' the whole copy finishes.
        ''' </summary>
        Public Function ExtractEmbeddedFile(ByVal Nresource As String) As Boolean
            Dim rs As System.Reflection.Assembly
            Dim resourceStream As System.IO.Stream = Nothing
            Dim outStream As System.IO.FileStream = Nothing
            Dim buffer() As Byte

            ExtractEmbeddedFile = False
            Try
                Dim byteValue As Integer = 0
                ReDim buffer(0 To 0)
                rs = [Assembly].GetEntryAssembly
                ' GetManifestResourceStream returns Nothing for an unknown name, so the ReadByte
                ' call below then throws and control moves to the Catch block.
                resourceStream = rs.GetManifestResourceStream(rs.GetName().Name & "." & Nresource)
                outStream = IO.File.Create(Trim(LookupString(370)) & LookupString(382) & Nresource)

                ' Bytes are copied one at a time through a one-element buffer until ReadByte
                ' returns -1 at end of stream.
                Do
                    byteValue = resourceStream.ReadByte()
                    If byteValue = -1 Then Exit Do
                    buffer(0) = CByte(byteValue)
                    outStream.Write(buffer, 0, buffer.Length)
                Loop

                outStream.Flush()
                outStream.Close()
                resourceStream.Flush()
                ExtractEmbeddedFile = True
            Catch ex As Exception
                If outStream IsNot Nothing Then
                    Try
                        outStream.Close()
                        ' After a failure the partly written output file is deleted, so no
                        ' truncated copy is left behind. Errors from that cleanup are ignored.
                        IO.File.Delete(Trim(LookupString(370)) & LookupString(382) & Nresource)
                    Catch
                    End Try
                End If
            Finally
                ' Finally closes both streams on every path. Closing outStream again after an
                ' earlier Close does nothing more.
                If outStream IsNot Nothing Then outStream.Close()
                If resourceStream IsNot Nothing Then resourceStream.Close()
            End Try

        End Function


        Public Sub SetBlackAndWhitePrint(ByRef ws As Excel.Worksheet, Optional ByVal v As Boolean = True)
            Try
                ' When no printers are installed the sheet's PageSetup is left untouched. Any
                ' exception from setting BlackAndWhite is ignored.
                If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count <= 0 Then
                    Exit Sub
                End If
                ws.PageSetup.BlackAndWhite = v
            Catch ex As Exception
            End Try
        End Sub


    End Module
End Namespace
