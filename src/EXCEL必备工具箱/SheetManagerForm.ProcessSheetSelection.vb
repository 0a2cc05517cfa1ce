' A worksheet-manager form with handlers that select sheet names in a list by pattern, change a
' state value on the selected sheets of the active workbook, and close or reset the form. The list
' box returned by GetSheetList is the shared link: ProcessSelectedSheets writes its selection and
' ProcessSheetSelection reads it. Both routines first turn off TopMost and require an open
' workbook. On an exception, both hand recovery to RestoreExcelState.
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class SheetManagerForm
        Inherits Form

        Public WithEvents Text2 As TextBox

        Public WithEvents Text1 As TextBox

        Public WithEvents Option1 As RadioButton

        Public WithEvents option4 As RadioButton

        Private Sub OnHelpClick(sender As Object, e As EventArgs)
            ' Each help handler closes the form through MethodCaller.
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub OnHelpMenuClick(sender As Object, e As EventArgs)
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub OnFormLoad(sender As Object, e As EventArgs)
            ' A Boolean property of the sender, named by a resource string, gates the update, so a
            ' false value leaves both controls unchanged.
            If CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)) Then
                If ControlStateReader.Evaluate(GetModeOption(Me), ControlStateReader.Checked) Then
                    BooleanSetter.Bind(GetDefaultControl(Me), True, BooleanSetter.Enabled)
                Else
                    BooleanSetter.Bind(Text1, False, BooleanSetter.Enabled)
                End If
            End If
        End Sub

        Private Sub ProcessSelectedSheets(sender As Object, e As EventArgs)
            Dim wb As Excel.Workbook
            Dim pattern As String
            Dim matchedSheets As List(Of String)
            Dim lastIndex, i As Integer
            Dim sheetName As String

            Try
                BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)

                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub

                wb = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook

                ' An empty list, like an empty pattern below, ends the routine before any
                ' selection changes.
                If GetListItems(List1).Count = 0 Then Exit Sub

                pattern = Text2.Text
                If pattern = "" Then Exit Sub

                matchedSheets = New List(Of String)
                sheetName = ""
                lastIndex = GetListItems(List1).Count - 1

                For i = 0 To lastIndex
                    sheetName = CStr(GetListItems(GetSheetList(Me))(i))
                    ' Every row is reselected on each run: names that pass TextTester's test are
                    ' selected and all others are cleared, so earlier selections never linger.
                    If TextTester.HasFormat(sheetName, pattern, TextTester.IsLike) Then
                        CType(GetSheetList(Me), ListBox).SetSelected(i, True)
                        ' A matching sheet whose property is not xlSheetVisible stays selected in
                        ' the list but is kept out of the name array, so the call below only
                        ' touches visible sheets.
                        If CallByName(wb.Sheets(sheetName), ResourceStrings.StringTable.GetString(133964), CallType.Get) = Excel.XlSheetVisibility.xlSheetVisible Then
                            matchedSheets.Add(sheetName)
                        End If
                    Else
                        CType(GetSheetList(Me), ListBox).SetSelected(i, False)
                    End If
                Next

                ' The guard keeps the grouped call from running with an empty name array.
                If matchedSheets.Count > 0 Then
                    ' All visible matches are passed as one array, so the method runs once on the
                    ' group rather than once per sheet.
                    CallByName(wb.Sheets(ToStringArray(matchedSheets)), GetResourceString(13336), CallType.Method)
                End If

            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        Private Sub OnHelpLinkClick(sender As Object, e As EventArgs)
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub OnHelpIconClick(sender As Object, e As EventArgs)
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub OnOption1Check(sender As Object, e As EventArgs)
            BooleanSetter.Bind(Option1, True, BooleanSetter.Checked)
        End Sub

        Private Sub OnOption4Check(sender As Object, e As EventArgs)
            BooleanSetter.Bind(option4, True, BooleanSetter.Checked)
        End Sub

        Private Sub OnAboutClick(sender As Object, e As EventArgs)
            MsgBox(ResourceStrings.StringTable.GetString(535996), MsgBoxStyle.OkOnly)
        End Sub

        Private Sub OnRefreshNavigationClick(sender As Object, e As EventArgs)
            ' The form's text is set from a resource before InitializeForm rebuilds the form.
            NameTextSetter.Bind(Me, GetResourceString(472786), NameTextSetter.Text)
            ExcelExport.AddinGlobals.InitializeForm(Me)
        End Sub

        Private Sub ProcessSheetSelection(sender As Object, e As EventArgs)
            Dim hiddenCount, answer As Integer
            Dim visibleName As String
            Dim wb As Excel.Workbook
            Dim visibility, index, sheetCount As Integer
            Dim selectedName As String

            Try
                BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)

                If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then Exit Sub

                Dim activeBook As Excel.Workbook = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook

                ' A workbook with protected structure is reported and left untouched.
                If GetProtectStructure(activeBook) Then
                    MsgBox(GetResourceString(536462), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If

                hiddenCount = 0
                ' Cancel exits before any change, Yes later writes 2 and No writes 0.
                answer = MsgBox(GetResourceString(536508), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, GetResourceString(536684))
                If answer = MsgBoxResult.Cancel Then Exit Sub

                If CType(GetSheetList(Me), ListBox).SelectedItems.Count = 0 Then Exit Sub

                visibleName = ""
                ' Screen updating is restored at the normal end, while the catch path leaves
                ' restoration to RestoreExcelState.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                wb = activeBook

                For Each selectedName In CType(GetSheetList(Me), ListBox).SelectedItems
                    visibleName = ""
                    sheetCount = wb.Sheets.Count

                    ' The scan finds the name of the only visible sheet, and visibleName ends
                    ' empty when none or two or more are visible. With A visible and B not, it
                    ' yields "A". With A and B both visible, the second hit clears the name.
                    For index = 1 To sheetCount
                        If CallByName(wb.Sheets(index), ResourceStrings.StringTable.GetString(133964), CallType.Get) = Excel.XlSheetVisibility.xlSheetVisible Then
                            If visibleName = "" Then
                                visibleName = CStr(CallByName(wb.Sheets(index), GetResourceString(8238), CallType.Get))
                            Else
                                visibleName = ""
                                Exit For
                            End If
                        End If
                    Next

                    ' The check is redone for each item because each change can lower the visible
                    ' count. Selecting A, B and C when only those are visible changes A and B,
                    ' then stops at C with hiddenCount at 2. The Exit For leaves the earlier
                    ' changes in place.
                    If visibleName = selectedName Then
                        MsgBox(GetResourceString(536712), MsgBoxStyle.Critical, GetResourceString(248062))
                        Exit For
                    End If

                    visibility = 0
                    If answer = MsgBoxResult.Yes Then
                        visibility = 2
                    End If

                    CallByName(wb.Sheets(selectedName), ResourceStrings.StringTable.GetString(133964), CallType.Let, visibility)
                    hiddenCount = hiddenCount + 1
                Next

                wb = Nothing
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                ' The navigation and the list are refreshed after the loop, so the list reflects
                ' the new sheet states.
                RefreshNavigation(GetAddInInstance())
                ApplySheetVisibility()

                If hiddenCount > 0 Then
                    ' The number of changed sheets is appended to the message text.
                    MsgBox(ResourceStrings.StringTable.GetString(536742) & hiddenCount, MsgBoxStyle.Information, GetResourceString(380))
                End If

            Catch ex As Exception
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
