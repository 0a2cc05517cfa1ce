Namespace EXCEL必备工具箱
Partial Public Class MultiBookFindReplaceForm
    Inherits System.Windows.Forms.Form

    Public WithEvents DUO_sheetR3 As System.Windows.Forms.RadioButton
    Public WithEvents DUO_sheetR1 As System.Windows.Forms.RadioButton
    Public WithEvents DUO_sheetR2 As System.Windows.Forms.RadioButton
    Public WithEvents DUO_TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents DUO_RangeR2 As System.Windows.Forms.RadioButton
    Public WithEvents DUO_RangeR1 As System.Windows.Forms.RadioButton

    '选项卡标题自绘
    Private Sub OnDrawTabItem(ByVal a As Object, ByVal b As System.Windows.Forms.DrawItemEventArgs)
        ' While _isClosingAllowed is set, headers are not custom-drawn.
        If _isClosingAllowed Then Return
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, b)
    End Sub

    Private Sub OnFormLoad(ByVal a As Object, ByVal e As System.EventArgs)
        If _isClosingAllowed = False Then
            ' Reading Handle creates the tab control's window if it does not exist yet. The stored
            ' number refers to that window only while it exists.
            Call SaveIniValue(ResourceStrings.StringTable.GetString(585666), TabControl1.Handle.ToInt32)
        End If
    End Sub
    '禁用状态控件-----
    Private Sub SetYiControlsEnabled(Optional ByVal Nb As Boolean = False)
        Frame1.Enabled = Not Nb
        Frame2.Enabled = Not Nb
        GroupBox1.Enabled = Not Nb
        GroupBox2.Enabled = Not Nb
        YI_THbutton.Enabled = Not Nb
        YI_CZbutton.Enabled = Not Nb
        ' Status text is cleared only on unlock, so it stays visible throughout a run.
        If Not Nb Then
            YiTimestampLabel.Text = ""
            YI_TS2.Text = ""
        End If
        YI_ProgressBar1.Visible = Nb
    End Sub

    '禁用状态控件-----
    Private Sub SetDuoControlsEnabled(Optional ByVal Nb As Boolean = False)
        GroupBox3.Enabled = Not Nb
        DataGridView1.Enabled = Not Nb
        GroupBox4.Enabled = Not Nb
        GroupBox5.Enabled = Not Nb
        GroupBox6.Enabled = Not Nb
        DUO_THbutton.Enabled = Not Nb
        DUO_CZbutton.Enabled = Not Nb
        PpCheckBox.Enabled = Not Nb
        DUO_RadioButton1.Enabled = Not Nb
        DUO_RadioButton2.Enabled = Not Nb
        DUO_DZB.Enabled = Not Nb
        DUO_PictureBox1.Enabled = Not Nb
        If Not Nb Then
            DuoTimestampLabel.Text = ""
            DUO_TS2.Text = ""
        End If
        DUO_ProgressBar1.Visible = Nb
    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Only records the request. e.Cancel is left unset, so the close still goes ahead.
        _closeRequested = True
    End Sub

    '---------------------
    Private Sub OnYiFilesChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YI_Radiofiles.CheckedChanged, YI_RadioFold.CheckedChanged
        If _isClosingAllowed Then Return
        ' Both radios call this on one switch, one unchecking and one checking. Reading the
        ' current Checked state gives the same result either way. Label17 is enabled only for the
        ' folder choice.
        If YI_Radiofiles.Checked Then
            Label17.Enabled = False
        Else
            Label17.Enabled = True
        End If
    End Sub

    '---------------------
    Private Sub OnHelpRequested(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

End Class
End Namespace
