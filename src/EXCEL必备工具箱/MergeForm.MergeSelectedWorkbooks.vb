' Merges worksheets listed in two shared arrays into the active workbook. The form hides itself,
' checks the active sheet and shows an option dialog. After the dialog, WorkbookPaths and
' SheetTitles are read as parallel arrays indexed from 1. Each listed sheet is opened from its
' source workbook and copied after the last sheet or before the first, depending on two option
' controls. The copy is then passed with its workbook name to CopySheetAndRename, and on success
' or error the source workbook and both forms are closed.
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MergeForm
        Inherits System.Windows.Forms.Form

        Private Sub MergeSelectedWorkbooks()

            Dim theSht As Worksheet
            Dim wb As Workbook
            Dim theBookName As String
            Dim DyN As Integer
            Dim j As Integer
            Dim xlApp As Microsoft.Office.Interop.Excel.Application
            Dim n As Integer
            Dim I As Integer
            Dim te As Boolean

            Dim ec As Workbook = Nothing
            Dim sht As Worksheet = Nothing
            Dim xxx As Worksheet = Nothing
            Dim tt12 As New 进度

            Dim gy As Worksheet
            Dim Ecc As Exception

            Try
                MethodCaller.ApplyAction(Me, MethodCaller.Hide)
                ' Both arrays are cleared before the dialog so that no list from an earlier run is
                ' merged. The code after the dialog reads them, so if they are still Nothing,
                ' UBound throws and the Catch block runs.
                ExcelExport.AddinGlobals.WorkbookPaths = Nothing
                ExcelExport.AddinGlobals.SheetTitles = Nothing
                ' CheckSheet below needs an active sheet, so an Excel instance with no workbooks
                ' gets a new one first.
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                theSht = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Worksheet)
                Validation.ExcelHelper.CheckSheet(theSht, True)

                Dim state As New OptionSelectionState
                BooleanSetter.Bind(state.cWJJ, ControlStateReader.GetValue(CwjjCheckBox, ControlStateReader.Checked), BooleanSetter.Checked)
                BooleanSetter.Bind(state.Czml, ControlStateReader.GetValue(CzmlCheckBox, ControlStateReader.Checked), BooleanSetter.Checked)
                state.Option1_Checked = False
                state.Option2_Checked = True
                DialogShower.ShowDialog(state, DialogShower.ShowDialogResult)
                ' With nothing selected, the form is shown again and nothing is merged.
                If state.SelectedCount = 0 Then
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    Exit Sub
                End If

                ' The path check runs only when the active sheet has at most 65536 rows. The first
                ' five characters of each path, lowercased, are compared with two resource
                ' strings, and any match stops the merge with an error message.
                If GetRangeCount(CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Worksheet).Rows) <= 65536 Then
                    te = False
                    DyN = UBound(ExcelExport.AddinGlobals.WorkbookPaths, 1)
                    For j = 1 To DyN
                        If TextFunctions.Invoke(TextOperations.Invoke(ExcelExport.AddinGlobals.WorkbookPaths(j), 5, TextOperations.LeftPart), TextFunctions.LowerCase) = ResourceStrings.StringTable.GetString(54920) Or TextFunctions.Invoke(TextOperations.Invoke(ExcelExport.AddinGlobals.WorkbookPaths(j), 5, TextOperations.LeftPart), TextFunctions.LowerCase) = ResourceStrings.StringTable.GetString(54934) Then
                            te = True
                            Exit For
                        End If
                    Next
                    If te Then
                        MsgBox(ResourceStrings.StringTable.GetString(245184), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                        MethodCaller.ApplyAction(Me, MethodCaller.Show)
                        Exit Sub
                    End If
                End If

                ' A workbook with protected structure cannot take new sheets, so the merge stops
                ' before anything is opened or copied.
                If ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.ProtectStructure Then
                    MsgBox(ResourceStrings.StringTable.GetString(661024), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    Exit Sub
                End If

                wb = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
                xlApp = ExcelExport.AddinGlobals.ExcelApp
                ' Alerts are turned off so that closing source workbooks with Close(False) raises
                ' no prompts. Both settings are restored after the loop.
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                Global.MethodCaller.Bind(tt12, Global.MethodCaller.Show)

                n = UBound(ExcelExport.AddinGlobals.SheetTitles, 1)
                For I = 1 To n
                    NameTextSetter.Bind(tt12.TitleLabel, ExcelExport.AddinGlobals.SheetTitles(I), NameTextSetter.Text)
                    ' DoEvents lets the progress form repaint the current title while the loop
                    ' keeps running.
                    RuntimeCaller.Handle(RuntimeCaller.DoEvents)

                    ' WorkbookPaths holds full paths and SheetTitles holds sheet names in step with
                    ' it. Entries that point at the active workbook itself are skipped.
                    If ExcelExport.AddinGlobals.WorkbookPaths(I) <> wb.FullName Then
                        ' Only one source workbook stays open in ec. Consecutive entries with the
                        ' same path reuse it, and a new path closes it unsaved before the next one
                        ' opens. For example, paths A, A, B open A once and B once, but A, B, A
                        ' open A twice.
                        If ec Is Nothing Then
                            ec = xlApp.Workbooks.Open(ExcelExport.AddinGlobals.WorkbookPaths(I))
                            sht = CType(ec.Sheets(ExcelExport.AddinGlobals.SheetTitles(I)), Worksheet)
                        ElseIf ExcelExport.AddinGlobals.WorkbookPaths(I) = ec.FullName Then
                            sht = CType(ec.Sheets(ExcelExport.AddinGlobals.SheetTitles(I)), Worksheet)
                        Else
                            ec.Close(False)
                            ec = xlApp.Workbooks.Open(ExcelExport.AddinGlobals.WorkbookPaths(I))
                            sht = CType(ec.Sheets(ExcelExport.AddinGlobals.SheetTitles(I)), Worksheet)
                        End If

                        theBookName = CleanFormulaText(ec.Name)

                        ' A sheet is skipped when its used-range address and a property of A1,
                        ' read by name through CallByName, both equal resource strings.
                        If Not (sht.UsedRange.Address(ReferenceStyle:=XlReferenceStyle.xlA1) = CStr(GetResourceText(49302)) And CStr(CallByName(sht.Cells(1, 1), CStr(GetResourceText(21678)), CallType.Get)) = CStr(GetResourceText(92380))) Then
                            ' The two options are checked independently, so with both on the sheet
                            ' is copied twice, once at each end.
                            If ControlStateReader.GetValue(GetOptionFive(Me), ControlStateReader.Checked) Then
                                sht.Copy(After:=wb.Sheets(wb.Sheets.Count))
                                ' For Excel versions below 12, CopyFormulas copies formulas from
                                ' the source into the new copy, which Copy leaves as the active
                                ' sheet.
                                If ExcelExport.AddinGlobals.ExcelVersion < 12 Then
                                    gy = CType(wb.ActiveSheet, Worksheet)
                                    CopyFormulas(sht, gy)
                                End If
                            End If

                            If ControlStateReader.GetValue(Option6, ControlStateReader.Checked) Then
                                sht.Copy(Before:=wb.Sheets(1))
                                If ExcelExport.AddinGlobals.ExcelVersion < 12 Then
                                    gy = CType(wb.ActiveSheet, Worksheet)
                                    CopyFormulas(sht, gy)
                                End If
                            End If

                            ' Whatever sheet is active now is handed to CopySheetAndRename
                            ' together with the cleaned source book name. If neither option is on,
                            ' that is the sheet that was active before the copy step.
                            xxx = CType(wb.ActiveSheet, Worksheet)
                            CopySheetAndRename(sht, xxx, theBookName)
                        End If
                    End If
                Next

                ' The merge form and the progress form are both closed before the last source
                ' workbook is released.
                Global.MethodCaller.Bind(Me, Global.MethodCaller.Close)
                Global.MethodCaller.Bind(tt12, Global.MethodCaller.Close)
                If ec IsNot Nothing Then
                    ec.Close(False)
                End If
                ec = Nothing
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                xlApp = Nothing

            Catch Ecc
                ' On any error, the error is reported, the open source workbook is closed unsaved,
                ' and both forms are closed.
                ExcelExport.AddinGlobals.ReportError()
                If ec IsNot Nothing Then
                    ec.Close(False)
                End If
                Global.MethodCaller.Bind(Me, Global.MethodCaller.Close)
                If tt12 IsNot Nothing Then
                    Global.MethodCaller.Bind(tt12, Global.MethodCaller.Close)
                End If
            End Try

        End Sub

    End Class
End Namespace
