Namespace EXCEL必备工具箱
Partial Class TextExtractForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents groupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents zzQcButton As System.Windows.Forms.RadioButton
    Friend WithEvents zzHqButton As System.Windows.Forms.RadioButton
    Friend WithEvents zzGrWzGroup As System.Windows.Forms.GroupBox
    Friend WithEvents zzYcButton As System.Windows.Forms.RadioButton
    Friend WithEvents zzFgButton As System.Windows.Forms.RadioButton
    Friend WithEvents zzRegexText As System.Windows.Forms.TextBox
    Friend WithEvents label50 As System.Windows.Forms.Label
    Friend WithEvents lbCheckSt As System.Windows.Forms.CheckBox
    Friend WithEvents lbStNumText As System.Windows.Forms.TextBox
    Friend WithEvents dcR2Combo As System.Windows.Forms.ComboBox
    Friend WithEvents label51 As System.Windows.Forms.Label
    Friend WithEvents zzTestToolLink As System.Windows.Forms.LinkLabel
    Friend WithEvents multiLineBox As System.Windows.Forms.CheckBox
    Private WithEvents ignoreCaseBox As System.Windows.Forms.CheckBox
    Friend WithEvents zzFgfCombo As System.Windows.Forms.ComboBox
    Friend WithEvents zzFgfBox As System.Windows.Forms.CheckBox
    Friend WithEvents groupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents lbQcButton As System.Windows.Forms.RadioButton
    Friend WithEvents lbHqButton As System.Windows.Forms.RadioButton
    Friend WithEvents zzHsButton As System.Windows.Forms.RadioButton
    Friend WithEvents label44 As System.Windows.Forms.Label
    Friend WithEvents lbR1SxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents zzComysCombo As System.Windows.Forms.ComboBox
    Friend WithEvents zzCyCombo As System.Windows.Forms.ComboBox
    Friend WithEvents label47 As System.Windows.Forms.Label
    Friend WithEvents label48 As System.Windows.Forms.Label
    Friend WithEvents zzYccfBox As System.Windows.Forms.CheckBox
    Friend WithEvents dcR3Combo As System.Windows.Forms.ComboBox
    Friend WithEvents label49 As System.Windows.Forms.Label
    Friend WithEvents linkLabel2 As System.Windows.Forms.LinkLabel
End Class
End Namespace
