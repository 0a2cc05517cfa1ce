' Reorders the sheets of the active workbook. It first builds an ordered list of sheet identifiers
' in one of several ways: by sorting values read from each sheet, by splitting text typed into the
' form, or by collecting matching cell values from a chosen range. It then passes each identifier
' to PXaction with a running 1-based position, forwards or in reverse. Screen updating is switched
' off for the whole run and switched back on at every exit, including errors.
Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class SheetManagerForm
    Inherits System.Windows.Forms.Form

    Sub SheetPX(Is升序 As Boolean)
        Dim rng As Excel.Range
        Dim arrSh() As String, j As Integer
        Dim lstA As Integer, strTmp As String
        Dim objWb As Excel.Workbook
        Dim nk1 As Integer, nk2 As Integer
        Dim shsum As Integer, shnum As Integer, fnarr() As String
        Dim tmpv As Object, shnuml As Integer
        Dim slist As List(Of String)
        Dim xlApp As Excel.Application
        Dim sht As Excel.Worksheet
        Dim dict As Dictionary(Of String, String)

        Try
            Dim matchtxt As String
            strTmp = Trim(Text1.Text)
            matchtxt = ""
            xlApp = ExcelHost.AddinGlobals.ExcelApp
            ' With no workbook open there is nothing to sort. With one sheet or fewer, any order
            ' is the same, so the method leaves before touching ScreenUpdating.
            If xlApp.Workbooks.Count = 0 Then
                Exit Sub
            End If
            If xlApp.Sheets.Count <= 1 Then
                Exit Sub
            End If
            objWb = xlApp.ActiveWorkbook
            xlApp.ScreenUpdating = False
            dict = New Dictionary(Of String, String)
            ' Sizes arrSh to one slot per sheet. Every mode below replaces or refills it.
            ReDim arrSh(GetSheetCount(xlApp.Sheets) - 1)

            If GetSortModeOptionA(Me).Checked Or GetSortModeOptionB(Me).Checked Then
                If Option1.Checked Then
                    shsum = GetSheetCount(xlApp.Sheets)
                    nk1 = 1
                    Do While nk1 <= shsum
                        ' Keys are sheet identifiers, so Dictionary.Add throws on a repeated key.
                        ' The Catch block then reports the error.
                        dict.Add(CStr(CallByName(xlApp.Sheets(nk1), ResourceStrings.StringTable.GetString(8238), CallType.Get)), Trim(CStr(CallByName(CallByName(xlApp.Sheets(nk1), CStr(GetResourceString(8906)), CallType.Get, strTmp), CStr(GetResourceString(21678)), CallType.Get))))
                        nk1 = nk1 + 1
                    Loop
                End If
                If Option2.Checked Then
                    shnum = xlApp.Sheets.Count
                    nk1 = 1
                    Do While nk1 <= shnum
                        ' The value is a Strings function, chosen by resource string, applied to
                        ' the same per-sheet property used as the key.
                        dict.Add(CStr(CallByName(xlApp.Sheets(nk1), ResourceStrings.StringTable.GetString(8238), CallType.Get)), CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), ResourceStrings.StringTable.GetString(145386), New Object() {CallByName(xlApp.Sheets(nk1), ResourceStrings.StringTable.GetString(8238), CallType.Get)}, Nothing, Nothing, Nothing)))
                        nk1 = nk1 + 1
                    Loop
                End If

                ' Turns the sorted values back into keys. For {S1:"b", S2:"a", S3:"b"} sorted to
                ' a,b,b, "a" yields S2 and the first "b" yields S1 and S3. The second "b" adds
                ' nothing because of the Contains check, giving S2,S1,S3.
                arrSh = dict.Values.ToArray
                Validation.ExcelHelper.SortStrings(arrSh, True, False)
                slist = New List(Of String)
                fnarr = arrSh
                nk2 = 0
                Do While nk2 < fnarr.Length
                    matchtxt = fnarr(nk2)
                    Dim result_gg = From r In dict
                                    Where r.Value = matchtxt
                                    Select r
                    For Each item In result_gg
                        If Not slist.Contains(item.Key) Then slist.Add(item.Key)
                    Next
                    nk2 = nk2 + 1
                Loop
                arrSh = slist.ToArray
            End If

            If GetListOption(Me).Checked Then
                ' The emptiness check uses the list text box, but the split below reads XL.Text.
                If GetListTextBox(Me).Text = "" Then
                    MsgBox(GetResourceString(535746), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    ExcelHost.AddinGlobals.ExcelApp.ScreenUpdating = True
                    Exit Sub
                End If
                arrSh = Split(XL.Text, ResourceStrings.StringTable.GetString(12048), -1, CompareMethod.Binary)
            End If

            If option4.Checked Then
                ' Both the address text and the captured range are required before any cells are
                ' read.
                If QYDZ.Text = "" Or SourceRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(535764), MsgBoxStyle.Information, GetResourceString(380))
                    xlApp.ScreenUpdating = True
                    Exit Sub
                End If
                sht = CType(SourceRange.Parent, Excel.Worksheet)
                ' Intersect limits the scan to used cells. It returns Nothing when the range lies
                ' outside them.
                rng = xlApp.Intersect(sht.UsedRange, SourceRange)
                If rng Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(535810), MsgBoxStyle.Information, GetResourceString(380))
                    xlApp.ScreenUpdating = True
                    Exit Sub
                End If
                matchtxt = ""
                shnuml = GetSheetCount(xlApp.Sheets)
                nk1 = 1
                Do While nk1 <= shnuml
                    ' Fills arrSh with one property per sheet, in workbook order, so cell values
                    ' can be tested against it.
                    arrSh(nk1 - 1) = CStr(CallByName(xlApp.Sheets(nk1), ResourceStrings.StringTable.GetString(43576), CallType.Get))
                    nk1 = nk1 + 1
                Loop

                For Each cell As Excel.Range In rng
                    tmpv = cell.Value
                    ' Error values and a specific resource-string value are skipped. Only values
                    ' equal to an existing sheet entry are joined with the separator.
                    If Not Validation.ExcelHelper.IsErrorValue(tmpv) And CStr(tmpv) <> ResourceStrings.StringTable.GetString(92380) Then
                        If arrSh.Contains(CStr(tmpv)) Then
                            If matchtxt <> "" Then
                                matchtxt = matchtxt & ResourceStrings.StringTable.GetString(12048) & CStr(tmpv)
                            Else
                                matchtxt = CStr(tmpv)
                            End If
                        End If
                    End If
                Next

                ' A leading separator is dropped so the split below does not produce an empty
                ' first item.
                If Strings.Left(matchtxt, 1) = CStr(GetResourceString(12048)) Then
                    matchtxt = Strings.Right(matchtxt, Len(matchtxt) - 1)
                End If
                ' No cell matched any sheet, so there is nothing to reorder.
                If Len(matchtxt) = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(535810), MsgBoxStyle.Information, GetResourceString(380))
                    xlApp.ScreenUpdating = True
                    Exit Sub
                End If
                arrSh = Split(matchtxt, ResourceStrings.StringTable.GetString(12048), -1, CompareMethod.Binary).Distinct().ToArray()
                ' Repeated cell values are dropped above; the list is still capped at the sheet count. With 3 sheets
                ' and 5 matches, only the first 3 are kept.
                If UBound(arrSh) + 1 > xlApp.Sheets.Count Then
                    ReDim Preserve arrSh(xlApp.Sheets.Count - 1)
                End If
            End If

            '排序
            j = 0
            ' Ascending walks arrSh front to back. For {A,B,C}, PXaction receives A with 1, B with
            ' 2, and C with 3.
            If Is升序 Then
                lstA = UBound(arrSh)
                nk1 = 0
                Do While nk1 <= lstA
                    j = j + 1
                    Call PXaction(objWb, arrSh(nk1), j)
                    nk1 = nk1 + 1
                Loop
            Else
                ' Descending walks the same array backwards while j still counts up. For {A,B,C},
                ' C gets 1, B gets 2, and A gets 3.
                nk1 = UBound(arrSh)
                Do While nk1 >= 0
                    j = j + 1
                    Call PXaction(objWb, arrSh(nk1), j)
                    nk1 = nk1 - 1
                Loop
            End If

            xlApp.ScreenUpdating = True
            xlApp = Nothing
            ' Refreshes the form's sheet list so it shows the new order.
            Call LoadSheetsIntoList()
            GetSheetList(Me).Refresh()
        Catch ex As Exception
            ' Restores screen updating through the global application reference, because xlApp may
            ' not have been assigned yet.
            ExcelHost.AddinGlobals.ExcelApp.ScreenUpdating = True
            MsgBox(ex.Message, vbOKOnly)
            Exit Sub
        End Try
    End Sub

End Class
End Namespace
