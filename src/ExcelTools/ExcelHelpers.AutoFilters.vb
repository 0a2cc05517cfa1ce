' Offers helpers for an Excel add-in. It can capture a worksheet's active AutoFilter criteria into
' a dictionary and reapply them later, check for a Protected View window, fetch one
' marker-delimited line of text over HTTP, and strip invalid file-name characters.
' CaptureAutoFilters and RestoreAutoFilters work as a pair: the dictionary from the first, keyed
' by filter position, is the input to the second, so the AutoFilter range should keep the same
' columns between the two calls. Failures are swallowed and passed to AddinGlobals.ReportError or
' Cleanup, so callers get default results instead of exceptions.
Imports System.IO
Imports System.Reflection
Imports Microsoft.Office.Interop

Namespace ExcelTools
Partial Friend Module ExcelHelpers
    ''' <summary>
    ''' Returns the default text unless the network is available and a fetched line contains both
    ''' the resource marker and INFOREND and can be sliced; any exception, including one from the
    ''' download, leaves the default.
    ''' </summary>
    Public Function DownloadText() As String
        DownloadText = "获取异常"
        Try
            If IsNetworkAvailable() Then
                Dim hkstr As String = ""
                Using wc As New System.Net.WebClient()
                Using s As System.IO.Stream = wc.OpenRead("http://update.example/iw.txt")
                Using str As New System.IO.StreamReader(s)
                ' Reads line by line and stops at the first matching line, so later matches are
                ' ignored.
                Do While Not str.EndOfStream
                    hkstr = Trim(str.ReadLine)
                    If InStr(hkstr, CStr(GetStringResource(36364))) > 0 And InStr(hkstr, "INFOREND") > 0 Then
                        ' Mid starts at character 15 with length Len-30, dropping 14 leading and
                        ' 16 trailing characters, so a 50-character line yields characters 15 to
                        ' 34. A line shorter than 30 characters gives a negative length, Mid
                        ' throws, and the catch keeps the default.
                        DownloadText = Mid(hkstr, 15, Len(hkstr) - 15 - 15)
                        Exit Do
                    End If
                Loop
                str.Close()
                s.Close()
                wc.Dispose()
                End Using
                End Using
                End Using
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when a Protected View window is active and the check is not skipped, after
    ''' telling the user to enable content; returns False when skipped or when an error is reported.
    ''' </summary>
    Function CheckProtectedView() As Boolean
        CheckProtectedView = False
        Try
            If ExcelHost.SkipProtectedViewCheck Then
                Return False
            End If
            If ExcelHost.Application.ActiveProtectedViewWindow IsNot Nothing Then
                MsgBox("数据来自网络,请先启用内容!", vbInformation, "提示")
                CheckProtectedView = True
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Function

    ''' <summary>
    ''' Builds a map from 1-based filter position within the AutoFilter range to saved criteria,
    ''' holding only filters that are on. A null sheet or a sheet without AutoFilter gives an empty
    ''' map, and an error partway gives a partial one.
    ''' </summary>
    Public Function CaptureAutoFilters(ByRef osheet As Excel.Worksheet) As Dictionary(Of Integer, FilterCriteria)
        Dim filters As New Dictionary(Of Integer, FilterCriteria)()
        Try
            If osheet IsNot Nothing AndAlso osheet.AutoFilterMode Then
                Dim n As Integer = osheet.AutoFilter.Filters.Count

                For i As Integer = 1 To n
                    Dim curfilter As Excel.Filter = osheet.AutoFilter.Filters(i)
                    If curfilter.On Then
                        Dim fc As New FilterCriteria()

                        ' Reading a criterion can throw when it is not set, so each is read
                        ' separately and falls back to Nothing.
                        Try
                            fc.Value = curfilter.Criteria1
                        Catch ex As Exception
                            fc.Value = Nothing
                        End Try

                        Try
                            fc.Tag = curfilter.Criteria2
                        Catch ex As Exception
                            fc.Tag = Nothing
                        End Try

                        ' One trailing tilde is removed from string criteria, so "abc~" becomes
                        ' "abc".
                        If TypeName(fc.Value) = "String" AndAlso fc.Value.EndsWith("~") Then
                            fc.Value = Left(fc.Value, Len(fc.Value) - 1)
                        End If
                        If TypeName(fc.Tag) = "String" AndAlso fc.Tag.EndsWith("~") Then
                            fc.Tag = Left(fc.Tag, Len(fc.Tag) - 1)
                        End If

                        If IsArray(fc.Value) Then
                            ' Walks elements from index 1 to the upper bound, so an element at
                            ' index 0 keeps any tilde.
                            For j As Integer = 1 To UBound(fc.Value, 1)
                                If fc.Value(j).EndsWith("~") Then fc.Value(j) = Left(fc.Value(j), Len(fc.Value(j)) - 1)
                            Next
                        End If

                        If IsArray(fc.Tag) Then
                            For j As Integer = 1 To UBound(fc.Tag, 1)
                                If fc.Tag(j).EndsWith("~") Then fc.Tag(j) = Left(fc.Tag(j), Len(fc.Tag(j)) - 1)
                            Next
                        End If

                        ' The operator is stored for RestoreAutoFilters, which treats 0 as xlAnd.
                        fc.Index = CInt(curfilter.Operator)

                        filters(i) = fc
                    End If
                Next
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return filters
    End Function

    ''' <summary>
    ''' Reapplies each saved entry to the sheet's current AutoFilter range, using the key as the
    ''' field number. Returns True only when the map is non-empty and every call succeeds; an
    ''' exception runs Cleanup and returns False, possibly after some fields were already applied.
    ''' </summary>
    Public Function RestoreAutoFilters(ByRef osheet As Excel.Worksheet, ByRef d As Dictionary(Of Integer, FilterCriteria)) As Boolean
        RestoreAutoFilters = False
        Try
            If osheet IsNot Nothing Then
                If d Is Nothing Then Exit Try
                If GetAutoFilterMode(osheet) = False Then Exit Try
                If d.Keys.Count > 0 Then
                    Dim rng As Excel.Range
                    rng = osheet.AutoFilter.Range
                    For Each k As Integer In d.Keys
                        Dim fc As FilterCriteria = d(k)
                        '只有c1不为空的情况
                        If fc.Value IsNot Nothing AndAlso fc.Tag Is Nothing Then
                            If fc.Index = 0 Then
                                rng.AutoFilter(k, fc.Value, Excel.XlAutoFilterOperator.xlAnd, Missing.Value, Missing.Value)
                            Else
                                rng.AutoFilter(k, fc.Value, CType(fc.Index, Excel.XlAutoFilterOperator), Missing.Value, Missing.Value)
                            End If
                        End If
                        '只有c2不为空的情况
                        If fc.Value Is Nothing AndAlso fc.Tag IsNot Nothing Then
                            If fc.Index = 0 Then
                                rng.AutoFilter(k, Missing.Value, Excel.XlAutoFilterOperator.xlAnd, fc.Tag, Missing.Value)
                            Else
                                rng.AutoFilter(k, Missing.Value, CType(fc.Index, Excel.XlAutoFilterOperator), fc.Tag, Missing.Value)
                            End If
                        End If
                        If fc.Value IsNot Nothing AndAlso fc.Tag IsNot Nothing Then
                            If fc.Index = 0 Then
                                rng.AutoFilter(k, fc.Value, Excel.XlAutoFilterOperator.xlAnd, fc.Tag, Missing.Value)
                            Else
                                rng.AutoFilter(k, fc.Value, CType(fc.Index, Excel.XlAutoFilterOperator), fc.Tag, Missing.Value)
                            End If
                        End If
                    Next
                    RestoreAutoFilters = True
                End If
            End If
        Catch ex As Exception
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Replaces each character from Path.GetInvalidFileNameChars with b. The default empty b
    ''' removes them, while b of "_" turns "a/b" into "a_b".
    ''' </summary>
    Public Function ReplaceInvalidFileNameChars(a As String, Optional b As String = "") As String
        ReplaceInvalidFileNameChars = a
        Try
            Dim letters() As Char = Path.GetInvalidFileNameChars()
            For Each ch As Char In letters
                ReplaceInvalidFileNameChars = Replace(ReplaceInvalidFileNameChars, CStr(ch), b)
            Next
        Catch ex As Exception
            Cleanup()
        End Try
    End Function

End Module

End Namespace
