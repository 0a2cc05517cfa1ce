Imports Microsoft.Office.Tools.Ribbon
Imports Excel = Microsoft.Office.Interop.Excel
Imports ResourceStrings
Imports ExcelExport

' The ribbon handlers that open forms no class in the tree holds (GridForm, RzDialog, YyhDialog, TagHolder,
' MainDialog, DataForm, WorkbookForm, SelectionForm, FileDialogHelper, ResultForm, ToolForm,
' SettingsForm, LogForm, FormatForm, ConvertForm, PreviewForm) or call tools that no member holds
' (RunRefreshTool, RunApplyTool, RunUpdateTool), moved here whole and unchanged from the pieces
' ExcelToolsRibbon.2-.6.vb. Kept out of the build (src/App.vbproj); see README.md (Ribbon).
Namespace EXCEL必备工具箱
Partial Public Class ExcelToolsRibbon
    Inherits RibbonBase

    ' from ExcelToolsRibbon.DialogOpeners.vb
    Private Sub OpenGridForm(sender As Object, e As RibbonControlEventArgs) Handles Button9.Click
        If GetKeyState(17) < 0 Then
            Dim baoxiao7 As New OutputForm
            baoxiao7.Tag = sender.Tag
            baoxiao7.Show()
        Else
            Dim liucai As New GridForm()
            liucai.Show()
        End If
    End Sub

    Private Sub ShowRzDialog(sender As Object, e As RibbonControlEventArgs) Handles Button12.Click
        If GetKeyState(17) < 0 Then
            Dim go As New OutputForm
            go.Tag = sender.Tag
            go.Show()
        Else
            Dim biaoqian As New RzDialog()
            biaoqian.Show()
        End If


    End Sub

    Private Sub ShowYyhDialog(sender As Object, e As RibbonControlEventArgs) Handles Button15.Click
        If GetKeyState(17) < 0 Then
            Dim zitichaifen As New OutputForm
            zitichaifen.Tag = sender.Tag
            zitichaifen.Show()
        Else
            Dim shuju As New YyhDialog
            shuju.Show()
        End If

    End Sub


    ' from ExcelToolsRibbon.ApplyMergedAreaFormulas.vb
    Private Sub ReadSenderTag(sender As Object, e As RibbonControlEventArgs) Handles Button16.Click
        ' GetKeyState is negative while the key is held; 17 is Ctrl, so Ctrl+click opens
        ' OutputForm with this button's Tag.
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            Dim frm As New OutputForm : frm.Tag = sender.Tag : frm.Show()
        Else
            Dim holder As New TagHolder : holder.Show()
        End If
    End Sub


    ' from ExcelToolsRibbon.MergeSameValueCells.vb
        Private Sub OpenMainDialog(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button17.Click
            Dim o As MainDialog
            Dim x As OutputForm
            If WorkbookUtilities.GetKeyState(17) >= 0 Then
                o = New MainDialog
                o.Text = StringResources.GetString(6154)
                o.Show()
            Else
                x = New OutputForm
                x.Tag = CallByName(e, StringResources.GetString(16960), CallType.Get)
                x.ShowDialog()
            End If
        End Sub

        Private Sub OpenTagDialog(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button18.Click
            Dim o As MainDialog
            Dim x As OutputForm
            If WorkbookUtilities.GetKeyState(17) >= 0 Then
                o = New MainDialog
                o.Text = StringResources.GetString(6192)
                ' Unlike the other commands, this dialog opens modally and the help form opens
                ' modelessly.
                o.ShowDialog()
            Else
                x = New OutputForm
                x.Tag = CallByName(e, StringResources.GetString(16960), CallType.Get)
                x.Show()
            End If
        End Sub

        Private Sub ShowDialogAndEnable(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button19.Click
            Dim o As MainDialog
            Dim x As OutputForm
            If WorkbookUtilities.GetKeyState(17) >= 0 Then
                o = New MainDialog
                o.Text = StringResources.GetString(6256)
                ' The checkbox is preset before the form is shown, so it opens already ticked.
                o.CheckBox1.Checked = True
                o.Show()
            Else
                x = New OutputForm
                x.Tag = CallByName(e, StringResources.GetString(16960), CallType.Get)
                x.ShowDialog()
            End If
        End Sub


    ' from ExcelToolsRibbon.RoundSelectedRange.vb
    ''' <summary>
    ''' Unlike the workbook-dependent buttons, this one opens DataForm even when no workbook is
    ''' open.
    ''' </summary>
    Private Sub OpenDataForm(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button22.Click
        Dim o As DataForm
        Dim x As OutputForm
        ' GetKeyState returns a negative value while the key is held down, so holding Ctrl when
        ' clicking opens the help window instead of the tool. The sender's Label goes into Tag for
        ' the help window.
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            x = New OutputForm
            x.Tag = e.Label
            x.Show()
            Exit Sub
        End If
        o = New DataForm
        o.Show()
    End Sub

    Private Sub ShowWorkbookForm(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button23.Click
        Dim o As WorkbookForm
        Dim x As OutputForm
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            x = New OutputForm
            x.Tag = e.Label
            x.Show()
            Exit Sub
        End If
        ' The workbook check comes after the Ctrl check, so help still opens with no workbook
        ' loaded.
        If WorkbookUtilities.ExcelApp.Workbooks.Count = 0 Then
            MsgBox("", MsgBoxStyle.Critical, "EXCEL必备工具箱")
            Exit Sub
        End If
        o = New WorkbookForm
        o.Show()
    End Sub

    Private Sub ApplySelectedTag(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button25.Click
        Dim o As SelectionForm
        Dim x As OutputForm
        Dim y As ZCTIP
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            x = New OutputForm
            x.Tag = e.Label
            x.Show()
            Exit Sub
        End If
        ' When there is no clipboard text, ZCTIP is shown instead of SelectionForm.
        If WorkbookUtilities.ClipboardText = "" Then
            y = New ZCTIP
            y.Show()
            Exit Sub
        End If
        If WorkbookUtilities.ClipboardText = "" Then Exit Sub
        o = New SelectionForm
        o.Show()
    End Sub

    ' 增加一级菜单
    Private Sub ConfigureOptionsPanel(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button38.Click
        Dim o As OutputForm
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            o = New OutputForm
            o.Tag = e.Label
            o.Show()
            Exit Sub
        End If
        Try
            If WorkbookUtilities.ExcelApp.Workbooks.Count = 0 Then
                MsgBox("", MsgBoxStyle.Critical, "EXCEL必备工具箱")
                Exit Sub
            End If
            ' Each click replaces the shared WorkbookUtilities.FileDialog reference with a new
            ' instance.
            WorkbookUtilities.FileDialog = New FileDialogHelper
            WorkbookUtilities.FileDialog.Text = "添加一级菜单"
            WorkbookUtilities.FileDialog.Label1.Text = ""
            WorkbookUtilities.FileDialog.Frame1.Visible = False
            WorkbookUtilities.FileDialog.Frame2.Visible = True
            WorkbookUtilities.FileDialog.Frame4.Visible = True
            WorkbookUtilities.FileDialog.Check1.Visible = True
            WorkbookUtilities.FileDialog.Combo1.Visible = True
            ' If Combo1 has no items, this throws, and the Catch below reports the error.
            WorkbookUtilities.FileDialog.Combo1.SelectedIndex = 0
            WorkbookUtilities.FileDialog.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "EXCEL必备工具箱")
        End Try
    End Sub

    Private Sub ShowResultForm(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button26.Click
        Dim o As ResultForm
        Dim x As OutputForm
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            x = New OutputForm
            x.Tag = e.Label
            x.Show()
            Exit Sub
        End If
        o = New ResultForm
        o.Show()
    End Sub

    Private Sub ShowToolForm(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button27.Click
        Dim o As ToolForm
        Dim x As OutputForm
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            x = New OutputForm
            x.Tag = e.Label
            x.Show()
            Exit Sub
        End If
        o = New ToolForm
        o.Show()
    End Sub


    ' from ExcelToolsRibbon.CleanSelectionText.vb
    Private Sub OpenSettingsPanel(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button28.Click
        ' A negative key state means Ctrl is held. In that case the button's Tag goes to
        ' OutputForm so it can show that button's help text instead of running the tool.
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim FM As New SettingsForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub RefreshTagOnClick(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button29.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            RunRefreshTool()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub ApplyControlTag(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button30.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            RunApplyTool()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub UpdateToolTag(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button31.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            RunUpdateTool()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub OpenLogWindow(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button34.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim FM As New LogForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub OpenConvertWindow(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button36.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim FM As New FormatForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub ToggleButtonLabel(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles rbQYYC.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            ' The label is set from the new checked state before the form opens.
            If rbQYYC.Checked Then
                rbQYYC.Label = ResourceStrings.StringResources.GetString(18782)
            Else
                rbQYYC.Label = ResourceStrings.StringResources.GetString(7818)
            End If
            Dim FM As New ConvertForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub OpenPreviewWindow(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button37.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim FM As New PreviewForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

End Class
End Namespace
