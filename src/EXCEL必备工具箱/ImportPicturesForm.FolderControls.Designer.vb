Namespace EXCEL必备工具箱
Partial Class ImportPicturesForm
	Inherits System.Windows.Forms.Form

    Friend WithEvents DRTP_LEFT As System.Windows.Forms.RadioButton
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DRTP_MHPP As System.Windows.Forms.CheckBox
    Friend WithEvents XZML As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Public WithEvents bHelp As System.Windows.Forms.Button
    Friend WithEvents DRTP_YS As System.Windows.Forms.CheckBox
    Friend WithEvents bClearML As System.Windows.Forms.Button
    Friend WithEvents tML As System.Windows.Forms.ComboBox
    Friend WithEvents DRTP_cZML As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 清除所有文件夹记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
End Class
End Namespace
