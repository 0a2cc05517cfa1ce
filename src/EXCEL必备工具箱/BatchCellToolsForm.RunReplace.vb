Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports SheetExport

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub RunReplace(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Virtual key 17 is Ctrl, and GetKeyState returns a negative value while it is held down,
        ' so a Ctrl+click opens help instead of running the replacement.
        If AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm()
            NameTextSetter.Bind(helpForm, CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get), NameTextSetter.Text)
            Global.MethodCaller.Bind(helpForm, Global.MethodCaller.Show)
            Exit Sub
        End If

        Try
            ' With no workbook open there is no active window or sheet to read, so stop here.
            If GetWorkbookCount(AddinGlobals.ExcelApp.Workbooks) = 0 Then Exit Sub
            Dim EE As Excel.Range = Nothing
            Dim ss As Excel.Worksheet = Nothing
            Dim CC As Integer = 0
            Dim AA As New Text.RegularExpressions.Regex(ResourceStrings.StringTable.GetString(165920))

            If FirstRadioButton.Checked Then
                EE = AddinGlobals.ExcelApp.ActiveWindow.RangeSelection
                ss = EE.Parent
                ' Clip the selection to the used range so whole-column selections do not visit
                ' empty cells; Intersect returns Nothing when the two do not overlap.
                EE = AddinGlobals.ExcelApp.Intersect(EE, ss.UsedRange)
                If EE Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(671780), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If
                ' Drop two header rows; Nothing means the range had no rows below them.
                EE = Validation.ExcelHelper.SkipHeaderRows(EE, 2)
                If EE Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(671808), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If
                ' Writing into a protected sheet would fail, so report it before any cell is
                ' touched.
                If ss.ProtectContents Then
                    MsgBox(ResourceStrings.StringTable.GetString(541208), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If
                ExcelSheetExporter.PrepareRange(EE, 0)
                ' Screen updating stays off only for the per-cell loop and is turned back on right
                ' after it.
                AddinGlobals.ExcelApp.ScreenUpdating = False
                Dim DD As Excel.Range
                For Each DD In EE
                    ' CC adds up the count each call returns, giving the total shown at the end.
                    CC = CC + ReplaceMatchesInRange(DD, AA)
                Next
                AddinGlobals.ExcelApp.ScreenUpdating = True
            End If

            ' Each scope is tested on its own rather than with ElseIf.
            If GetFormatOptionTwo(Me).Checked Then
                ss = AddinGlobals.ExcelApp.ActiveSheet
                EE = Validation.ExcelHelper.SkipHeaderRows(ss.UsedRange, 2)
                If EE Is Nothing Then
                    MsgBox(GetResourceString(671840), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If ss.ProtectContents Then
                    MsgBox(ResourceStrings.StringTable.GetString(541208), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ExcelSheetExporter.PrepareRange(EE, 0)
                AddinGlobals.ExcelApp.ScreenUpdating = False
                For Each cell As Excel.Range In EE
                    CC = CC + ReplaceMatchesInRange(cell, AA)
                Next
                AddinGlobals.ExcelApp.ScreenUpdating = True
            End If

            If GetFormatOptionThree(Me).Checked Then
                ExcelSheetExporter.PrepareWorkbook(AddinGlobals.ExcelApp.ActiveWorkbook, 1)
                AddinGlobals.ExcelApp.ScreenUpdating = False
                ' Protected sheets are skipped rather than stopping the run, and here the whole
                ' used range is processed, header rows included.
                For Each ss In AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets
                    If Not IsSheetProtected(ss) Then
                        For Each item As Object In ss.UsedRange
                            CC = CC + ReplaceMatchesInRange(item, AA)
                        Next
                    End If
                Next
                AddinGlobals.ExcelApp.ScreenUpdating = True
            End If

            ExcelSheetExporter.CompleteOperation(ResourceStrings.StringTable.GetString(473434))
            ' The total is reported even when it is zero.
            MsgBox(String.Format(ResourceStrings.StringTable.GetString(671870), CC), MsgBoxStyle.Information, GetResourceString(380))

            If GetNotClosingCheckBox(Me).Checked Then
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
            Else
                Global.MethodCaller.Bind(Me, Global.MethodCaller.Close)
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub BindOptionControls(ByVal sender As Object, ByVal e As System.EventArgs)

        If AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm()
            NameTextSetter.Bind(helpForm, CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get), NameTextSetter.Text)
            Global.MethodCaller.Bind(helpForm, Global.MethodCaller.Show)
            Exit Sub
        End If

        Try
            Dim ss As New SuperscriptForm
            NameTextSetter.Bind(ss, CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get), NameTextSetter.Text)
            ' Copy the current scope and not-closing choices into the options form.
            ss.Format1Radio.Checked = GetFormatOptionOne(Me).Checked
            ss.Format2Radio.Checked = SheetScopeOption.Checked
            ss.Format3Radio.Checked = WorkbookScopeOption.Checked
            ss.chk_PLnotClosing.Checked = GetNotClosingCheckBox(Me).Checked
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            ss.Instance(Me)
            ' RestoreFormState takes a Form, so the options form is passed through a Form variable
            ' and assigned back.
            Dim EE As System.Windows.Forms.Form = ss
            Validation.ExcelHelper.RestoreFormState(EE)
            ss = EE
        Catch ex As Exception
            AddinGlobals.ReportError()
            Exit Sub
        End Try

    End Sub

End Class

End Namespace
