Namespace EXCEL必备工具箱
Partial Public Class PictureSelectionForm


    Inherits System.Windows.Forms.Form

End Class
End Namespace
