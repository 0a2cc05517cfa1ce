Namespace EXCEL必备工具箱
Partial Public Class PictureSelectionForm
    Inherits Form

    Private Sub OnApplyClick(sender As Object, e As EventArgs)
        ' Both boxes are read (And does not short-circuit); ZhbCheckBox is cleared only when both
        ' are checked, the same rule as OnClearClick.
        If (FirstCheckBox.Checked And SecondCheckBox.Checked) = False Then Exit Sub
        ZhbCheckBox.Checked = False
    End Sub

    Private Sub OnClearClick(sender As Object, e As EventArgs)
        If FirstCheckBox.Checked And SecondCheckBox.Checked Then
            ZhbCheckBox.Checked = False
        End If
    End Sub

    Private Sub OnConfirmClick(sender As Object, e As EventArgs)
        ' The prompt appears only while CheckBox1 is unchecked; answering No leaves it unchecked,
        ' and this handler never clears it.
        If CheckBox1.Checked = False Then
            If MsgBox("真的要开锁吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "联系QQ") = MsgBoxResult.Yes Then
                CheckBox1.Checked = True
            End If
        End If
    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs)
        刷新(False)
    End Sub

    Private Sub OnSyncLockClick(sender As Object, e As EventArgs)
        ' chkLockZHB is usable only while SxCheckBox is checked, and is disabled again when
        ' SxCheckBox is cleared.
        chkLockZHB.Enabled = SxCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Nothing here requires the start row or column to be less than or equal to the end.
    ''' </summary>
    Private Structure ListEntry
        Public StartRow As Integer
        Public StartColumn As Integer
        Public EndRow As Integer
        Public EndColumn As Integer
    End Structure
End Class
End Namespace
