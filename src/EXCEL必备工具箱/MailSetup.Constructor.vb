Namespace EXCEL必备工具箱
Partial Public Class MailSetup

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
