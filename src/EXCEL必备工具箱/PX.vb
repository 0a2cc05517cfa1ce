' Two button handlers for the form act on the sheets selected in List1, using the shared
' AddinGlobals.ExcelApp session. Both leave empty sessions and structure-protected workbooks
' untouched, and switch screen updating off while they work. The hide handler runs a method named
' in the resource table on each selected sheet, then drops it from the list. The show handler
' makes every selected non-visible sheet visible. Both then refresh the add-in's navigation and
' report how many sheets they changed.
Imports Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports OfficeAddIn

Namespace EXCEL必备工具箱
Partial Public Class PX
    Inherits System.Windows.Forms.Form

    Private Sub HideSelectedSheets(sender As Object, e As EventArgs)

        Try
            Dim Index As Integer
            Dim SheetName As String
            Dim ActiveWB As Workbook
            Dim WB As Workbook
            Dim SheetIndex As Integer
            Dim SheetCount As Integer
            Dim VisibleName As String
            Dim Last As Integer

            Me.TopMost = False

            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Exit Sub
            End If

            ActiveWB = AddinGlobals.ExcelApp.ActiveWorkbook

            If ActiveWB.ProtectStructure Then
                MsgBox("已含有工作表保护，无法批量显示隐藏工作表", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            Last = 0
            SheetName = ""

            ' Nothing is changed unless the user answers Yes, so screen updating is still on when
            ' this exits.
            If MsgBox(ResourceStrings.StringTable.GetString(536770), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            AddinGlobals.ExcelApp.ScreenUpdating = False
            WB = ActiveWB

            ' The selection is walked from its last item down to the first, because
            ' List1.Items.Remove shrinks SelectedItems after each pass.
            Index = List1.SelectedItems.Count - 1

            Do While Index >= 0

                Try
                    SheetName = CStr(List1.SelectedItems(Index))
                Catch ex As Exception
                    ' If the selection shrank more than expected and Index is now out of range,
                    ' this falls back to the first remaining selected item.
                    Index = 0
                    SheetName = CStr(List1.SelectedItems(Index))
                End Try

                VisibleName = ""
                SheetCount = WB.Sheets.Count

                ' VisibleName ends non-empty only when the workbook has exactly one visible sheet.
                ' For example, with A visible, B hidden and C visible, it holds A's name until C
                ' clears it and ends the loop.
                For SheetIndex = 1 To SheetCount
                    If WB.Sheets(SheetIndex).Visible = XlSheetVisibility.xlSheetVisible Then
                        If VisibleName <> "" Then
                            VisibleName = ""
                            Exit For
                        End If
                        VisibleName = CStr(CallByName(WB.Sheets(SheetIndex), ResourceStrings.StringTable.GetString(8238), CallType.Get))
                    End If
                Next

                ' This stops the whole batch rather than acting on the workbook's only visible
                ' sheet.
                If VisibleName = SheetName Then
                    MsgBox(ResourceStrings.StringTable.GetString(536854), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(248062))
                    Exit Do
                End If

                ' Very-hidden sheets are first made ordinarily hidden, before the named method
                ' runs on them.
                If WB.Sheets(SheetName).Visible = XlSheetVisibility.xlSheetVeryHidden Then
                    ActiveWB.Sheets(SheetName).Visible = XlSheetVisibility.xlSheetHidden
                End If

                ' Alerts and events are off only around the named call, and are turned back on
                ' before the next item.
                AddinGlobals.ExcelApp.DisplayAlerts = False
                AddinGlobals.ExcelApp.EnableEvents = False

                CallByName(WB.Sheets(SheetName), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                List1.Items.Remove(SheetName)

                AddinGlobals.ExcelApp.DisplayAlerts = True
                AddinGlobals.ExcelApp.EnableEvents = True

                Last = Last + 1
                Index = Index - 1
            Loop

            WB = Nothing
            AddinGlobals.ExcelApp.ScreenUpdating = True

            List1.Refresh()

            AddInHost.ThisAddIn.刷新导航()

            ' This runs after the navigation refresh, and only when the loop finished without an
            ' exception.
            ApplySheetVisibility()

            If Last > 0 Then
                MsgBox(String.Format("共隐藏了[{0}]个工作表。", Last), MsgBoxStyle.Information, "提示")
            End If

        Catch ex As Exception
            ' Any error restores Excel's settings, reports the error and releases the Excel application.
            Try
                AddinGlobals.ExcelApp.EnableEvents = True
            Catch
            End Try
            MsgBox(ex.Message, MsgBoxStyle.Critical, "提示")
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub ShowSelectedSheets(sender As Object, e As EventArgs)

        Try
            Dim SheetName As String
            Dim ActiveWB As Workbook
            Dim WB As Workbook
            Dim Last As Integer

            Me.TopMost = False

            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Exit Sub
            End If

            ActiveWB = AddinGlobals.ExcelApp.ActiveWorkbook

            If ActiveWB.ProtectStructure Then
                MsgBox("已含有工作表保护，无法批量显示隐藏工作表", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            Last = 0

            AddinGlobals.ExcelApp.ScreenUpdating = False
            WB = ActiveWB

            ' Each selected item is read as a sheet name. Sheets that are already visible are
            ' skipped and not counted, so Last counts only sheets whose state changed.
            For Each SheetName In List1.SelectedItems
                If WB.Sheets(SheetName).Visible <> XlSheetVisibility.xlSheetVisible Then
                    WB.Sheets(SheetName).Visible = XlSheetVisibility.xlSheetVisible
                    Last = Last + 1
                End If
            Next

            WB = Nothing
            AddinGlobals.ExcelApp.ScreenUpdating = True

            AddInHost.ThisAddIn.刷新导航()

            If Last > 0 Then
                MsgBox(String.Format("已显示了[{0}]个隐藏工作表。", Last), MsgBoxStyle.Information, "提示")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "提示")
            ' An error partway through the loop leaves earlier sheets visible, and the count is
            ' not shown.
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

End Class
End Namespace
