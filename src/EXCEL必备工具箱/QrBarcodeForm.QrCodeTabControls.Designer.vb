Namespace EXCEL必备工具箱
Partial Class QrBarcodeForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button6 As Button

    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label

    Friend WithEvents Label23 As Label
    Friend WithEvents Button12 As Button
    Friend WithEvents Label24 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Button10 As Button
    Friend WithEvents Button11 As Button

    Friend WithEvents Button13 As Button

    Friend WithEvents Button14 As Button

    Friend WithEvents Label16 As Label


    Friend WithEvents Label26 As Label

    Friend WithEvents Label25 As Label


    Friend WithEvents Label27 As Label

    Friend WithEvents Label28 As Label
    Friend WithEvents Button16 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button17 As Button
End Class
End Namespace
