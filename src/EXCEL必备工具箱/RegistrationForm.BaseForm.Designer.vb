Namespace EXCEL必备工具箱
Partial Class RegistrationForm
    Inherits Form

End Class
End Namespace
