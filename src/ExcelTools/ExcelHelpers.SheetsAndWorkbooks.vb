' Excel interop helpers for an add-in: find a sheet by name, list open workbooks, test whether a
' sheet is protected, set black-and-white printing and read a cell comment, plus a string
' similarity score based on edit distance. The routines share no state and need no call order.
' Each catches its own exceptions and falls back to a default (False, an empty list, an empty
' string, zero). Most report through ExcelHost.AddinGlobals.ReportError. The similarity routine
' shows a message box instead, and the print and comment helpers fail silently.
Imports Microsoft.Office.Interop.Excel

Namespace ExcelTools
Partial Module ExcelHelpers
    Public Function HasSheet(ByRef workbook As Workbook, sheetName As String) As Boolean
        Dim found As Boolean = False
        Dim index As Integer
        Try
            If Not workbook Is Nothing Then
                ' Sheets is 1-based, and the loop stops at the first sheet whose Name equals
                ' sheetName. A Nothing workbook leaves found as False.
                For index = 1 To workbook.Sheets.Count
                    If workbook.Sheets(index).Name = sheetName Then
                        found = True
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
        Return found
    End Function
    Public Function 比较字符串相似度(STR1 As String, STR2 As String, 忽略大小写 As Boolean, 忽略标点 As Boolean) As Decimal
        Dim distance As Int32 = 0
        比较字符串相似度 = 0
        ' Either input being Nothing gives 0, even when both are Nothing.
        If STR1 Is Nothing Or STR2 Is Nothing Then
            Return 0
        End If
        Try
            If 忽略大小写 Then
                STR1 = STR1.ToLower
                STR2 = STR2.ToLower
            End If
            ' Both strings lose the same punctuation: full-width and ASCII commas and periods, the
            ' enumeration comma, and five resource-table strings. This keeps the comparison
            ' symmetric.
            If 忽略标点 Then
                STR1 = STR1.Replace("，", "")
                STR1 = STR1.Replace("、", "")
                STR1 = STR1.Replace("。", "")
                STR1 = STR1.Replace(".", "")
                STR1 = STR1.Replace(",", "")
                STR1 = STR1.Replace(CStr(GetStringResource(27852)), "")
                STR1 = STR1.Replace(CStr(GetStringResource(27858)), "")
                STR1 = STR1.Replace(CStr(GetStringResource(18464)), "")
                STR1 = STR1.Replace(CStr(GetStringResource(21488)), "")
                STR1 = STR1.Replace(CStr(GetStringResource(27864)), "")
                STR2 = STR2.Replace("，", "")
                STR2 = STR2.Replace("、", "")
                STR2 = STR2.Replace("。", "")
                STR2 = STR2.Replace(".", "")
                STR2 = STR2.Replace(",", "")
                STR2 = STR2.Replace(CStr(GetStringResource(27852)), "")
                STR2 = STR2.Replace(CStr(GetStringResource(27858)), "")
                STR2 = STR2.Replace(CStr(GetStringResource(18464)), "")
                STR2 = STR2.Replace(CStr(GetStringResource(21488)), "")
                STR2 = STR2.Replace(CStr(GetStringResource(27864)), "")
            End If
            Dim i, j, M, N, k, K1 As Integer
            Dim C1, C2 As Char
            Dim 二维数组(,) As Int32
            M = STR1.Length
            N = STR2.Length
            k = 0
            i = 0
            j = 0
            ' When exactly one string is empty, the distance is the other's length and the matrix
            ' is skipped. Two empty strings keep distance 0 and fall through to a 1-by-1 matrix.
            If M = 0 Then
                distance = N
            End If
            If N = 0 Then
                distance = M
            End If
            K1 = 0
            If distance = 0 Then
                ' The array holds indices 0..M+1 and 0..N+1, but only 0..M and 0..N are filled and
                ' read.
                ReDim 二维数组(M + 1, N + 1)
                For i = 0 To M
                    二维数组(i, 0) = i
                Next
                For j = 0 To N
                    二维数组(0, j) = j
                Next

                For i = 1 To M
                    C1 = STR1.Chars(i - 1)
                    For j = 1 To N
                        C2 = STR2.Chars(j - 1)
                        If C1.Equals(C2) Then
                            k = 0
                        Else
                            k = 1
                        End If
                        ' This is the edit-distance recurrence: the minimum of deletion (above +
                        ' 1), insertion (left + 1) and substitution (diagonal + k, where k is 0
                        ' for equal characters). For "kitten" and "sitting", cell (6,7) ends at 3.
                        K1 = Math.Min(二维数组(i - 1, j) + 1, 二维数组(i, j - 1) + 1)
                        二维数组(i, j) = Math.Min(K1, 二维数组(i - 1, j - 1) + k)
                    Next
                Next
                distance = 二维数组(M, N)
            End If
            ' Lengths are taken after stripping. Both empty scores 1 and one empty scores 0.
            ' Otherwise the score is 1 - distance / longer length, so "kitten" vs "sitting" gives
            ' 1 - 3/7 ≈ 0.571.
            If STR1.Length = 0 And STR2.Length = 0 Then
                比较字符串相似度 = 1
            ElseIf STR1.Length = 0 Or STR2.Length = 0 Then
                比较字符串相似度 = 0
            Else
                比较字符串相似度 = CDec(1 - distance / Math.Max(STR1.Length, STR2.Length))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Function GetWorkbookNames(Optional 返回路径 As Boolean = True) As List(Of String)
        Dim names As New List(Of String)
        Try
            ' FullName includes the folder path, while Name is the file name only. Any interop
            ' failure returns the names gathered so far.
            Dim count As Int32 = ExcelHost.ExcelHost.Application.Workbooks.Count
            Dim index As Int32
            For index = 1 To count
                If 返回路径 Then
                    names.Add(ExcelHost.ExcelHost.Application.Workbooks(index).FullName)
                Else
                    names.Add(ExcelHost.ExcelHost.Application.Workbooks(index).Name)
                End If
            Next
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
        Return names
    End Function
    Public Function IsSheetProtected(ByRef sheet As Worksheet, Optional tryWrite As Boolean = False) As Boolean
        Dim result As Boolean = False
        Try
            If sheet Is Nothing Then
                Return False
            End If
            ' The sheet counts as protected only when its used range reports $A$2 and the
            ' resource-named property of A1 reads as Nothing.
            If sheet.UsedRange.Address = "$A$2" Then
                If CallByName(sheet.Cells(1, 1), CStr(GetStringResource(7992)), CallType.Get) Is Nothing Then
                    result = True
                End If
            End If
            If result Then
                If tryWrite Then
                    ' With tryWrite on an unprotected sheet, A1 gets a resource string and is then
                    ' blanked through the same property, and result is cleared. If either write
                    ' throws, result stays True and the error is reported.
                    If Not sheet.ProtectContents Then
                        CallByName(sheet.Cells(1, 1), CStr(GetStringResource(7992)), CallType.Let, CStr(GetStringResource(13106)))
                        CallByName(sheet.Cells(1, 1), CStr(GetStringResource(7992)), CallType.Let, "")
                        result = False
                    End If
                End If
            End If
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
        Return result
    End Function
    Public Sub SetBlackAndWhitePrint(ByRef sheet As Worksheet, Optional blackAndWhite As Boolean = True)
        Try
            ' With no installed printers, the routine returns without touching PageSetup. Any
            ' other failure is swallowed.
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count <= 0 Then
                Exit Sub
            End If
            sheet.PageSetup.BlackAndWhite = blackAndWhite
        Catch ex As Exception
        End Try
    End Sub
    Public Function GetCellComment(ByRef cell As Range) As String
        Dim commentText As String = ""
        Try
            ' Returns an empty string when the cell has no comment or reading it fails.
            If cell.Comment Is Nothing Then
            Else
                commentText = cell.Comment.Text()
            End If
        Catch ex As Exception
        End Try
        Return commentText
    End Function
End Module
End Namespace
