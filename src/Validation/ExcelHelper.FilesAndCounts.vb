' Helpers for the add-in's validation code: they format elapsed times, turn raw cell values into
' display values, collect files from a folder, count cells in a range and find the nth match of a
' substring. The methods share no state and can be called in any order. Any exception is caught
' inside each method and passed to AddinGlobals.ReportError, so callers get a default or partial
' result instead of an exception.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Collections.ObjectModel
Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace Validation
Partial Module ExcelHelper

    ''' <summary>
    ''' Only the nonzero leading units are shown: for 1h 2m 3s it builds "1", hour text, "2", minute
    ''' text, "3", second text. For 0h 2m 3s the hour part is dropped, and for 0h 0m 3s only seconds
    ''' remain. Once hours are shown, a zero minute count is still printed.
    ''' </summary>
    Public Function FormatDuration(ByRef ts As TimeSpan) As String
        Dim result As String = ""
        Try
            If ts.Hours > 0 Then
                result = ts.Hours.ToString & ResourceStrings.StringTable.GetString(55388) & ts.Minutes.ToString & ResourceStrings.StringTable.GetString(55396) & ts.Seconds.ToString & ResourceStrings.StringTable.GetString(55404)
            ElseIf ts.Minutes > 0 Then
                result = ts.Minutes.ToString & ResourceStrings.StringTable.GetString(55396) & ts.Seconds.ToString & ResourceStrings.StringTable.GetString(55404)
            Else
                result = ts.Seconds.ToString & ResourceStrings.StringTable.GetString(55404)
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns the value unchanged unless a rule below applies, so it works on anything read from a
    ''' cell.
    ''' </summary>
    Public Function ReadCellValue(ByVal cellValue As Object, Optional ByVal markText As Boolean = True, Optional ByVal skipContainsCheck As Boolean = False) As Object
        Dim result As Object = cellValue
        Try
            If cellValue IsNot Nothing Then
                ' When the type name matches this resource string, the value is one of the listed
                ' cell error codes, and each code is replaced by its own resource text. A code not
                ' in the list passes through unchanged.
                If TypeName(cellValue) = ResourceStrings.StringTable.GetString(55410) Then
                    '单元格错误值
                    Select Case cellValue
                        Case -2146826288
                            result = ResourceStrings.StringTable.GetString(55428)
                        Case -2146826281
                            result = ResourceStrings.StringTable.GetString(55442)
                        Case -2146826273
                            result = ResourceStrings.StringTable.GetString(55460)
                        Case -2146826265
                            result = ResourceStrings.StringTable.GetString(55478)
                        Case -2146826259
                            result = ResourceStrings.StringTable.GetString(55492)
                        Case -2146826252
                            result = ResourceStrings.StringTable.GetString(55508)
                        Case -2146826246
                            result = ResourceStrings.StringTable.GetString(55522)
                    End Select
                ElseIf markText Then
                    ' Text values are marked by putting the 21076 resource string in front of
                    ' them. Numeric-looking or date-looking text is marked, and so is text
                    ' containing the 43628 string. Both tests can match, which gives two prefixes.
                    If TypeName(result) = ResourceStrings.StringTable.GetString(10292) Then
                        If IsNumeric(result) OrElse IsDate(result) Then
                            result = ResourceStrings.StringTable.GetString(21076) & result
                        End If
                        If Not skipContainsCheck AndAlso result.Contains(ResourceStrings.StringTable.GetString(43628)) Then
                            result = ResourceStrings.StringTable.GetString(21076) & result
                        End If
                        ' An empty string becomes the bare prefix, so the cell is not left blank.
                        If result = "" Then
                            result = ResourceStrings.StringTable.GetString(21076)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The result is sorted and read-only. If an exception is reported, the collection built before
    ''' the failing step is returned.
    ''' </summary>
    Public Function GetFilesMatching(ByVal folder As String, ByVal searchScope As Microsoft.VisualBasic.FileIO.SearchOption, ByVal ParamArray wildcards() As String) As ReadOnlyCollection(Of String)
        Dim results As New List(Of String)

        Dim files As New ReadOnlyCollection(Of String)(results)
        Try
            ' The first three characters of the Windows folder path give the system drive root,
            ' for example "C:\".
            Dim systemDrive As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows).Substring(0, 3)

            ' Searching every subdirectory of the system drive root needs the user's consent.
            ' Answering No returns an empty collection.
            If folder.ToUpper = systemDrive OrElse folder.ToUpper & ResourceStrings.StringTable.GetString(400) = systemDrive Then
                If searchScope = Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories AndAlso MsgBox(ResourceStrings.StringTable.GetString(55558),
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(21174)) = MsgBoxResult.No Then
                    Return files
                End If
            End If

            ' Top-level files are gathered first. Each subdirectory is then searched recursively
            ' on its own.
            results.AddRange(My.Computer.FileSystem.GetFiles(folder, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, wildcards))

            If searchScope = Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories Then
                Dim subDirs() As String = Directory.GetDirectories(folder)
                For Each subDir As String In subDirs
                    Try
                        results.AddRange(My.Computer.FileSystem.GetFiles(subDir, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, wildcards))
                    Catch ex As Exception
                    End Try
                Next
            End If

            ' Sorting is skipped when there are zero or one results.
            If results.Count > 1 Then
                Dim sorted() As String = results.ToArray()
                Array.Sort(sorted, New EXCEL必备工具箱.Comparer按资源管理器文件名称排序())

                results = sorted.ToList()
            End If

            files = New ReadOnlyCollection(Of String)(results)
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try

        Return files
    End Function

    ''' <summary>
    ''' A message is shown only when wb is Nothing. If the two paths match without regard to case,
    ''' an extra resource text is added to that message.
    ''' </summary>
    Public Function CheckWorkbookPath(ByRef wb As Excel.Workbook, firstPath As String, secondPath As String) As Boolean
        Dim samePath As Boolean = False
        Try
            If wb Is Nothing Then
                samePath = CBool(IIf(secondPath.ToLower = firstPath.ToLower, True, False))
                MsgBox(ResourceStrings.StringTable.GetString(55640) & IIf(samePath, ResourceStrings.StringTable.GetString(55658), "") &
                       ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) &
                       ResourceStrings.StringTable.GetString(55732) & secondPath,
                       MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Function

    ''' <summary>
    ''' Adds rows times columns for each area. For A1:B3 plus D1 this gives 6 + 1 = 7. Overlapping
    ''' areas are counted again for each area, and the Long total holds counts beyond Integer range.
    ''' </summary>
    Public Function CountCells(ByRef target As Excel.Range) As Long
        Dim total As Long
        Dim rowCount As Long = 0
        Dim colCount As Long = 0
        Try
            If target IsNot Nothing Then
                For i As Integer = 1 To target.Areas.Count
                    rowCount = target.Areas(i).Rows.Count
                    colCount = target.Areas(i).Columns.Count
                    total = total + rowCount * colCount
                Next
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return total
    End Function

    ''' <summary>
    ''' Returns the 1-based position of the given occurrence of search in text. It returns 0 when
    ''' occurrence is not positive or nothing is found, and Len(text) when there are fewer matches
    ''' than asked for.
    ''' </summary>
    Public Function FindNthOccurrence(ByVal text As String, ByVal search As String, ByVal occurrence As Integer) As Integer
        Dim position As Integer = 0
        Dim found As Integer = 0
        Dim count As Integer = 0
        Dim totalLength As Integer = Len(text)
        Try
            If occurrence <= 0 Then
                Return 0
            End If

            ' Each match cuts text down to the part after that match. Position then adds the
            ' offset inside the shorter string to the running absolute position. Example: "a,b,c"
            ' with "," and occurrence 2 finds 2 first, leaving "b,c". The next match is at 2 in
            ' the shorter string, giving 2 + 2 - 1 + 1 = 4.
            Do While text.Contains(search)
                found = InStr(text, search, CompareMethod.Binary)
                count += 1
                If count = 1 Then
                    position = found
                Else
                    position = position + found - 1 + Len(search)
                End If
                If count = occurrence Then Exit Do
                text = Right(text, Len(text) - (found - 1) - Len(search))
            Loop

            ' For occurrence 3 on "a,b,c" only two commas exist, so 5, the length of the original
            ' text, is returned.
            If count > 0 AndAlso occurrence > count Then
                position = totalLength
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return position
    End Function

End Module
End Namespace
