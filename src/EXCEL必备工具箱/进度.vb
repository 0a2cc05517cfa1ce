' Places the public class 进度 in this namespace; this declaration adds no members or behavior.
Namespace EXCEL必备工具箱
Public Class 进度
End Class
End Namespace
