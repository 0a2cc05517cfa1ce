Namespace EXCEL必备工具箱
Partial Public Class UndoSettingsForm
	Inherits Form

	Public WithEvents List1 As ListBox

	Public WithEvents Option2 As RadioButton

	Public WithEvents Check1 As CheckBox

#Region "属性、方法"
	'生成窗体实例
	Friend Function Instance(RB1 As ExcelToolsRibbon) As Object
		_boundHost = RB1
	End Function
#End Region
#Region "全局变量"
	  '公共部分
	Private _boundHost As ExcelToolsRibbon
	Private _isBusy As Boolean = True
#End Region

	'加载
	Private Sub OnFormLoad2(sender As Object, e As EventArgs) Handles MyBase.Load
		Try
			FormPropertySetter.Bind(Me, ExcelExport.AddinGlobals.GetFormIcon(Me), FormPropertySetter.Icon)
			' Protected-view documents are not in the Workbooks collection, so the active one is
			' switched to editing before the workbook count is checked.
			If GetProtectedViewCount(ExcelExport.AddinGlobals.ExcelApp.ProtectedViewWindows) > 0 Then '如果有文档处于保护视图，就点击启用编辑按钮
				If ExcelExport.AddinGlobals.ExcelApp.ActiveProtectedViewWindow IsNot Nothing Then
					ExcelExport.AddinGlobals.ExcelApp.ActiveProtectedViewWindow.Edit()
				End If
			End If
			' A workbook is added when none is open, so ActiveWorkbook in the loop below is never
			' Nothing.
			If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then
				ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
			End If

			Dim letters As String() = Validation.ExcelHelper.GetLastColumnLetter(True).Split(New Char() {","c})
			ListItemAdder.Bind(GetComboItems(GetStatusCombo(Me)), letters, ListItemAdder.AddRange)
			NumberSetter.Bind(cCOL, 0, NumberSetter.Value)
			BooleanSetter.ApplyFormState(cCOL, False, BooleanSetter.Enabled)
			NumberSetter.Bind(cCOL, 12, NumberSetter.MaxDropDownItems)
			BooleanSetter.Bind(GetFrame1(Me), False, BooleanSetter.Visible)

			Dim x As Microsoft.Office.Interop.Excel.Application = ExcelExport.AddinGlobals.ExcelApp
			' A custom property is listed only when the first three characters of the value read
			' by the first name match the resource prefix.
			For Each g As Object In x.ActiveWorkbook.CustomDocumentProperties
				If Strings.Left(CStr(CallByName(g, CStr(GetResourceString(8238)), CallType.Get)), 3) = ResourceStrings.StringTable.GetString(49314) Then
					ListItemAdder.AddItem(GetListItems(List1), CallByName(g, ResourceStrings.StringTable.GetString(21678), CallType.Get), ListItemAdder.Add)
				End If
			Next
			' When the check on the list is positive, Option1 is selected; otherwise Option1 is
			' cleared and Option2 is selected.
			If PropertyReader.Bind(GetListItems(List1), PropertyReader.Count) > 0 Then
				BooleanSetter.Bind(GetOption1(Me), True, BooleanSetter.Checked)
			Else
				BooleanSetter.Bind(GetOption1(Me), False, BooleanSetter.Enabled)
				BooleanSetter.Bind(Option2, True, BooleanSetter.Checked)
			End If
			' The local reference to the Excel application is released once the property scan is
			' done.
			x = Nothing

			' An empty saved value selects Option5, and any other value selects Option6.
			If CStr(GetSetting(ResourceStrings.StringTable.GetString(628514))) = "" Then
				BooleanSetter.Bind(GetOption5(Me), True, BooleanSetter.Checked)
			Else
				BooleanSetter.Bind(GetOption6(Me), True, BooleanSetter.Checked)
			End If
			If CStr(GetSetting(GetResourceString(628832))) = "" Then
				BooleanSetter.Bind(Check1, True, BooleanSetter.Checked)
			Else
				BooleanSetter.Bind(GetCheck1(Me), False, BooleanSetter.Checked)
			End If
			If ControlStateReader.Bind(GetOption5(Me), ControlStateReader.Checked) Then
				BooleanSetter.Bind(GetCheck1(Me), False, BooleanSetter.Visible)
				BooleanSetter.Bind(GetPanel1(Me), False, BooleanSetter.Visible)
			Else
				BooleanSetter.Bind(GetCheck1(Me), True, BooleanSetter.Visible)
				BooleanSetter.Bind(GetPanel1(Me), True, BooleanSetter.Visible)
			End If
			If CStr(GetSetting(ResourceStrings.StringTable.GetString(628856))) = ResourceStrings.StringTable.GetString(10170) Then
				BooleanSetter.Bind(GetHeaderLabel(Me), True, BooleanSetter.Checked)
			Else
				BooleanSetter.Bind(GetHeaderLabel(Me), False, BooleanSetter.Checked)
			End If
			If CStr(GetSetting(GetResourceString(628878))) = CStr(GetResourceString(10170)) Then
				BooleanSetter.Bind(cLBT, True, BooleanSetter.Checked)
			Else
				BooleanSetter.Bind(cLBT, False, BooleanSetter.Checked)
			End If
			If ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(628900)) = CStr(GetResourceString(10170)) Then
				BooleanSetter.Bind(GetCheckZX(Me), True, BooleanSetter.Checked)
			Else
				BooleanSetter.Bind(GetCheckZX(Me), False, BooleanSetter.Checked)
			End If
			' Saved text and numbers are applied only when the setting is non-empty, so blank
			' settings leave the control defaults.
			If ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(628920)) <> "" Then
				NameTextSetter.Bind(GetStatusCombo(Me), CStr(GetSetting(ResourceStrings.StringTable.GetString(628920))), NameTextSetter.Text)
			End If
			If ExcelExport.AddinGlobals.ReadSetting(CStr(GetResourceString(628938))) <> "" Then
				NumberSetter.Bind(GetRowValue(Me), New Decimal(NumberParser.Bind(ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(628938)), NumberParser.NumberValue)), NumberSetter.Value)
			End If

			ExcelExport.AddinGlobals.LayoutFormControls(Me)
			' This is reached only when every step above succeeds; an exception goes to ResetState
			' instead.
			_isBusy = False
		Catch ex As Exception
			ExcelExport.AddinGlobals.RestoreExcelState()
		End Try
	End Sub
End Class
End Namespace
