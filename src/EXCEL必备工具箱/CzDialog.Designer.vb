Namespace EXCEL必备工具箱
Partial Class CzDialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button4 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents T4 As TabPage
    Friend WithEvents Label16 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents SC_text As TextBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents RadioFold As RadioButton
    Friend WithEvents Radiofiles As RadioButton
    Friend WithEvents Czml As CheckBox
    Friend WithEvents cWDdisplay As CheckBox
    Friend WithEvents cClearFormula As CheckBox
    Friend WithEvents cClearFormat As CheckBox
    Friend WithEvents SC_R3 As RadioButton
    Friend WithEvents SC_R1 As RadioButton
    Friend WithEvents SC_TS As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents WD_dwd As RadioButton
    Friend WithEvents WD_wjj As RadioButton
    Friend WithEvents Label18 As Label
    Friend WithEvents SC_R2 As RadioButton
    Friend WithEvents T5 As TabPage
    Friend WithEvents Label14 As Label
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents Label19 As Label
    Friend WithEvents YC_RadioFold As RadioButton
    Friend WithEvents YC_Radiofiles As RadioButton
    Friend WithEvents YC_Czml As CheckBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents YC_R2 As RadioButton
    Friend WithEvents Label20 As Label
    Friend WithEvents YC_R3 As RadioButton
    Friend WithEvents YC_R1 As RadioButton
    Friend WithEvents YC_text As TextBox
End Class
End Namespace
