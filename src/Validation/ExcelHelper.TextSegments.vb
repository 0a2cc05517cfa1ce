' Helpers for an Excel add-in that find a free file name, fetch text from a URL, swap exact cell
' values and reshape or split data. ExtractTextChunk caps the path at 255 characters, then keeps
' raising a trailing number (or adding a suffix) until no file has that path. ReplaceCellValues
' pauses screen updating, rewrites cells matching a fixed key table, then restores the saved
' setting. Failures are reported through AddinGlobals.ReportError or WriteErr, and the function
' returns its default value.
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Net
Imports ExcelExport

Namespace Validation
    Partial Module ExcelHelper
        ''' <summary>
        ''' Returns a path to a file that does not exist yet. Returns "" when the folder and
        ''' extension leave no room for a name, or when an error occurs.
        ''' </summary>
        Public Function ExtractTextChunk(ByVal filePath As String, Optional ByVal checkSeparator As Boolean = False) As String
            ExtractTextChunk = ""
            Try
                Dim folder As String = Path.GetDirectoryName(filePath)
                ' Makes sure the folder ends with string-table entry 400, so that folder &
                ' baseName & extension can be joined directly.
                If Right(folder, 1) <> ResourceStrings.StringTable.GetString(400) Then
                    folder = folder & ResourceStrings.StringTable.GetString(400)
                End If
                Dim baseName As String = Path.GetFileNameWithoutExtension(filePath)
                Dim extension As String = Path.GetExtension(filePath)
                ' The room left for the base name. For example, a 200-character folder and a
                ' 5-character extension leave 50, and a too-long base name is cut to 50 - 4 = 46
                ' characters.
                Dim freeLength As Integer = 255 - Len(folder) - Len(extension)
                If freeLength - 4 <= 0 Then
                    Return ""
                End If
                ' Truncation happens only when the whole path is over 255 characters; shorter
                ' paths keep their name unchanged.
                If Len(filePath) > 255 Then
                    baseName = Mid(baseName, 1, freeLength - 4)
                    filePath = folder & baseName & extension
                End If
                ' Each pass builds a new candidate from folder, baseName and extension. The loop
                ' ends at the first candidate for which File.Exists is false.
                Do While File.Exists(filePath)
                    Dim currentName As String = Path.GetFileNameWithoutExtension(filePath)
                    Dim hasNumber As Boolean = False
                    If IsNumeric(Right(currentName, 1)) Then
                        hasNumber = True
                        ' With checkSeparator, a trailing number counts only when entry 26536
                        ' occurs in the name and everything after its last occurrence is numeric.
                        If checkSeparator Then
                            Dim separatorPos As Integer = InStrRev(currentName, ResourceStrings.StringTable.GetString(26536), -1, CompareMethod.Binary)
                            If separatorPos = 0 Then
                                hasNumber = False
                            End If
                            If separatorPos > 0 AndAlso separatorPos < Len(currentName) Then
                                If Not IsNumeric(Right(currentName, Len(currentName) - separatorPos)) Then
                                    hasNumber = False
                                End If
                            End If
                        End If
                    End If
                    If hasNumber Then
                        ' Scans backwards to the last non-digit. If the whole name is digits,
                        ' digitStart stays 0 and the prefix is empty.
                        Dim digitStart As Integer = 0
                        Dim pos As Integer = Len(currentName)
                        Do While pos >= 1
                            If Not IsNumeric(Mid(currentName, pos, 1)) Then
                                digitStart = pos
                                Exit Do
                            End If
                            pos -= 1
                        Loop
                        Dim prefix As String = Left(currentName, digitStart)
                        Dim digits As String = Right(currentName, Len(currentName) - digitStart)
                        ' Val ignores leading zeros, so "009" becomes 10. A longer result such as
                        ' "9" to "10" simply grows.
                        Dim number As String = Format(Val(digits) + 1, "")
                        ' Restores the original width by putting copies of the first character of
                        ' entry 21820 in front. For example, "009" gives "10", which gets one pad
                        ' character to make three.
                        If Len(digits) > Len(number) Then
                            number = StrDup(Len(digits) - Len(number), ResourceStrings.StringTable.GetString(21820)) & number
                        End If
                        baseName = prefix & number
                    Else
                        ' A name with no usable trailing number gets entry 55748 appended, and the
                        ' next pass tests that new name.
                        baseName = baseName & ResourceStrings.StringTable.GetString(55748)
                    End If
                    filePath = folder & baseName & extension
                Loop
                ExtractTextChunk = filePath
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Function

        ''' <summary>
        ''' Reads the whole response at URL s as text, sending one request header taken from the
        ''' string table. Returns "" after WriteErr if the request or the read fails.
        ''' </summary>
        Public Function DownloadString(ByVal s As String) As String
            DownloadString = ""
            Try
                Using oSt As New WebClient
                oSt.Headers.Add(ResourceStrings.StringTable.GetString(55756), ResourceStrings.StringTable.GetString(55780))
                Dim oS As System.IO.Stream = oSt.OpenRead(s)
                Using oReader As New System.IO.StreamReader(oS)
                    DownloadString = oReader.ReadToEnd
                End Using
                oS = Nothing
                oSt.Dispose()
                End Using
            Catch ex As Exception
                WriteErr()
            End Try
        End Function

        Public Function ReplaceCellValues(ByRef oSheet As Excel.Worksheet) As Boolean
            Try
                ' The current ScreenUpdating state is saved so it can be restored after the
                ' replacements.
                Dim scu As Boolean = AddinGlobals.ExcelApp.ScreenUpdating
                Dim sheet As Excel.Worksheet = oSheet
                ' A protected sheet is left untouched and returns False before screen updating is
                ' changed.
                If sheet.ProtectContents Then
                    Return False
                End If
                Dim xRange As Excel.Range = Nothing
                Dim firstAddress As String = ""
                If scu Then
                    AddinGlobals.ExcelApp.ScreenUpdating = False
                End If
                ' The keys are the texts to find; each value is what a cell holding exactly that
                ' key becomes.
                Dim n As Dictionary(Of String, String) = New Dictionary(Of String, String)
                n(ResourceStrings.StringTable.GetString(55972)) = ResourceStrings.StringTable.GetString(55442)
                n(ResourceStrings.StringTable.GetString(55998)) = ResourceStrings.StringTable.GetString(55522)
                n(ResourceStrings.StringTable.GetString(56024)) = ResourceStrings.StringTable.GetString(55492)
                n(ResourceStrings.StringTable.GetString(56050)) = ResourceStrings.StringTable.GetString(55428)
                n(ResourceStrings.StringTable.GetString(56076)) = ResourceStrings.StringTable.GetString(55508)
                n(ResourceStrings.StringTable.GetString(56102)) = ResourceStrings.StringTable.GetString(55478)
                n(ResourceStrings.StringTable.GetString(56128)) = ResourceStrings.StringTable.GetString(55460)
                For Each tx As String In n.Keys
                    ' xlPart matches cells that contain the key anywhere, so the equality test
                    ' below limits writes to cells whose whole value is the key.
                    xRange = sheet.Cells.Find(What:=tx, After:=System.Reflection.Missing.Value, LookIn:=System.Reflection.Missing.Value, LookAt:=Excel.XlLookAt.xlPart, SearchOrder:=System.Reflection.Missing.Value, SearchDirection:=Excel.XlSearchDirection.xlNext, MatchCase:=System.Reflection.Missing.Value, MatchByte:=System.Reflection.Missing.Value, SearchFormat:=System.Reflection.Missing.Value)
                    If Not xRange Is Nothing Then
                        firstAddress = xRange.Address(RowAbsolute:=System.Reflection.Missing.Value, ColumnAbsolute:=System.Reflection.Missing.Value, ReferenceStyle:=Excel.XlReferenceStyle.xlA1, External:=System.Reflection.Missing.Value, RelativeTo:=System.Reflection.Missing.Value)
                        ' FindNext wraps around to earlier matches, so the loop stops as soon as
                        ' an address has been seen already or no further cell is found.
                        Dim visited As New HashSet(Of String)
                        visited.Add(firstAddress)
                        Do
                            If CStr(xRange.Value) = tx Then
                                xRange.Value = n(tx)
                            End If
                            xRange = sheet.Cells.FindNext(xRange)
                        Loop While xRange IsNot Nothing AndAlso visited.Add(xRange.Address(RowAbsolute:=System.Reflection.Missing.Value, ColumnAbsolute:=System.Reflection.Missing.Value, ReferenceStyle:=Excel.XlReferenceStyle.xlA1, External:=System.Reflection.Missing.Value, RelativeTo:=System.Reflection.Missing.Value))
                    End If
                Next
                AddinGlobals.ExcelApp.ScreenUpdating = scu
                sheet = Nothing
            Catch ex As Exception
                WriteErr()
                Return False
            End Try
            ' Only a protected sheet or an exception gives False.
            Return True
        End Function

        ''' <summary>
        ''' Turns n items into an n-by-1 array with the items in column 0. For example, three items
        ''' give bounds (2, 0). Nothing in gives Nothing out.
        ''' </summary>
        Public Function ToTwoDimensionalArray(ByRef objArr() As Object) As Object(,)
            Dim result As Object(,) = Nothing
            Try
                If objArr Is Nothing Then
                    Return Nothing
                End If
                result = New Object(objArr.Count() - 1, 0) {}
                For i As Integer = 0 To objArr.Count() - 1
                    result(i, 0) = objArr(i)
                Next
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Splits sr on the literal, case-sensitive delimiter st. An empty st returns sr as the
        ''' only element.
        ''' </summary>
        Public Function SplitByDelimiter(sr As String, st As String) As String()
            Dim v As New List(Of String)
            Dim x As Integer = 0
            Dim xtv As String
            xtv = st
            Try
                If xtv = "" Then
                    v.Add(sr)
                Else
                    ' Each pass keeps the text before the first delimiter and drops that text
                    ' together with the delimiter. Leading or doubled delimiters therefore give
                    ' empty entries.
                    Do While sr.Contains(xtv)
                        x = InStr(sr, xtv, CompareMethod.Binary)
                        v.Add(Left(sr, x - 1))
                        sr = Right(sr, Len(sr) - (x - 1) - Len(xtv))
                    Loop
                    ' A trailing delimiter adds no empty entry: "a,,b," split on "," gives "a",
                    ' "", "b", and an empty sr gives an empty array.
                    If sr <> "" Then
                        v.Add(sr)
                    End If
                End If
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
            Return v.ToArray()
        End Function

    End Module
End Namespace
