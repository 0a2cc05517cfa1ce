Namespace EXCEL必备工具箱
    ' The progress window's two text lines under the names its callers use (ExtractRowsForm,
    ' PageSetupForm, MergeForm, ConsolidateWorkbooksForm): TitleLabel is JD1, beside the caption; StatusLabel is JD2.
    Partial Public Class 进度
        Friend ReadOnly Property TitleLabel As Label
            Get
                Return JD1
            End Get
        End Property
        Friend ReadOnly Property StatusLabel As Label
            Get
                Return JD2
            End Get
        End Property
    End Class
End Namespace
