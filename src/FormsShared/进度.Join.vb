Namespace EXCEL必备工具箱
    ' The progress window's two lines under the names its callers give them: the upper line (JD1)
    ' shows the workbook or step, the lower (JD2) the sheet or item.
    Partial Class 进度
        Public ReadOnly Property StatusLabel As Label
            Get
                Return JD1
            End Get
        End Property
        Public ReadOnly Property TitleLabel As Label
            Get
                Return JD2
            End Get
        End Property
    End Class
End Namespace
