Namespace EXCEL必备工具箱
Partial Public Class TextExtractForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Rule2Count As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Rule1Count As System.Windows.Forms.NumericUpDown
    Friend WithEvents Rule2Option As System.Windows.Forms.RadioButton
    Friend WithEvents MergeDelimitersCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents DelimiterRadioYes As System.Windows.Forms.RadioButton
    Friend WithEvents DelimiterRadioNo As System.Windows.Forms.RadioButton
    Friend WithEvents CG_ChkBlankStr As System.Windows.Forms.CheckBox
    Friend WithEvents R7endDJF As System.Windows.Forms.CheckBox
    Friend WithEvents R7startDJF As System.Windows.Forms.CheckBox
    Friend WithEvents Tab字体颜色 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ColorRadioYes As System.Windows.Forms.RadioButton
    Friend WithEvents ColorRadioNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ColorPickButton As System.Windows.Forms.Button
    Friend WithEvents ColorPreviewBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents SelectionLabel As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Tab类别 As System.Windows.Forms.TabPage
    Friend WithEvents Tab多次定界符 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ListRadioYes As System.Windows.Forms.RadioButton
    Friend WithEvents ListRadioNo As System.Windows.Forms.RadioButton
    Friend WithEvents ListMergeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents MultiDelimiterRadioYes As System.Windows.Forms.RadioButton
    Friend WithEvents MultiDelimiterRadioNo As System.Windows.Forms.RadioButton
    Friend WithEvents MultiDelimiterMergeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents MultiDelimiterBox As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents DC_R2_Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents MultiDelimiterRule2Count As System.Windows.Forms.NumericUpDown
End Class
End Namespace
