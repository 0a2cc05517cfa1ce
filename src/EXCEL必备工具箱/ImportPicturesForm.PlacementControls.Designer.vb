Namespace EXCEL必备工具箱
Partial Class ImportPicturesForm
    Inherits System.Windows.Forms.Form

    Public WithEvents bExit As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents GdInput As System.Windows.Forms.TextBox
    Public WithEvents DRTP_Option3 As System.Windows.Forms.RadioButton
    Public WithEvents DRTP_Option2 As System.Windows.Forms.RadioButton
    Public WithEvents DRTP_Option1 As System.Windows.Forms.RadioButton
    Public WithEvents TemplateList As System.Windows.Forms.ComboBox
    Public WithEvents Option5 As System.Windows.Forms.RadioButton
    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents ShowHeaderCheck As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents WidthInput As System.Windows.Forms.TextBox
    Friend WithEvents DRTP_DXBH As System.Windows.Forms.CheckBox
    Friend WithEvents DRTP_SDZHB As System.Windows.Forms.CheckBox
    Friend WithEvents DRTP_SSXS As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DRTP_MIDDLE As System.Windows.Forms.RadioButton
End Class
End Namespace
