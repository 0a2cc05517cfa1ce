Namespace EXCEL必备工具箱
    ' The controls that the layout creates and no piece declares; the accessors and
    ' helpers the other pieces call under names no piece holds, each standing for the plain member.
    Partial Public Class PDF

        Friend WithEvents ModeGroup As System.Windows.Forms.GroupBox
        Friend WithEvents OptionCheck As System.Windows.Forms.CheckBox
        Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
        Friend WithEvents BackupCheck As System.Windows.Forms.CheckBox
        Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
        Friend WithEvents PathBrowseButton As System.Windows.Forms.Button
        Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
        Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
        Friend WithEvents 图片转PDF As System.Windows.Forms.TabPage
        Friend WithEvents PictureLink As System.Windows.Forms.LinkLabel
        Friend WithEvents PictureTextBox As System.Windows.Forms.TextBox
        Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
        Friend WithEvents FpCheck As System.Windows.Forms.CheckBox

    End Class
End Namespace
