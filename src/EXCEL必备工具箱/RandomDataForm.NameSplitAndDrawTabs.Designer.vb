Namespace EXCEL必备工具箱
Partial Class RandomDataForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label6 As Label
    Friend WithEvents XM_TextBox1 As TextBox
    Friend WithEvents XM_Button1 As System.Windows.Forms.Button
    Friend WithEvents XM_BCF As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents XM_female As CheckBox
    Friend WithEvents XM_male As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents XM_ChkZJM As CheckBox
    Friend WithEvents XM_XinCom As ComboBox
    Friend WithEvents XM_ZDXing As CheckBox
    Friend WithEvents XM_noFX As CheckBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents FT_QD As Button
    Friend WithEvents FT_help As Button
    Friend WithEvents FT_exit As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents tFT_QY As TextBox
    Friend WithEvents FT_XZ As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents FT_V As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents FT_LS As TrackBar
    Friend WithEvents FT_XSW As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents FT_LSvalueLable As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents CQ_Button1 As Button
    Friend WithEvents CQ_Button2 As Button
    Friend WithEvents CQ_Button3 As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents CQ_txtXZ As TextBox
End Class
End Namespace
