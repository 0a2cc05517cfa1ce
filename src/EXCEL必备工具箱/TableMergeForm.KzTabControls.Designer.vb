Namespace EXCEL必备工具箱
Partial Class TableMergeForm
    Inherits System.Windows.Forms.Form

    Public WithEvents KZ_frame1 As System.Windows.Forms.GroupBox
    Public WithEvents KZ_Option1 As System.Windows.Forms.RadioButton
    Public WithEvents KZ_Option2 As System.Windows.Forms.RadioButton
    Public WithEvents KZ_frame2 As System.Windows.Forms.GroupBox
    Public WithEvents KZ_Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents KZ_Exit As System.Windows.Forms.Button
    Public WithEvents KzSlButton As System.Windows.Forms.Button
    Public WithEvents KzQdButton As System.Windows.Forms.Button
    Public WithEvents KZ_Help As System.Windows.Forms.Button
End Class
End Namespace
