Namespace EXCEL必备工具箱
    Partial Public Class KeyColumnMergeForm
        Inherits Form

        Private WithEvents refreshTimer As Timer

        Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            ' Records that the form is closing.
            _isClosing = True
        End Sub

        Private Sub OnTabDrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
            Dim tabs As TabControl = CType(GetMainTabControl(Me), TabControl)
            ExcelExport.AddinGlobals.DrawTabHeader(Me, tabs, e)
            SetMainTabControl(Me, tabs)
        End Sub

        Private Sub OnStatusCheck(ByVal sender As Object, ByVal e As EventArgs)
            ' Saves the main tab's state only when the _formLoaded check passes.
            If ObjectEquality.Bind(_formLoaded, False, False, ObjectEquality.ConditionalCompareObjectEqual) Then
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(11878), TextConverter.Bind(IntegerReader.Bind(GetMainTabControl(Me), IntegerReader.SelectedIndex), TextConverter.AsText))
            End If
        End Sub

        Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs)
            Try
                FormPropertySetter.Bind(Me, ExcelExport.AddinGlobals.GetFormIcon(Me), FormPropertySetter.Icon)
                ' Reopens on the last-used tab from the saved setting. Fix truncates toward zero
                ' before CInt, so a stored 2.7 gives 2, not 3.
                NumberSetter.Bind(GetMainTabControl(Me), CInt(Fix(NumberConverter.Bind(NumberConverter.Bind(ExcelExport.AddinGlobals.ReadSetting(CStr(GetBoxedInt(11878))), NumberConverter.NumberValue), NumberConverter.IntegerPart))), NumberSetter.SelectedIndex)
                ' Columns are read from the active sheet, so a blank workbook is added when none
                ' is open. Otherwise the column lookup has no sheet to read.
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add(ArgumentPasser.Bind(System.Reflection.Missing.Value, ArgumentPasser.GetObjectValue))
                End If
                ' One comma-separated column list is split once, and the same array fills all
                ' three drop-down lists.
                Dim items As String() = TextOperations.Bind(Validation.ExcelHelper.GetLastColumnLetter(True), New Char() {","c}, TextOperations.Split)
                ListItemAdder.Bind(CType(GetSourceComboBox(Me), ComboBox).Items, items, ListItemAdder.AddRange)
                NumberSetter.Bind(GetSourceComboBox(Me), 0, NumberSetter.SelectedIndex)
                BooleanSetter.ApplyFormState(GetSourceComboBox(Me), False, BooleanSetter.Enabled)
                NumberSetter.Bind(GetSourceComboBox(Me), 12, NumberSetter.MaxDropDownItems)
                ListItemAdder.Bind(GetComboBoxItems(ComboBox2), items, ListItemAdder.AddRange)
                NumberSetter.Bind(GetTargetComboBox(Me), 0, NumberSetter.SelectedIndex)
                BooleanSetter.ApplyFormState(GetTargetComboBox(Me), False, BooleanSetter.Enabled)
                NumberSetter.Bind(ComboBox2, 12, NumberSetter.MaxDropDownItems)
                ListItemAdder.Bind(CType(GetDataKeyComboBox(Me), ComboBox).Items, items, ListItemAdder.AddRange)
                NumberSetter.Bind(DB_comKEY, 0, NumberSetter.SelectedIndex)
                BooleanSetter.ApplyFormState(DB_comKEY, False, BooleanSetter.Enabled)
                NumberSetter.Bind(DB_comKEY, 12, NumberSetter.MaxDropDownItems)
                ' Set only after all three lists are filled. If any step throws, the Catch leaves
                ' it unchanged, and OnStatusCheck reads it before saving.
                _formLoaded = False
            Catch ex As Exception
                ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
                RunStartup()
                RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
            End Try
        End Sub

        Private Sub OnFormShown(ByVal sender As Object, ByVal e As EventArgs)
            ' Excel does not repaint while ScreenUpdating is False, so it is turned back on once
            ' the window is visible.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

    End Class
End Namespace
