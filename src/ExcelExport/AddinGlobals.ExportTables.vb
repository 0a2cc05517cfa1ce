' Exports the selected sheets of the active workbook to a file chosen in a save dialog. The
' selection is copied into a new workbook, which may optionally be reduced to values. In the new
' workbook, cells matching three lookup strings are then overwritten with the value at the same
' address on the same-named sheet of the source workbook. Calculation mode is set to manual during
' the copy and restored afterwards, and the outer error handler also restores it and calls
' RestoreExcelState.
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.CompilerServices

Namespace ExcelExport
    Partial Module AddinGlobals
        ''' <summary>
        ''' Takes no arguments and works on ExcelApp; an exception raised after the first check ends
        ''' in the outer Catch instead of reaching the caller.
        ''' </summary>
        Public Sub 导出表格()
            Dim 原计算方式 As Integer
            Dim 保留公式 As Boolean
            Dim ZTL As String
            Dim 文件类型 As Integer
            Dim dlbz As String
            Dim oExcel As Microsoft.Office.Interop.Excel.Application
            Dim smd As SaveFileDialog
            Dim 源工作簿 As Workbook
            Dim NSD As Workbook
            Dim wbk As Workbook
            Dim HTL As List(Of String)
            Dim tws As String
            Dim zs As Integer
            Dim YS0 As Worksheet
            Dim 临时sheet As Worksheet
            Dim 替换的单元格 As Range
            Dim VF7 As Range
            Dim YOJ As String
            Dim 值sheet As Worksheet
            Dim 当前sheet As Worksheet
            ' Row state recorded per sheet before ShowAllRows, so that the original row state can
            ' be put back after the values paste.
            Dim 行记录 As Dictionary(Of Integer, ObjectTester.RowStateHelper.CellRecord)

            原计算方式 = ExcelApp.Calculation
            Try
                ' With no workbook open there is nothing to copy, so the method stops before
                ' changing any application state.
                If ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(GetString(481852), MsgBoxStyle.Critical, GetString(512))
                    Exit Sub
                End If

                源工作簿 = ExcelApp.ActiveWorkbook
                保留公式 = True
                ZTL = ""
                文件类型 = 0
                oExcel = ExcelApp
                ' With several sheets selected, a suffix string is appended to the suggested file
                ' name.
                If oExcel.ActiveWindow.SelectedSheets.Count > 1 Then
                    ZTL = GetString(695008)
                End If

                smd = New SaveFileDialog
                smd.InitialDirectory = FileIO.SpecialDirectories.Desktop
                ' The suggested name is read from the active sheet by late binding and then has
                ' ZTL appended.
                smd.FileName = CStr(CallByName(ExcelApp.ActiveSheet, GetString(7454), CallType.Get) & ZTL)
                smd.Filter = GetString(695020)
                smd.Title = GetString(695128)
                ' Cancelling leaves calculation untouched, since the calculation mode is changed
                ' only after the dialog closes.
                If smd.ShowDialog() <> DialogResult.OK Then
                    smd.Dispose()
                    Exit Sub
                End If

                文件类型 = smd.FilterIndex
                dlbz = smd.FileName
                smd.Dispose()
                ExcelApp.Calculation = XlCalculation.xlCalculationManual

                Try
                    ' Copy with no destination makes Excel create a new workbook, which becomes
                    ' the active workbook and is read below as NSD.
                    oExcel.ActiveWindow.SelectedSheets.Copy()
                Catch ex As Exception
                    ' On error 1004 the sheets are copied one at a time; their names are collected
                    ' first because the selection changes while copying.
                    If Err.Number = 1004 Then
                        wbk = Nothing
                        HTL = New List(Of String)
                        For zs = 1 To oExcel.ActiveWindow.SelectedSheets.Count
                            HTL.Add(CStr(CallByName(oExcel.ActiveWindow.SelectedSheets(zs), GetString(7454), CallType.Get)))
                        Next
                        CallByName(oExcel.ActiveWindow.SelectedSheets(1), GetString(12068), CallType.Method)
                        For Each tws In HTL
                            ' The first copy creates the new workbook, captured as wbk; each later
                            ' sheet is placed relative to wbk's last worksheet, so the order
                            ' follows the selection.
                            If wbk Is Nothing Then
                                CallByName(源工作簿.Sheets(tws), GetString(12034), CallType.Method)
                                wbk = oExcel.ActiveWorkbook
                            Else
                                NewLateBinding.LateCall(源工作簿.Sheets(tws), Nothing, GetString(12034), New Object() {wbk.Worksheets(wbk.Worksheets.Count)}, New String() {GetString(105878)}, Nothing, Nothing, True)
                            End If
                        Next
                    Else
                        ' Any other error restores Excel state and is rethrown to the outer
                        ' handler, which also restores calculation.
                        RestoreExcelState()
                        Throw
                    End If
                End Try

                oExcel = Nothing
                NSD = ExcelApp.ActiveWorkbook
                ' Screen updating stays off through the value conversion and the replacements, and
                ' is turned back on before saving.
                ExcelApp.ScreenUpdating = False

                ' Answering No converts every worksheet of the new workbook to static values and
                ' turns off the protection handling of the first search below.
                If MsgBox(GetString(695164), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetString(512)) = MsgBoxResult.No Then
                    保留公式 = False
                    If ExcelApp.ActiveWindow.SelectedSheets.Count > 1 Then
                        CallByName(NSD, GetString(12068), CallType.Method)
                    End If

                    For Each 值sheet In NSD.Worksheets
                        当前sheet = 值sheet
                        ' A failure in the Protect/Unprotect pass is ignored; the check that
                        ' follows then reports any sheet still protected instead of pasting on it.
                        If IsContentProtected(值sheet) Then
                            Try
                                值sheet.Protect(DrawingObjects:=True, Contents:=True, AllowFiltering:=True)
                                值sheet.Unprotect()
                            Catch ex As Exception
                            End Try
                        End If

                        If IsContentProtected(当前sheet) Then
                            MsgBox(GetString(167314) & 当前sheet.Name & GetString(695186), MsgBoxStyle.Information, GetString(512))
                        Else
                            行记录 = ObjectTester.RowStateHelper.SaveState(值sheet)
                            ' ShowAllRows runs only when SaveState recorded rows, so that every
                            ' row takes part in the copy and paste; RestoreState then reapplies
                            ' the recorded state.
                            If 行记录.Keys.Count > 0 Then
                                ShowAllRows(值sheet)
                            End If
                            当前sheet.Cells.Copy()
                            当前sheet.Cells.PasteSpecial(XlPasteType.xlPasteValues, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            ObjectTester.RowStateHelper.RestoreState(值sheet, 行记录)
                            ' The sheet is activated before a late-bound method is called on its
                            ' first cell, and a failure of that call is ignored.
                            ActivateSheet(当前sheet)
                            Try
                                CallByName(当前sheet.Cells(1), GetString(12068), CallType.Method)
                            Catch ex As Exception
                            End Try
                            当前sheet = Nothing
                            ' Clears copy mode so the next sheet does not start with a pending
                            ' clipboard selection.
                            ExcelApp.CutCopyMode = False
                        End If
                    Next
                End If

                ' Calculation is restored before the replacement pass that follows.
                ExcelApp.Calculation = 原计算方式
                替换的单元格 = Nothing
                YOJ = ""

                ' Each exported sheet is paired with the source sheet of the same name.
                For Each YS0 In NSD.Worksheets
                    临时sheet = CType(源工作簿.Sheets(YS0.Name), Worksheet)

                    替换的单元格 = YS0.Cells.Find(GetString(53704), , XlFindLookIn.xlValues, XlLookAt.xlWhole, , XlSearchDirection.xlNext)
                    ' For the first lookup string, a protected sheet in formula-keeping mode gets
                    ' a Protect/Unprotect pass; if it stays protected, a message is shown and the
                    ' whole sheet is skipped, including the other two searches.
                    If 替换的单元格 IsNot Nothing Then
                        If 保留公式 Then
                            If IsContentProtected(YS0) Then
                                YS0.Protect(DrawingObjects:=True, Contents:=True, AllowFiltering:=True)
                                YS0.Unprotect()
                            End If
                        End If
                        If YS0.ProtectContents Then
                            MsgBox(GetString(695214), MsgBoxStyle.Information, GetString(512))
                            Continue For
                        End If
                        YOJ = ""
                        ' FindNext wraps around, so the loop stops when it returns to the first
                        ' cell that still matches after its overwrite.
                        Do
                            ' The replacement comes from the same address on the source sheet; for
                            ' example, a match at $C$5 receives the source sheet's $C$5 value.
                            VF7 = 临时sheet.Range(替换的单元格.Address)
                            替换的单元格.Value = VF7.Value
                            ' YOJ holds the first cell that still equals the search text after its
                            ' overwrite, and the loop ends when FindNext comes back to that cell
                            ' or returns Nothing.
                            If YOJ = "" AndAlso StrComp(CStr(替换的单元格.Value), GetString(53704), CompareMethod.Text) = 0 Then YOJ = 替换的单元格.Address
                            替换的单元格 = YS0.Cells.FindNext(替换的单元格)
                        Loop While 替换的单元格 IsNot Nothing AndAlso 替换的单元格.Address <> YOJ
                    End If

                    替换的单元格 = YS0.Cells.Find(GetString(53672), , XlFindLookIn.xlValues, XlLookAt.xlWhole, , XlSearchDirection.xlNext)
                    If 替换的单元格 IsNot Nothing Then
                        ' For the second string, a protected sheet is skipped with no message and
                        ' no unprotect attempt, which also skips the third search.
                        If YS0.ProtectContents Then
                            Continue For
                        End If
                        YOJ = ""
                        Do
                            VF7 = 临时sheet.Range(替换的单元格.Address)
                            替换的单元格.Value = VF7.Value
                            If YOJ = "" AndAlso StrComp(CStr(替换的单元格.Value), GetString(53672), CompareMethod.Text) = 0 Then YOJ = 替换的单元格.Address
                            替换的单元格 = YS0.Cells.FindNext(替换的单元格)
                        Loop While 替换的单元格 IsNot Nothing AndAlso 替换的单元格.Address <> YOJ
                    End If

                    替换的单元格 = YS0.Cells.Find(GetString(53690), , XlFindLookIn.xlValues, XlLookAt.xlWhole, , XlSearchDirection.xlNext)
                    If 替换的单元格 IsNot Nothing Then
                        ' The third search tests IsContentProtected rather than ProtectContents,
                        ' and a protected sheet skips only this block.
                        If Not IsContentProtected(YS0) Then
                            YOJ = ""
                            Do
                                VF7 = 临时sheet.Range(替换的单元格.Address)
                                替换的单元格.Value = VF7.Value
                                If YOJ = "" AndAlso StrComp(CStr(替换的单元格.Value), GetString(53690), CompareMethod.Text) = 0 Then YOJ = 替换的单元格.Address
                                替换的单元格 = YS0.Cells.FindNext(替换的单元格)
                            Loop While 替换的单元格 IsNot Nothing AndAlso 替换的单元格.Address <> YOJ
                        End If
                    End If
                Next

                ExcelApp.ScreenUpdating = True
                ' With alerts off, SaveAs does not prompt, for example when overwriting an
                ' existing file.
                ExcelApp.DisplayAlerts = False

                ' The .xls format is used only when ExcelVersion is 12 or more, the new workbook
                ' is Open XML with or without macros, and the second filter was chosen; otherwise
                ' SaveAs uses its default format.
                If ExcelVersion >= 12 And (GetFileFormat(NSD) = XlFileFormat.xlOpenXMLWorkbook Or NSD.FileFormat = XlFileFormat.xlOpenXMLWorkbookMacroEnabled) And 文件类型 = 2 Then
                    ' xlExcel8 saves as an Excel 97-2003 .xls file.
                    NSD.SaveAs(dlbz, XlFileFormat.xlExcel8)
                Else
                    NSD.SaveAs(dlbz)
                End If

                ' The workbook is switched to read-only and closed without saving again, so the
                ' saved file is the only output.
                NSD.ChangeFileAccess(XlFileAccess.xlReadOnly)
                NSD.Close(False)
                NSD = Nothing
                ExcelApp.DisplayAlerts = True
                ' The success message appears only after the file has been saved and closed.
                MsgBox(GetString(695320), MsgBoxStyle.Information, GetString(512))
            Catch ex As Exception
                ' Any failure in the outer block ends here without a message, restoring
                ' calculation mode and then the rest of the Excel state.
                ExcelApp.Calculation = 原计算方式
                RestoreExcelState()
            End Try
        End Sub
    End Module
End Namespace
