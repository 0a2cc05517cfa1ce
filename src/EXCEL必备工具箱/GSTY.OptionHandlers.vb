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
        ExcelExport.AddinGlobals.Formclose(Me)
    End Sub

    Private Sub OnApplyClick(sender As Object, e As EventArgs) Handles RQ.CheckedChanged
        ' Both branches pass opposite flags for the same three controls, so chkXS is always
        ' switched opposite to cLWZF and cSJ.
        If CheckedStateHelper.Bind(RQ, CheckedStateHelper.VideoGlyph) Then
            ControlEnabler.Bind(chkXS, True, ControlEnabler.Instance17)
            ControlEnabler.Bind(cLWZF, False, ControlEnabler.Instance16)
            ControlEnabler.Bind(cSJ, False, ControlEnabler.Instance16)
        Else
            ControlEnabler.Bind(cLWZF, True, ControlEnabler.Instance16)
            ControlEnabler.Bind(chkXS, False, ControlEnabler.Instance17)
            ControlEnabler.Bind(cSJ, True, ControlEnabler.Instance16)
        End If
    End Sub

    Private Sub OnXsCheckChanged(sender As Object, e As EventArgs) Handles chkXS.CheckedChanged
        ' Only the checked case acts; unchecking chkXS leaves RQ as it was.
        If CheckedStateHelper.Bind(chkXS, CheckedStateHelper.DocumentGlyph) Then
            ControlEnabler.Bind(RQ, True, ControlEnabler.Instance14)
        End If
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' On load, WB follows cLWZF only when it is checked; otherwise WB keeps its designer
        ' state.
        If CheckedStateHelper.Bind(cLWZF, CheckedStateHelper.DocumentGlyph) Then
            ControlEnabler.Bind(WB, True, ControlEnabler.Instance14)
        End If
    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs) Handles chkYS.CheckedChanged
        ' While _isActive is set, GroupBox3 is left unchanged.
        If _isActive Then
            Exit Sub
        End If
        ' GroupBox3 always follows chkYS's state.
        If CheckedStateHelper.Bind(chkYS, CheckedStateHelper.DocumentGlyph) Then
            ControlEnabler.Bind(GroupBox3, True, ControlEnabler.Instance16)
        Else
            ControlEnabler.Bind(GroupBox3, False, ControlEnabler.Instance16)
        End If
    End Sub
End Class
End Namespace
