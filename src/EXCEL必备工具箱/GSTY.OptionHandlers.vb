Namespace EXCEL必备工具箱
Partial Public Class GSTY
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button3 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label

    Private _isActive As Boolean

    Private Sub OnFirstButtonClick(sender As Object, e As EventArgs) Handles Button2.Click
        ExcelExport.AddinGlobals.CloseForm(Me)
    End Sub

    Private Sub OnApplyClick(sender As Object, e As EventArgs) Handles RQ.CheckedChanged
        ' Both branches pass opposite flags for the same three controls, so chkXS is always
        ' switched opposite to cLWZF and cSJ.
        If ControlStateReader.Bind(RQ, ControlStateReader.Checked) Then
            BooleanSetter.Bind(chkXS, True, BooleanSetter.Checked)
            BooleanSetter.Bind(cLWZF, False, BooleanSetter.Enabled)
            BooleanSetter.Bind(cSJ, False, BooleanSetter.Enabled)
        Else
            BooleanSetter.Bind(cLWZF, True, BooleanSetter.Enabled)
            BooleanSetter.Bind(chkXS, False, BooleanSetter.Checked)
            BooleanSetter.Bind(cSJ, True, BooleanSetter.Enabled)
        End If
    End Sub

    Private Sub OnXsCheckChanged(sender As Object, e As EventArgs) Handles chkXS.CheckedChanged
        ' Only the checked case acts; unchecking chkXS leaves RQ as it was.
        If ControlStateReader.Bind(chkXS, ControlStateReader.Checked) Then
            BooleanSetter.Bind(RQ, True, BooleanSetter.Checked)
        End If
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' On load, WB follows cLWZF only when it is checked; otherwise WB keeps its designer
        ' state.
        If ControlStateReader.Bind(cLWZF, ControlStateReader.Checked) Then
            BooleanSetter.Bind(WB, True, BooleanSetter.Checked)
        End If
    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs) Handles chkYS.CheckedChanged
        ' While _isActive is set, GroupBox3 is left unchanged.
        If _isActive Then
            Exit Sub
        End If
        ' GroupBox3 always follows chkYS's state.
        If ControlStateReader.Bind(chkYS, ControlStateReader.Checked) Then
            BooleanSetter.Bind(GroupBox3, True, BooleanSetter.Enabled)
        Else
            BooleanSetter.Bind(GroupBox3, False, BooleanSetter.Enabled)
        End If
    End Sub
End Class
End Namespace
