' Locates worksheet rows that contain every one of several search terms, and holds the small form
' event handlers around that search. 多条件定位行 reads space-separated terms from DtjNoteTextBox and
' searches the active sheet's used range. Rows matching the first term seed a row list, and each
' later term narrows that list to rows it also matches. The surviving rows are joined into one
' range and selected. When ReverseCheck is on, every other row outside a chosen row span is hidden
' first. The remaining handlers show prompts, close or center the form, store a per-tab setting,
' or send Enter to RunSelectedLocate.
Imports ExcelExport
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱

Partial Public Class CellLocatorForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowHelpMessage(sender As Object, e As EventArgs)
        MsgBox("请先选中工作表，再输入！", MsgBoxStyle.Information)
    End Sub
    Private Sub OpenHelpDialog(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub ShowAboutMessage(sender As Object, e As EventArgs)
        MsgBox("请先选中工作表，再输入！示例:A列,F列,EF列...", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Each tab index stores a different value under the same key: indices 0 and 1 go through
    ''' AddinGlobals.SaveSetting, 2 and 3 through SetCellText, and any other index stores nothing.
    ''' </summary>
    Private Sub ProcessTabSelection(sender As Object, e As EventArgs)
        Select Case TabControl1.SelectedIndex
            Case 0
                AddinGlobals.SaveSetting(GetText(538094), "")
            Case 1
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(538094), ResourceStrings.StringTable.GetString(537282))
            Case 2
                SetCellText(GetText(538094), ResourceStrings.StringTable.GetString(537528))
            Case 3
                SetCellText(GetText(538094), ResourceStrings.StringTable.GetString(537548))
        End Select

    End Sub
    ''' <summary>
    ''' Only Enter runs the locate; other keys fall through to normal text entry.
    ''' </summary>
    Private Sub HandleEnterKeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Enter) Then
            RunSelectedLocate(Me, e)
            Exit Sub
        End If

    End Sub

    Private Sub HandleReturnKeyPress(sender As Object, e As KeyPressEventArgs)

        If e.KeyChar <> Chr(Keys.Enter) Then Exit Sub
        RunSelectedLocate(Me, e)

    End Sub

    Private Sub ShowLinkInfo(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox("替换将不可撤销！", MsgBoxStyle.Information, "提示")
    End Sub

    Private Sub CenterOnScreen(sender As Object, e As EventArgs)
        AddinGlobals.CenterForm(Me)
    End Sub

    Private Sub OnPlaceholderClick(sender As Object, e As EventArgs)

    End Sub

    Private Sub OpenRegexTester(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Call New RegExTest().Show()
    End Sub
    ''' <summary>
    ''' Once _initialized is True this handler no longer changes the radio buttons.
    ''' </summary>
    Private Sub ToggleEnabledState(sender As Object, e As EventArgs)
        If _initialized = True Then Exit Sub
        RadioButton4.Checked = True
    End Sub
    Private Sub RefreshRadioButton3(sender As Object, e As EventArgs)
        If _initialized = True Then Exit Sub
        RadioButton3.Checked = True
    End Sub

    Private Sub 多条件定位行()
        Try
            ' Returns before touching ActiveSheet when no workbook is open.
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then MsgBox("没有可用的工作簿！", MsgBoxStyle.Information, "提示") : Exit Sub
            Dim z, z1, 首地址, 首地址2 As String
            Dim array1() As String
            Dim ws As Worksheet
            Dim 主_单元格区域, rng As Range
            Dim Arr_总行 As System.Collections.Generic.List(Of Integer), Arr_加亮 As System.Collections.Generic.List(Of Integer)
            Dim 行号, pREG, j, i, 起始行, 结束行 As Integer

            z = Trim(DtjNoteTextBox.Text)
            If z = "" Then
                MsgBox(GetText(538980), MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            ' Splitting on single spaces turns runs of spaces into empty entries, e.g. "A  B"
            ' gives {"A","","B"}, and those are skipped below. Because the input is trimmed,
            ' array1(0) is never empty, so the first term always seeds the row list.
            array1 = z.Split(" "c)
            ws = AddinGlobals.ExcelApp.ActiveSheet
            主_单元格区域 = ws.UsedRange
            rng = Nothing

            Arr_总行 = New System.Collections.Generic.List(Of Integer)   '定位行号
            Arr_加亮 = New System.Collections.Generic.List(Of Integer)   '加亮行号
            z1 = ""
            行号 = 0
            For pREG = 0 To array1.Length - 1

                z1 = array1(pREG)

                If z1 <> "" Then
                    If pREG = 0 Then
                        ' Matches part of a cell's formula text without regard to case.
                        rng = 主_单元格区域.Find(z1, , XlFindLookIn.xlFormulas, XlLookAt.xlPart, , XlSearchDirection.xlNext, False)
                        If rng IsNot Nothing Then
                            首地址 = rng.Address
                            ' FindNext wraps around the range, so the loop ends when it returns to
                            ' the first hit's address. The Contains check keeps a row listed once
                            ' even when several of its cells match.
                            Do
                                行号 = rng.Row
                                If Not Arr_总行.Contains(行号) Then
                                    Arr_总行.Add(行号)
                                End If
                                rng = 主_单元格区域.FindNext(rng)
                            Loop While rng IsNot Nothing AndAlso rng.Address <> 首地址
                        End If
                    Else
                        ' Each later term gathers its own rows, which are then intersected with
                        ' the running list. For example, {3,5,9} against {5,9,12} leaves {5,9}.
                        Arr_加亮.Clear()
                        rng = 主_单元格区域.Find(z1, , XlFindLookIn.xlFormulas, XlLookAt.xlPart, , XlSearchDirection.xlNext, False)
                        If rng IsNot Nothing Then
                            首地址2 = rng.Address
                            Do
                                行号 = rng.Row
                                If Not Arr_加亮.Contains(行号) Then
                                    Arr_加亮.Add(行号)
                                End If
                                rng = 主_单元格区域.FindNext(rng)
                            Loop While rng IsNot Nothing AndAlso rng.Address <> 首地址2
                        End If
                        ' A term with no match makes the intersection empty, so the search stops
                        ' at once.
                        If Arr_加亮.Count = 0 Then
                            Arr_总行.Clear()
                            Exit For
                        End If
                        ' Walking backward keeps the indices not yet visited valid after removals.
                        ' Remove works by value, which is safe here because the list holds no
                        ' duplicates.
                        For j = Arr_总行.Count - 1 To 0 Step -1
                            If Not Arr_加亮.Contains(Arr_总行(j)) Then
                                Arr_总行.Remove(Arr_总行(j))
                            End If
                        Next j
                    End If
                End If
            Next

            主_单元格区域 = Nothing
            If Arr_总行.Count > 0 Then
                For i = 0 To Arr_总行.Count - 1
                    ' Whole rows are unioned so that one Select covers every matched row.
                    rng = ws.Rows(Arr_总行(i))
                    If 主_单元格区域 Is Nothing Then
                        主_单元格区域 = rng
                    Else
                        主_单元格区域 = AddinGlobals.ExcelApp.Union(主_单元格区域, rng)
                    End If
                Next
            End If

            If 主_单元格区域 Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(539016), MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            ' Hides every row, then unhides the row span from StartUpDown to DtjNumericTwo and the
            ' matched rows, leaving only those visible.
            If ReverseCheck.Checked Then
                If ws.ProtectContents Then MsgBox("表格处于保护状态，请先解除保护！", MsgBoxStyle.Information, "提示") : Exit Sub

                起始行 = CInt(StartUpDown.Value)
                结束行 = CInt(DtjNumericTwo.Value)
                AddinGlobals.ExcelApp.ScreenUpdating = False
                ' Clears an active filter before hiding rows by hand.
                If ws.FilterMode Then ws.ShowAllData()
                ws.Rows.Hidden = True
                ' Joins the two row numbers with a separator text to form a row-range address.
                ws.Rows(起始行 & CStr(GetText(8970)) & 结束行).Hidden = False
                主_单元格区域.EntireRow.Hidden = False
                AddinGlobals.ExcelApp.ScreenUpdating = True
                ws.Cells(1).Select()
            End If

            主_单元格区域.Select()

        Catch ex As Exception
            ' Any COM or other failure in the search is handed to the shared error reporter
            ' instead of being thrown.
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
