Namespace EXCEL必备工具箱
    ''' <summary>
    ''' The batch-generation window that the batch hub (BatchTemplateFillForm) opens with one of its
    ''' modes preselected: labels, form filling, analysis documents or Word documents. No form of
    ''' this name is in the tree; it holds the four mode choices its caller sets.
    ''' </summary>
    Public Class BatchToolDialog
        Inherits System.Windows.Forms.Form

        Friend WithEvents 自动批量生成标签 As New RadioButton With {.Name = "自动批量生成标签", .Location = New Point(12, 12), .AutoSize = True}
        Friend WithEvents 自动批量填表 As New RadioButton With {.Name = "自动批量填表", .Location = New Point(12, 40), .AutoSize = True}
        Friend WithEvents 自动生成分析文档 As New RadioButton With {.Name = "自动生成分析文档", .Location = New Point(12, 68), .AutoSize = True}
        Friend WithEvents 批量生成Word文档 As New RadioButton With {.Name = "批量生成Word文档", .Location = New Point(12, 96), .AutoSize = True}

        Public Sub New()
            Me.ClientSize = New Size(300, 130)
            Me.Controls.AddRange(New Control() {自动批量生成标签, 自动批量填表, 自动生成分析文档, 批量生成Word文档})
        End Sub
    End Class
End Namespace
