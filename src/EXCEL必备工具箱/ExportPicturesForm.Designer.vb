Namespace EXCEL必备工具箱
Partial Class ExportPicturesForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents FwRadio3 As System.Windows.Forms.RadioButton
    Public WithEvents FwRadio2 As System.Windows.Forms.RadioButton
    Public WithEvents FwRadio1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents RadioR3 As System.Windows.Forms.RadioButton
    Public WithEvents RadioR2 As System.Windows.Forms.RadioButton
    Public WithEvents RadioR0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents RadioR5 As System.Windows.Forms.RadioButton
    Public WithEvents RadioR4 As System.Windows.Forms.RadioButton
    Public WithEvents RadioR1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents RadioPZ As System.Windows.Forms.RadioButton
    Public WithEvents OptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FdblUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents HasSheetName As System.Windows.Forms.CheckBox
    Friend WithEvents HasFNname As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents RadioP1 As System.Windows.Forms.RadioButton
    Public WithEvents RadioP5 As System.Windows.Forms.RadioButton
    Public WithEvents RadioP4 As System.Windows.Forms.RadioButton
    Public WithEvents RadioP3 As System.Windows.Forms.RadioButton
    Public WithEvents RadioP2 As System.Windows.Forms.RadioButton
    Public WithEvents RadioP0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents RadioFold As System.Windows.Forms.RadioButton
End Class
End Namespace
