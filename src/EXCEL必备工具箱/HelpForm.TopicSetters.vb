Namespace EXCEL必备工具箱
Partial Public Class HelpForm
    ' The help topic under the two names BatchCellToolsForm hands it by; both stand for Tag, which
    ' the other callers set directly.
    Public Sub InsertItem(ByVal topic As Object)
        Me.Tag = topic
    End Sub

    Public Sub ShowTopic(ByVal topic As Object)
        Me.Tag = topic
    End Sub
End Class
End Namespace
