Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports ExcelExport
Imports SheetExport
Imports Validation

' Moved aside from the BatchCellToolsForm pieces, whole and unchanged: the handlers that open a
' sub-dialog no class of the tree holds (DuplexOptionsForm, OptionsDialog, OptionsDialog2,
' OptionsForm2, HeaderFooterForm, ExportForm, ExportOptionsForm, ScwbyygsOptionsForm,
' PositionDialog, PLpicComment, FillRowsForm), or hand an existing one a member it lacks
' (AddTextToCellsForm.Instance; a third scope option on OptionsForm). Kept out of the build
' (App.vbproj).
Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form


    Private Sub OnFillClick(sender As Object, e As EventArgs)
        ' GetKeyState(17) reads the Ctrl key. A negative value means it is held down, so a plain
        ' click opens the option dialog and a Ctrl-click shows this button's help window.
        If ExcelExport.AddinGlobals.GetKeyState(17) >= 0 Then
            Try
                Dim frm As New PLpicComment
                ' The caption comes from a sender property named by a resource string and read
                ' through late binding, so any control type can be the sender.
                frm.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
                ' Passes this form's scope choice and keep-open setting on to the child dialog.
                frm.FW1.Checked = FirstRadioButton.Checked
                frm.FW2.Checked = SheetScopeOption.Checked
                frm.FW3.Checked = WorkbookScopeOption.Checked
                frm.chk_PLnotClosing.Checked = chk_PLnotClosing.Checked
                Me.Hide()
                frm.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(frm)
            Catch ex As Exception
                ' A failure is swallowed here after the global Excel references are cleared.
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
        Else
            Dim helpForm As New HelpForm
            helpForm.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
            helpForm.Show()
        End If
    End Sub

    Private Sub OnFillRowsClick(sender As Object, e As EventArgs)
        If ExcelExport.AddinGlobals.GetKeyState(17) >= 0 Then
            Try
                Dim frm As New FillRowsForm
                frm.FW1.Checked = FirstRadioButton.Checked
                frm.FW2.Checked = SheetScopeOption.Checked
                frm.FW3.Checked = WorkbookScopeOption.Checked
                frm.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
                frm.chk_PLnotClosing.Checked = chk_PLnotClosing.Checked
                Me.Hide()
                frm.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(frm)
            Catch ex As Exception
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
        Else
            Dim helpForm As New HelpForm
            helpForm.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
            helpForm.Show()
        End If
    End Sub


    Private Sub OpenOptionsDialog2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A negative key state means Ctrl is held, which opens the help window instead of the
        ' options dialog.
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm
            ' The caption is read late-bound from a property of sender named by resource 107170,
            ' so every control wired to this handler must have that property.
            helpForm.Text = CStr(CallByName(sender, CStr(GetResourceString(107170)), CallType.Get))
            helpForm.Show()
        Else
            Try
                ' The new dialog takes over this form's current choices before this form is hidden
                ' and hands itself to the dialog.
                Dim dialog As New OptionsDialog
                dialog.Text = CStr(CallByName(sender, CStr(GetResourceString(107170)), CallType.Get))
                GetTimezoneOptionOne(dialog).Checked = GetFormatOptionOne(Me).Checked
                dialog.FW2.Checked = SheetScopeOption.Checked
                GetTimezoneOptionThree(dialog).Checked = GetFormatOptionThree(Me).Checked
                GetTimezoneClosingFlag(dialog).Checked = GetNotClosingCheckBox(Me).Checked
                Me.Hide()
                dialog.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(dialog)
            Catch ex As Exception
                ' Any failure while building or showing the dialog is reported rather than thrown
                ' back to the event.
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End If
    End Sub

    Private Sub OpenAlternateDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm
            helpForm.Text = CStr(CallByName(sender, CStr(GetResourceString(107170)), CallType.Get))
            helpForm.Show()
        Else
            Try
                Dim PX As New DuplexOptionsForm
                PX.Text = CStr(CallByName(sender, CStr(GetResourceString(107170)), CallType.Get))
                PX.FW1.Checked = FirstRadioButton.Checked
                GetDuplexOptionTwo(PX).Checked = GetFormatOptionTwo(Me).Checked
                GetDuplexOptionThree(PX).Checked = WorkbookScopeOption.Checked
                GetDuplexClosingFlag(PX).Checked = GetNotClosingCheckBox(Me).Checked
                Me.Hide()
                PX.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(PX)
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End If
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' Virtual key 17 is Ctrl, and a negative GetKeyState result means it is held down; in that
        ' case a help window opens instead of the tool.
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm
            ' CallByName reads the sender's property named by the resource string at run time, so
            ' a sender without that property throws here, and nothing in this handler catches it.
            helpForm.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
            helpForm.Show()
        Else
            Dim GGG As New HeaderFooterForm
            GGG.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
            GetHeaderFooterOptionOne(GGG).Checked = FirstRadioButton.Checked
            GetHeaderFooterOptionTwo(GGG).Checked = SheetScopeOption.Checked
            GGG.FW3.Checked = WorkbookScopeOption.Checked
            GGG.chk_PLnotClosing.Checked = GetNotClosingCheckBox(Me).Checked
            ' The panel is hidden first and then passed to the sub-tool through Instance(Me),
            ' after the scope and keep-open settings have been copied across.
            Me.Hide()
            GGG.Instance(Me)
            Validation.ExcelHelper.RestoreFormState(GGG)
        End If
    End Sub

    Private Sub OnExportClick(sender As Object, e As EventArgs)
        Try
            Dim GGG As New ExportForm
            ' If no scope option is checked, none of these branches runs and the export form's own
            ' default selection stays.
            If FirstRadioButton.Checked Then
                GGG.FW.SelectedIndex = 0
            End If
            If SheetScopeOption.Checked Then
                GetGlxsOption(GGG).SelectedIndex = 1
            End If
            If WorkbookScopeOption.Checked Then
                GGG.FW.SelectedIndex = 2
            End If
            GGG.Tag = CallByName(sender, CStr(GetResourceString(107170)), CallType.Get)
            Me.Hide()
            GGG.Instance(Me)
            Validation.ExcelHelper.RestoreFormState(GGG)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnOptionsClick(sender As Object, e As EventArgs)
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm
            helpForm.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
            helpForm.Show()
        Else
            Try
                Dim GGG As New OptionsForm
                GGG.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
                GetScdOptionOne(GGG).Checked = GetFormatOptionOne(Me).Checked
                GGG.FW2.Checked = GetFormatOptionTwo(Me).Checked
                GetScdOptionThree(GGG).Checked = WorkbookScopeOption.Checked
                GGG.chk_PLnotClosing.Checked = GetNotClosingCheckBox(Me).Checked
                Me.Hide()
                GGG.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(GGG)
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End If
    End Sub

    Private Sub FormLoad(sender As Object, e As EventArgs)

        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm()
            helpForm.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
            helpForm.Show()
            Exit Sub
        End If

        Try
            Dim optionsDialog As New OptionsDialog2()
            optionsDialog.Tag = CallByName(sender, CStr(GetResourceString(107170)), CallType.Get)
            GetTzpzztOptionOne(optionsDialog).Checked = FirstRadioButton.Checked
            GetTzpzztOptionTwo(optionsDialog).Checked = GetFormatOptionTwo(Me).Checked
            optionsDialog.FW3.Checked = WorkbookScopeOption.Checked
            GetTzpzztClosingFlag(optionsDialog).Checked = GetNotClosingCheckBox(Me).Checked
            ' This form is hidden while the options dialog takes over, and that dialog receives
            ' this form's scope and closing choices.
            Me.Hide()
            optionsDialog.Instance(Me)
            Validation.ExcelHelper.RestoreFormState(optionsDialog)

        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

        Private Sub OnOpenDialogClick(ByVal BtnSend As Object, ByVal e As System.EventArgs)
            ' GetKeyState(17) is negative while Ctrl is held down, so a Ctrl+click opens the help
            ' window instead of the options dialog.
            If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
                Dim HelpFm As New HelpForm
                HelpFm.Text = CStr(CallByName(BtnSend, ResourceStrings.StringTable.GetString(107170), CallType.Get))
                HelpFm.Show()
                Exit Sub
            End If
            Try
                Dim Fm As New OptionsForm2
                Fm.Text = CStr(CallByName(BtnSend, ResourceStrings.StringTable.GetString(107170), CallType.Get))
                ' The options dialog starts with the same scope and keep-open choices as this
                ' form.
                Fm.FW1.Checked = FirstRadioButton.Checked
                Fm.FW2.Checked = SheetScopeOption.Checked
                Fm.FW3.Checked = WorkbookScopeOption.Checked
                Fm.chk_PLnotClosing.Checked = chk_PLnotClosing.Checked
                Me.Hide()
                Fm.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(Fm)
            Catch ex As Exception
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
        End Sub

	Private Sub OnOpenHelpClick(sender As Object, e As EventArgs)
		' A negative GetKeyState for key 17 means Ctrl is held, so the help window opens instead
		' of the feature.
		If AddinGlobals.GetKeyState(17) < 0 Then
			Dim helpForm As New HelpForm
			helpForm.Tag = CallByName(sender, "", CallType.Get)
			helpForm.Show()
			Exit Sub
		End If
		Try
			If AddinGlobals.IsWpsHost Then
				MsgBox("", MsgBoxStyle.Information, "")
				Exit Sub
			End If
			Dim F As New ExportOptionsForm
			F.Tag = CallByName(sender, "", CallType.Get)
			F.FW1.Checked = Me.FirstRadioButton.Checked
			F.FW2.Checked = Me.SheetScopeOption.Checked
			F.FW3.Checked = Me.WorkbookScopeOption.Checked
			F.chk_PLnotClosing.Checked = Me.chk_PLnotClosing.Checked
			' The dialog gets this form through Instance, so it is hidden rather than closed.
			Me.Hide()
			F.Instance(Me)
			ExcelHelper.RestoreFormState(F)
		Catch ex As Exception
			' Any failure is otherwise swallowed after AddinGlobals.RestoreExcelState.
			AddinGlobals.RestoreExcelState()
		End Try
	End Sub

	Private Sub OnPasteOptionsClick(sender As Object, e As EventArgs)
		If AddinGlobals.GetKeyState(17) < 0 Then
			Dim helpForm As New HelpForm
			helpForm.Tag = CallByName(sender, "", CallType.Get)
			helpForm.Show()
			Exit Sub
		End If
		Dim F As New ScwbyygsOptionsForm
		F.Tag = CallByName(sender, "", CallType.Get)
		F.FW1.Checked = Me.FirstRadioButton.Checked
		F.FW2.Checked = Me.SheetScopeOption.Checked
		F.FW3.Checked = Me.WorkbookScopeOption.Checked
		F.chk_PLnotClosing.Checked = Me.chk_PLnotClosing.Checked
		Me.Hide()
		F.Instance(Me)
		ExcelHelper.RestoreFormState(F)
	End Sub

End Class
End Namespace
