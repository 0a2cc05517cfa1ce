' Copies long formulas from one worksheet to another and keeps the merge form's option controls
' consistent. CopyFormulas walks the used cells of the source sheet. It writes each qualifying
' formula to the same row and column of the target sheet through a late-bound property set. The
' event handlers enable or disable the text box and check boxes that belong to each of the three
' option buttons, and keep CheckBox1 exclusive with Check1 and Check2. CleanFormulaText trims text
' at the last occurrence of a resource marker and then removes two further resource strings.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class MergeForm
    Inherits System.Windows.Forms.Form

    Public Sub CopyFormulas(ByRef SH1 As Excel.Worksheet, ByRef SH2 As Excel.Worksheet)
        Dim VarRange As Excel.Range
        Try
            Dim G0 As String = ""
            ' The inner Try skips a cell that fails to read or write without ending the loop,
            ' while the outer Try reports any other error in a message box.
            For Each VarRange In Validation.ExcelHelper.GetUsedCellRange(SH1, True)
                Try
                    If VarRange.HasFormula Then
                        G0 = CStr(VarRange.Formula)
                        ' Only formulas of 255 characters or more are written here, and shorter
                        ' ones are left alone. The target cell is addressed by the source cell's
                        ' row and column.
                        If Len(G0) >= 255 Then CallByName(SH2.Cells(VarRange.Row, VarRange.Column), CStr(GetResourceText(50032)), CallType.Let, G0)
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        End Try
    End Sub

    Private Function CleanFormulaText(ByVal D1 As String) As String

        Dim t As Integer

        CleanFormulaText = D1
610:    t = InStrRev(D1, ResourceStrings.StringTable.GetString(16858))
        ' t is the 1-based position of the last marker, so a marker at position 5 keeps the first
        ' 4 characters. With no marker, the whole text goes on to the replacements.
        If t > 0 Then CleanFormulaText = Strings.Left(D1, t - 1)

620:    CleanFormulaText = Replace(CleanFormulaText, CStr(GetResourceText(43570)), "")

630:    CleanFormulaText = Replace(CleanFormulaText, ResourceStrings.StringTable.GetString(21486), "")

    End Function

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Check1.Enabled = True
        Text2.Enabled = False
    End Sub

    ''' <summary>
    ''' Moving the scroll bar selects Option2, shows the value in Text1 and applies Option2's
    ''' control states.
    ''' </summary>
    Private Sub OnScrollValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        Option2.Checked = True
        Text1.Text = CStr(VScroll1.Value)
        Check1.Enabled = True
        Text2.Enabled = False
    End Sub

    Private Sub OnFirstOptionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Option1.Checked Then
            Text2.Enabled = False
            Check1.Enabled = False
            Check2.Enabled = False
            HeaderMergeCheck.Enabled = False
        End If
    End Sub

    Private Sub OnSecondOptionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Option2.Checked Then
            Text2.Enabled = False
            Check1.Enabled = True
            Check2.Enabled = False
            HeaderMergeCheck.Enabled = False
        End If
    End Sub

    Private Sub OnThirdOptionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Option3.Checked Then
            Text2.Enabled = True
            Check1.Enabled = False
            Check2.Enabled = True
            HeaderMergeCheck.Enabled = True
        End If
    End Sub

    Private Sub OnApplyClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Option3's caption follows HeaderMergeCheck, using one resource text when it is checked
        ' and another when it is not.
        If HeaderMergeCheck.Checked Then Option3.Text = CStr(GetResourceText(661070))
        If Not HeaderMergeCheck.Checked Then Option3.Text = CStr(GetResourceText(659724))
    End Sub

    Private Sub OnModeCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Check1.Checked Then CheckBox1.Checked = False
    End Sub

    Private Sub OnFirstOptionCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Check2.Checked Then CheckBox1.Checked = False
    End Sub

    Private Sub OnToggleCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Checking CheckBox1 clears Check1 and Check2, and the two handlers above clear CheckBox1
        ' from the other side.
        If CheckBox1.Checked Then
            Check1.Checked = False
            Check2.Checked = False
        End If
    End Sub

    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub OnHelpLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MsgBox(GetResourceText(246938), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

End Class
End Namespace
