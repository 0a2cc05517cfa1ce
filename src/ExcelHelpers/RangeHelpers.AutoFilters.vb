' Fetches one value out of a downloaded web page, warns the user when Excel shows a protected-view
' window, and saves and reapplies a worksheet's AutoFilter criteria. CaptureAutoFilters builds a
' dictionary keyed by filter column number holding each active filter's criteria and operator.
' RestoreAutoFilters takes that dictionary and applies each entry back to the sheet's current
' AutoFilter range. Both AutoFilter methods and the protected-view check call
' ExcelHost.AddinGlobals.RestoreExcelState when an exception occurs.
Imports System.IO
Imports System.Net
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelHelpers
Partial Module RangeHelpers


    Public Function DownloadPageText() As String
        ' This default is returned unchanged if the host is unreachable, no line matches, or
        ' anything throws, since the Catch below is empty.
        Dim result As String = LookupString(64458)
        Try
            If IsHostReachable() Then
                ' 创建一个HTTP客户端
                Using client As New WebClient()
                Dim ming As String
                Using res As Stream = client.OpenRead(StringResources.ComponentInitializer.GetString(64470))
                ' 创建一个StreamReader对象来读取响应内容
                Using reader As New StreamReader(res)
                ' 逐行读取响应内容
                Do Until reader.EndOfStream
                    ming = Trim(reader.ReadLine())
                    ' Only a line containing both marker strings is used, and the first such line
                    ' ends the loop.
                    If InStr(ming, StringResources.ComponentInitializer.GetString(64542)) > 0 And InStr(ming, LookupString(64568)) > 0 Then
                        ' Mid is 1-based, so this drops the first 14 and the last 16 characters.
                        ' For a 40-character line, Mid(ming, 15, 10) returns characters 15 to 24.
                        ' A line shorter than 30 characters gives a negative length, so Mid throws
                        ' and the default is kept.
                        result = Mid(ming, 15, Len(ming) - 15 - 15)
                        Exit Do
                    End If
                Loop
                End Using
                End Using
                End Using
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

    Public Function WarnIfProtectedView() As Boolean
        Dim shown As Boolean = False
        Try
            ' While the host reports busy, the check is skipped and False is returned.
            If ExcelHost.ApplicationState.IsBusy Then
                Return False
            End If
            ' A non-Nothing ActiveProtectedViewWindow means a file is open read-only in protected
            ' view. The message is shown and True is returned so the caller can stop.
            If ExcelHost.ApplicationState.ExcelApp.ActiveProtectedViewWindow IsNot Nothing Then
                MsgBox(StringResources.ComponentInitializer.GetString(64596), MsgBoxStyle.Information, LookupString(362))
                shown = True
            End If
        Catch ex As Exception
            ' After an exception, Excel state is restored and the current value of shown is
            ' returned.
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Try
        Return shown
    End Function

    '将表格的现有筛选条件存储到字典中
    Public Function CaptureAutoFilters(ByRef wsN As Excel.Worksheet) As Dictionary(Of Integer, FilterState)
        ' Keys are the 1-based filter indexes. RestoreAutoFilters passes them back as the Field
        ' argument, so they must stay aligned with the sheet's AutoFilter range.
        Dim result As New Dictionary(Of Integer, FilterState)

        Try
            If wsN IsNot Nothing AndAlso wsN.AutoFilterMode Then
                For i As Integer = 1 To wsN.AutoFilter.Filters.Count
                    With wsN.AutoFilter.Filters(i)
                        ' Filters that are not on are left out of the dictionary, so restoring
                        ' never touches those columns.
                        If .On Then
                            Dim ft As New FilterState

                            ' Store criteria
                            Try
                                ' Reading a criterion can throw when it is not set. Each read is
                                ' guarded separately, so a missing Criteria1 does not lose
                                ' Criteria2.
                                ft.Criteria1 = .Criteria1
                            Catch ex As Exception
                                ft.Criteria1 = Nothing
                            End Try

                            Try
                                ft.Criteria2 = .Criteria2
                            Catch ex As Exception
                                ft.Criteria2 = Nothing
                            End Try

                            ' A scalar criterion of the type named by resource 10274 loses its
                            ' first character when the late-bound method named by resource 55392,
                            ' called with argument 43472, returns True. For example, "ab" becomes
                            ' "b".
                            If TypeName(ft.Criteria1) = StringResources.ComponentInitializer.GetString(10274) AndAlso
                               CallByName(ft.Criteria1, StringResources.ComponentInitializer.GetString(55392), CallType.Method, StringResources.ComponentInitializer.GetString(43472)) Then
                                ft.Criteria1 = Right(CStr(ft.Criteria1), Len(ft.Criteria1) - 1)
                            End If

                            If TypeName(ft.Criteria2) = StringResources.ComponentInitializer.GetString(10274) AndAlso
                               CallByName(ft.Criteria2, StringResources.ComponentInitializer.GetString(55392), CallType.Method, StringResources.ComponentInitializer.GetString(43472)) Then
                                ft.Criteria2 = Right(CStr(ft.Criteria2), Len(ft.Criteria2) - 1)
                            End If

                            If IsArray(ft.Criteria1) Then
                                ' Array criteria get the same first-character trim for each
                                ' element from index 1 to UBound.
                                For i2 As Integer = 1 To UBound(ft.Criteria1)
                                    If CallByName(ft.Criteria1(i2), StringResources.ComponentInitializer.GetString(55392), CallType.Method, StringResources.ComponentInitializer.GetString(43472)) Then
                                        ft.Criteria1(i2) = Right(CStr(ft.Criteria1(i2)), Len(ft.Criteria1(i2)) - 1)
                                    End If
                                Next
                            End If
                            If IsArray(ft.Criteria2) Then
                                For i2 As Integer = 1 To UBound(ft.Criteria2)
                                    If CallByName(ft.Criteria2(i2), StringResources.ComponentInitializer.GetString(55392), CallType.Method, StringResources.ComponentInitializer.GetString(43472)) Then
                                        ft.Criteria2(i2) = Right(CStr(ft.Criteria2(i2)), Len(ft.Criteria2(i2)) - 1)
                                    End If
                                Next
                            End If
                            ' A remaining scalar criterion is wrapped in a one-element String
                            ' array, so restore receives array criteria for these values.
                            If TypeName(ft.Criteria1) = StringResources.ComponentInitializer.GetString(10274) Then
                                Dim single1 = New String(0) {}
                                single1(0) = CStr(ft.Criteria1)
                                ft.Criteria1 = single1
                            End If

                            If TypeName(ft.Criteria2) = StringResources.ComponentInitializer.GetString(10274) Then
                                Dim single2 = New String(0) {}
                                single2(0) = CStr(ft.Criteria2)
                                ft.Criteria2 = single2
                            End If
                            ' The operator is stored as read. RestoreAutoFilters later treats 0 as
                            ' xlAnd.
                            ft.Operator = .Operator

                            result(i) = ft
                        End If
                    End With
                Next
            End If
        Catch ex As Exception
            ' On failure, entries captured before the error stay in the returned dictionary.
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Try

        Return result
    End Function

    Public Function RestoreAutoFilters(ByRef wsN As Excel.Worksheet, ByRef wfilters As Dictionary(Of Integer, FilterState)) As Boolean
        Try
            If wsN IsNot Nothing Then
                ' False is returned when the dictionary is Nothing or empty, or when HasAutoFilter
                ' reports no filter on the sheet.
                If wfilters IsNot Nothing AndAlso HasAutoFilter(wsN) AndAlso wfilters.Keys.Count > 0 Then
                    ' Criteria are reapplied to the sheet's current AutoFilter range. If its
                    ' columns have moved since capture, keys land on different fields.
                    Dim rng As Excel.Range = wsN.AutoFilter.Range

                    For Each key As Integer In wfilters.Keys
                        Dim ft As FilterState = wfilters(key)

                        ' The three branches cover which criteria are present. An entry with
                        ' neither criterion is skipped.
                        If ft.Criteria1 IsNot Nothing AndAlso ft.Criteria2 Is Nothing Then
                            ' An operator of 0 is replaced with xlAnd before the call.
                            If ft.Operator <> 0 Then
                                rng.AutoFilter(key, ft.Criteria1, ft.Operator, System.Reflection.Missing.Value, System.Reflection.Missing.Value)
                            Else
                                rng.AutoFilter(key, ft.Criteria1, Excel.XlAutoFilterOperator.xlAnd, System.Reflection.Missing.Value, System.Reflection.Missing.Value)
                            End If
                        End If

                        If ft.Criteria1 Is Nothing AndAlso ft.Criteria2 IsNot Nothing Then
                            If ft.Operator <> 0 Then
                                rng.AutoFilter(key, System.Reflection.Missing.Value, ft.Operator, ft.Criteria2, System.Reflection.Missing.Value)
                            Else
                                rng.AutoFilter(key, System.Reflection.Missing.Value, Excel.XlAutoFilterOperator.xlAnd, ft.Criteria2, System.Reflection.Missing.Value)
                            End If
                        End If

                        If ft.Criteria1 IsNot Nothing AndAlso ft.Criteria2 IsNot Nothing Then
                            If ft.Operator <> 0 Then
                                rng.AutoFilter(key, ft.Criteria1, ft.Operator, ft.Criteria2, System.Reflection.Missing.Value)
                            Else
                                rng.AutoFilter(key, ft.Criteria1, Excel.XlAutoFilterOperator.xlAnd, ft.Criteria2, System.Reflection.Missing.Value)
                            End If
                        End If
                    Next
                    ' True is returned only after every key has been applied without an exception.
                    Return True
                End If
            End If
        Catch ex As Exception
            ' Filters applied before the failing key stay in effect, and False is returned.
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Try
        Return False
    End Function


End Module
End Namespace
