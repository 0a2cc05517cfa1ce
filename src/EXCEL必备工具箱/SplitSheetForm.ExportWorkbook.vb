Imports Microsoft.VisualBasic.FileIO.FileSystem
Namespace EXCEL必备工具箱
Partial Public Class SplitSheetForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Check2 As CheckBox
    Public WithEvents ModeRadio As RadioButton
    Public WithEvents CheckBox2 As CheckBox

    ''' <summary>
    ''' 转换
    ''' </summary>
    ''' <param name="oldWb"></param>
    ''' <param name="fSeparator"></param>
    ''' <param name="saveAsStr"></param>
    ''' <param name="isOpen"></param>
    Private Sub ExportWorkbook(ByRef oldWb As Microsoft.Office.Interop.Excel.Workbook, _
                        ByVal fSeparator As String, ByVal saveAsStr As String, ByVal isOpen As Boolean)
        ' Saves oldWb to saveAsStr in the format chosen by fSeparator, or appends its rows to that
        ' file when isOpen is True.
        Dim targetSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
            ' If the target file does not exist, the append becomes a plain save to that path.
            If isOpen = True Then
                If Not FileExists(saveAsStr) Then
                    isOpen = False
                End If
            End If

            If isOpen = True Then
                Dim newWb As Microsoft.Office.Interop.Excel.Workbook = Nothing
                Dim wasOpen As Boolean = Validation.ExcelHelper.GetOpenWorkbookNames(True).Contains(saveAsStr)
                Try
                    ' False stops Excel from updating external links while it opens the target.
                    newWb = ExcelExport.AddinGlobals.ExcelApp.Workbooks.Open(saveAsStr, False)
                    targetSheet = newWb.Sheets(1)
                    Dim sourceSheet As Microsoft.Office.Interop.Excel.Worksheet = oldWb.Sheets(1)
                    Dim lastRow As Integer = Validation.ExcelHelper.GetLastRow(targetSheet, 0)
                    ' Rows are pasted just below the target's last row. For example, if the last
                    ' row is 10, pasting starts at row 11. Only the first sheet of each workbook
                    ' is used.
                    sourceSheet.UsedRange.EntireRow.Copy(targetSheet.Rows(lastRow + 1))
                    ' Clears the copy state before the target is saved and closed.
                    ExcelExport.AddinGlobals.ExcelApp.CutCopyMode = False
                    newWb.Close(True)
                Catch ex As Exception
                    ExcelExport.AddinGlobals.ReportError()
                    If newWb IsNot Nothing AndAlso Not wasOpen Then
                        Try
                            newWb.Close(False)
                        Catch
                        End Try
                    End If
                End Try
            Else
                ' If fSeparator matches none of these strings, nothing is written, but oldWb is
                ' still closed below.
                Select Case fSeparator
                    Case CStr(GetLocalizedText(24560))
                        oldWb.SaveAs(saveAsStr, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
                    Case CStr(GetLocalizedText(28808))
                        oldWb.SaveAs(saveAsStr)
                    Case ResourceStrings.StringTable.GetString(617522)
                        oldWb.SaveAs(saveAsStr, Microsoft.Office.Interop.Excel.XlFileFormat.xlCSV)
                End Select
            End If

            ' Also reached after an append error, because the inner Catch handles it, so oldWb is
            ' closed unsaved either way.
            oldWb.Close(False)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ShowInfoMessage(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(618350), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(11460))
    End Sub

    Private Sub HandleCloseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormCls(Me)
    End Sub

    Private Sub RefreshControlStates(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Both handlers do nothing while _savedState converts to True.
        If CBool(_savedState) Then Exit Sub
        ' The sender is read by late binding, so it must expose the named property or the call
        ' throws.
        If CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)) Then
            If GetOption3(Me).Checked Then
                NumericUpDown1.Enabled = True
                GetColumnCombo(Me).Enabled = False
                GetCheck2(Me).Enabled = False
                GetCheckBox2(Me).Enabled = False
                GetZoneBox(Me).Enabled = False
                SelectedSheetName = ""
            End If
            If Not GetOption3(Me).Checked Then
                GetNumericUpDown1(Me).Enabled = False
                cCOL.Enabled = True
                GetCheck2(Me).Enabled = True
                CheckBox2.Enabled = True
                ResetButton.Enabled = True
                SelectedSheetName = ""
            End If
        End If
    End Sub

    Private Sub ResetControlStates(ByVal sender As Object, ByVal e As System.EventArgs)
        If CBool(_savedState) OrElse Not CBool(CallByName(sender, CStr(GetLocalizedText(10196)), CallType.Get)) Then Exit Sub
        If Not ModeRadio.Checked Then
            GetNumericUpDown1(Me).Enabled = True
            cCOL.Enabled = False
            Check2.Enabled = False
            CheckBox2.Enabled = False
            GetZoneBox(Me).Enabled = False
            SelectedSheetName = ""
        End If
        If GetOptionBox(Me).Checked Then
            GetNumericUpDown1(Me).Enabled = False
            GetColumnCombo(Me).Enabled = True
            Check2.Enabled = True
            CheckBox2.Enabled = True
            ResetButton.Enabled = True
            SelectedSheetName = ""
        End If
    End Sub
End Class
End Namespace
