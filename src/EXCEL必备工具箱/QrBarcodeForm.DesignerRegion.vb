Namespace EXCEL必备工具箱
Partial Public Class QrBarcodeForm

    Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码"


#End Region

End Class
End Namespace
