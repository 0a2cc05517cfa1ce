' Computes a normalized edit-distance score between two strings, applies print and comment
' settings to single sheets and cells, lists the workbooks open in the shared Excel application,
' copies an embedded resource to disk, and looks up sheets by name. The routines keep no state of
' their own; only the workbook list reads the application object held by AddinGlobals. Each
' routine catches its own exceptions rather than propagating them, falling back to zero, False, an
' empty string or a partial list, and some also report the error or show a message.
Imports System.IO
Imports System.Reflection
Imports Microsoft.Office.Interop
Imports ExcelExport
Namespace Validation
Partial Module ExcelHelper

    ''' <summary>
    ''' Returns 1 minus the edit distance divided by the longer length: 1 for identical strings
    ''' after normalization, 0 when the distance reaches the longer length. Example: "ABC" and "ABD"
    ''' have distance 1 and maximum length 3, giving about 0.667. A Nothing argument gives 0.
    ''' </summary>
    Public Function 比较字符串相似度(STR1 As String, STR2 As String, 忽略大小写 As Boolean, 忽略标点 As Boolean) As Decimal
        Dim 距离 As Integer = 0
        Dim 相似度 As Decimal = 0
        '声明数组
        Dim 数组(,) As Integer
        Dim tempLen1, tempLen2 As Integer

        Dim tempChar As Char
        Dim n1, n2, n3 As Integer
        Dim char2 As Char

        Dim Position2 As Integer
        If STR1 Is Nothing Or STR2 Is Nothing Then
            比较字符串相似度 = 0
            Exit Function
        End If
        Try
            If 忽略大小写 Then

                STR1 = STR1.ToUpper
                STR2 = STR2.ToUpper
            End If
            ' Ten strings from the resource table are removed from both inputs in the same order,
            ' so both are normalized alike before their lengths are measured.
            If 忽略标点 Then
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(12048), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(56154), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(31044), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(56160), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(38018), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(56166), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(56172), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(25808), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(50220), "")
                STR1 = STR1.Replace(ResourceStrings.StringTable.GetString(56178), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(12048), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(56154), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(31044), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(56160), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(38018), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(56166), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(56172), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(25808), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(50220), "")
                STR2 = STR2.Replace(ResourceStrings.StringTable.GetString(56178), "")
            End If
            tempLen1 = Len(STR1)
            tempLen2 = Len(STR2)
            Position2 = 0
            n1 = 0
            n2 = 0
            ' An empty string makes the distance the other string's length, which is nonzero
            ' unless both are empty; that nonzero value skips the matrix below.
            If tempLen1 = 0 Then
                距离 = tempLen2
            End If
            If tempLen2 = 0 Then
                距离 = tempLen1
            End If
            n3 = 0
            ' 数组(i, j) holds the edit distance between the first i characters of STR1 and the
            ' first j of STR2; row 0 and column 0 count inserting or deleting every character.
            If 距离 = 0 Then
                '初始化数组
                ReDim 数组(tempLen1 + 1, tempLen2 + 1)
                '实现编辑距离的算法
                For n1 = 0 To tempLen1

                    数组(n1, 0) = n1
                Next
                For n2 = 0 To tempLen2
                    数组(0, n2) = n2
                Next
                For n1 = 1 To tempLen1
                    tempChar = STR1(n1 - 1)
                    For n2 = 1 To tempLen2
                        char2 = STR2(n2 - 1)
                        If tempChar = char2 Then
                            Position2 = 0
                        Else
                            Position2 = 1
                        End If
                        ' n3 is the cheaper of a deletion and an insertion; the next line compares
                        ' it with the diagonal plus 0 for a match or 1 for a substitution.
                        n3 = Math.Min(数组(n1 - 1, n2) + 1, 数组(n1, n2 - 1) + 1)
                        数组(n1, n2) = Math.Min(n3, 数组(n1 - 1, n2 - 1) + Position2)

                    Next
                Next
                距离 = 数组(tempLen1, tempLen2)
            End If
            ' Both-empty counts as identical and one-empty as wholly different, which also keeps
            ' the division below from dividing by zero.
            If Len(STR1) = 0 And Len(STR2) = 0 Then
                相似度 = 1
            ElseIf Len(STR1) = 0 Or Len(STR2) = 0 Then
                相似度 = 0
            Else
                '据公式，输入相似度的值
                相似度 = CDec(1 - 距离 / Math.Max(Len(STR1), Len(STR2)))
            End If

        Catch ex As Exception
            ' After the message, 相似度 is returned as it stands, still 0 unless the final assignment
            ' already ran.
            MsgBox(ex.Message)

        End Try
        比较字符串相似度 = 相似度
    End Function
    ''' <summary>
    ''' The setting is changed only when at least one printer is installed; a failure while setting
    ''' it is ignored silently.
    ''' </summary>
    Public Sub SetBlackAndWhitePrint(ByRef a As Excel.Worksheet, Optional 黑白打印 As Boolean = True)
        Try
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then
                a.PageSetup.BlackAndWhite = 黑白打印
            End If

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' True selects FullName, including the path, and False selects Name only; the Workbooks
    ''' collection is 1-based. If an error occurs partway, the names gathered so far are still
    ''' returned after the error is reported.
    ''' </summary>
    Public Function GetOpenWorkbookNames(Optional b As Boolean = True) As List(Of String)
        Dim WorkbookNames As New List(Of String)

        Try
            Dim WorkbookCount As Integer = AddinGlobals.ExcelApp.Workbooks.Count
            For g As Integer = 1 To WorkbookCount
                If b Then
                    WorkbookNames.Add(AddinGlobals.ExcelApp.Workbooks(g).FullName)
                Else
                    WorkbookNames.Add(AddinGlobals.ExcelApp.Workbooks(g).Name)

                End If

            Next
        Catch ex As System.Exception
            AddinGlobals.ReportError()

        End Try

        Return WorkbookNames
    End Function

    ''' <summary>
    ''' Gives an empty string when the cell has no comment or reading it throws.
    ''' </summary>
    Public Function GetCellComment(ByRef a As Excel.Range) As String
        GetCellComment = ""
        Try
            If a.Comment IsNot Nothing Then
                GetCellComment = a.Comment.Text()
            End If
        Catch ex As System.Exception
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Copies the resource byte by byte into a file named by a prefix from
    ''' TextFunctions.GetMessageText, a separator and a; File.Create replaces any existing file.
    ''' Returns True only when the whole copy finishes, and False on any exception.
    ''' </summary>
    Public Function ExtractResourceToFile(a As String) As Boolean
        ExtractResourceToFile = False
        Try
            Dim d As Integer = 0
            Dim buffer(0) As Byte
            Dim currentAssembly As Assembly = Assembly.GetExecutingAssembly()
            ' The resource name is the assembly name, a separator, then a; a missing resource
            ' yields Nothing, and the function returns False without creating a file.
            Using m1 As Stream = currentAssembly.GetManifestResourceStream(currentAssembly.GetName().Name & ResourceStrings.StringTable.GetString(16858) & a)
                If m1 Is Nothing Then Exit Function
                Using m2 As FileStream = File.Create(TextFunctions.GetMessageText(ResourceStrings.StringTable.GetString(388), TextFunctions.EnvironmentVariable) & ResourceStrings.StringTable.GetString(400) & a)
                    d = m1.ReadByte()
                    While Not d = -1
                        buffer(0) = CByte(d)
                        m2.Write(buffer, 0, buffer.Length)
                        d = m1.ReadByte()
                    End While
                    m2.Close()
                    m2.Dispose()
                End Using
                m1.Close()
            End Using
            ExtractResourceToFile = True
        Catch ex As System.Exception
            Exit Function
        End Try
        Return ExtractResourceToFile
    End Function
    ''' <summary>
    ''' Scans wb.Sheets by 1-based index, covering every kind of sheet in the workbook, and stops at
    ''' the first name equal to tableName; a Nothing workbook or an error yields False.
    ''' </summary>
    Public Function SheetExists(ByRef wb As Excel.Workbook, tableName As String) As Boolean
        SheetExists = False
        Try
            If wb IsNot Nothing Then
                Dim worksheetCount As Integer = wb.Sheets.Count
                For g As Integer = 1 To worksheetCount

                    If wb.Sheets(g).Name = tableName Then
                        SheetExists = True
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return SheetExists
    End Function
    ''' <summary>
    ''' Same scan as SheetExists, but returns the 1-based position of the first match; 0 covers not
    ''' found, a Nothing workbook and an error, since no sheet has index 0.
    ''' </summary>
    Public Function FindSheetIndex(ByRef wb As Excel.Workbook, tableName As String) As Integer
        FindSheetIndex = 0
        Try
            If wb IsNot Nothing Then
                Dim worksheetCount As Integer = wb.Sheets.Count
                For g As Integer = 1 To worksheetCount

                    If wb.Sheets(g).Name = tableName Then
                        FindSheetIndex = g
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return FindSheetIndex
    End Function

End Module
End Namespace
