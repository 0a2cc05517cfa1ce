Namespace EXCEL必备工具箱
    ' The labels and the sub-folder box under the names the code uses.
    Partial Public Class LinkColoredCellsForm
        Private ReadOnly Property StatusLabel As Label
            Get
                Return L1
            End Get
        End Property
        Private ReadOnly Property WorkbookLabel As Label
            Get
                Return L2
            End Get
        End Property
        Private ReadOnly Property SheetLabel As Label
            Get
                Return L3
            End Get
        End Property
        Private ReadOnly Property CheckOption As CheckBox
            Get
                Return Czml
            End Get
        End Property
    End Class
End Namespace
