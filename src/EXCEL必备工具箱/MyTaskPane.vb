Namespace EXCEL必备工具箱
    ''' <summary>
    ''' The navigation pane's control, hosted in the add-in's custom task pane.
    ''' </summary>
    Public Class MyTaskPane
        Inherits System.Windows.Forms.UserControl
    End Class
End Namespace
