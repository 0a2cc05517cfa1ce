Namespace EXCEL必备工具箱
Partial Class InfoDialog
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As Label
    Public WithEvents Command2 As Button
    Public WithEvents Label5 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Command1 As Button
    Friend WithEvents TabControl1 As TabControl
    Public WithEvents Label4 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label23 As Label
    Public WithEvents Label22 As Label
    Public WithEvents Label25 As Label
    Public WithEvents Label24 As Label
    Public WithEvents Label26 As Label
    Public WithEvents Label27 As Label
    Public WithEvents Label29 As Label
    Public WithEvents Label30 As Label
    Public WithEvents Label31 As Label
    Public WithEvents Label32 As Label
    Public WithEvents Button1 As Button
    Public WithEvents Label34 As Label
    Public WithEvents Label35 As Label
    Public WithEvents Label36 As Label
    Public WithEvents Label37 As Label
    Public WithEvents Label65 As Label
    Public WithEvents Label66 As Label
    Public WithEvents Label63 As Label
    Public WithEvents Label67 As Label
    Public WithEvents Label70 As Label
    Public WithEvents Label69 As Label
    Public WithEvents Label68 As Label
    Public WithEvents Label64 As Label
    Public WithEvents Label71 As Label
    Public WithEvents Label72 As Label
    Public WithEvents Label74 As Label
    Public WithEvents Label73 As Label
    Public WithEvents Label75 As Label
    Public WithEvents Label28 As Label
    Public WithEvents Label76 As Label
    Public WithEvents Label77 As Label
    Public WithEvents Label51 As Label
End Class
End Namespace
