Option Strict Off
Imports ExcelExport
Imports SheetExport
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

	Private Sub OnCountUsedCellsClick(sender As Object, e As EventArgs)
		Dim workbook As Excel.Workbook
		Dim target As Excel.Range
		Dim total As Long
		Dim sheet As Excel.Worksheet
		Try
			If AddinGlobals.GetKeyState(17) < 0 Then
				Dim helpForm As New HelpForm
				helpForm.Tag = CallByName(sender, "", CallType.Get)
				helpForm.Show()
				Exit Sub
			End If
			' With no workbook open, ActiveWorkbook would be Nothing, so this exits silently.
			If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
			workbook = AddinGlobals.ExcelApp.ActiveWorkbook
			sheet = AddinGlobals.ExcelApp.ActiveSheet
			workbook.Windows(1).DisplayFormulas = False
			target = Nothing
			total = 0
			' A protected active sheet stops the selection and sheet scopes; workbook scope skips it.
			If sheet.ProtectContents AndAlso Not Me.WorkbookScopeOption.Checked Then
				MsgBox("", MsgBoxStyle.Information, "")
				Exit Sub
			End If
			If Me.FirstRadioButton.Checked Then
				If TypeName(AddinGlobals.ExcelApp.Selection) <> "" Then
					MsgBox("", MsgBoxStyle.Information, "")
					Exit Sub
				End If
				target = CType(AddinGlobals.ExcelApp.Selection, Excel.Range)
				' Intersect returns Nothing when the selection lies wholly outside the used range.
				target = AddinGlobals.ExcelApp.Intersect(target, sheet.UsedRange)
				If target Is Nothing Then
					MsgBox("", MsgBoxStyle.Information, "")
					Exit Sub
				End If
				AddinGlobals.ExcelApp.ScreenUpdating = False
				ExcelSheetExporter.PrepareRange(target, 0)
				total = CountMatchingCells(target)
			End If
			If Me.SheetScopeOption.Checked Then
				AddinGlobals.ExcelApp.ScreenUpdating = False
				target = sheet.UsedRange
				ExcelSheetExporter.PrepareRange(target, 0)
				total = CountMatchingCells(target)
			End If
			If Me.WorkbookScopeOption.Checked Then
				AddinGlobals.ExcelApp.ScreenUpdating = False
				ExcelSheetExporter.PrepareWorkbook(workbook, 1)
				' This reuses the sheet variable; protected sheets are skipped without notice.
				For Each sheet In workbook.Worksheets
					If Not sheet.ProtectContents Then
						target = sheet.UsedRange
						total += CountMatchingCells(target)
					End If
				Next
			End If
			' On an exception this line is skipped and the Catch block runs instead.
			AddinGlobals.ExcelApp.ScreenUpdating = True
			ExcelSheetExporter.RecordUsage("")
			If Me.chk_PLnotClosing.Checked Then
				Me.Activate()
			Else
				Me.Close()
			End If
			' The total is reported after the form has been closed or reactivated.
			MsgBox(String.Format("", total), MsgBoxStyle.Information, "")
		Catch ex As Exception
			AddinGlobals.RestoreExcelState()
		End Try
	End Sub
End Class
End Namespace
