Namespace EXCEL必备工具箱
Partial Public Class ConsolidateWorkbooksForm
    Inherits System.Windows.Forms.Form

    Dim _pageIndex As Integer
    Dim _sheetCount As Integer
    Dim _isLocked As Boolean

    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Public WithEvents Label7 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Button1 As Button
    Public WithEvents Button2 As Button
    Friend WithEvents GroupBox6 As GroupBox

    Private Sub ValidateSelection(sender As Object, e As EventArgs)
        If QCGS.Checked Then
            ExcelExport.AddinGlobals.SaveSetting("", "")
        Else
            ExcelExport.AddinGlobals.SaveSetting("", "")
        End If
    End Sub

    Private Sub RefreshPageLabels(sender As Object, e As EventArgs)
        ' The row is cached in _pageIndex so RefreshSheetInfo can rebuild Label2 without reading
        ' the row control again.
        _pageIndex = CType(oSZrow.Value, Integer)
        Label2.Text = "选择区域：" & _pageIndex & "行~" & UCase(Mid("", _sheetCount, 1)) & "" & UCase(Mid("", _sheetCount, 1)) & _pageIndex & ""
        ' Labels 4 and 5 show the row after the chosen one; for example, row 3 shows 4.
        Label4.Text = "选择区域：" & (_pageIndex + 1) & "行~" & (_pageIndex + 1) & ""
        Label5.Text = "选择区域：" & (_pageIndex + 1) & "行~" & (_pageIndex + 1) & ""
    End Sub

    Private Sub RefreshSheetInfo(sender As Object, e As EventArgs)
        ' The column position is cached in _sheetCount so RefreshPageLabels can rebuild Label2
        ' with the same column part.
        _sheetCount = InStr("", oSZcol.Text)
        ' This must stay identical to the Label2 text in RefreshPageLabels, or Label2 will change
        ' depending on which control was edited last.
        Label2.Text = "选择区域：" & _pageIndex & "行~" & UCase(Mid("", _sheetCount, 1)) & "" & UCase(Mid("", _sheetCount, 1)) & _pageIndex & ""
    End Sub

    Private Sub OpenOptionsDialog(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub

    Private Sub UpdateDetailGroupState(sender As Object, e As EventArgs)
        ' While _isLocked is True, changing the option leaves GroupBox6 as it is.
        If _isLocked = True Then Exit Sub
        ' Option1 disables the group, and any other choice enables it.
        GroupBox6.Enabled = Not Option1.Checked
    End Sub

    Private Sub OnLinkLabelClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox("请联系QQ:123456789")
    End Sub

    Private Sub ToggleCzmlEnabled(sender As Object, e As EventArgs)
        ' Czml is enabled exactly when cWJJ is checked.
        If cWJJ.Checked = True Then
            Czml.Enabled = True
        Else
            Czml.Enabled = False
        End If
    End Sub
End Class
End Namespace
