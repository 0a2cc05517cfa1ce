Namespace EXCEL必备工具箱
Partial Class MultiBookFindReplaceForm
    Inherits System.Windows.Forms.Form

    Public WithEvents DUO_Exit As System.Windows.Forms.Button
    Friend WithEvents DUO_ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents DUO_THbutton As System.Windows.Forms.Button
    Friend WithEvents PpCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents DuoTimestampLabel As System.Windows.Forms.Label
    Public WithEvents DUO_Help As System.Windows.Forms.Button
    Public WithEvents DUO_CZbutton As System.Windows.Forms.Button
    Friend WithEvents DUO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DzbButton As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 增加行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除当前行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 清除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DUO_RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents DUO_RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents DUO_TextBox1 As System.Windows.Forms.TextBox
End Class
End Namespace
