Namespace EXCEL必备工具箱
    ' Joins PLTYYM's pieces: the controls its layout creates, and the names its code reads under other spellings.
    Partial Public Class PLTYYM
        Private components As System.ComponentModel.IContainer
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents DepthBox As System.Windows.Forms.NumericUpDown
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents FilterBox As System.Windows.Forms.CheckBox
        Friend WithEvents StatusBox As System.Windows.Forms.CheckBox
        Friend WithEvents OverwriteCheck As System.Windows.Forms.CheckBox
        Friend WithEvents RadioOptionThree As System.Windows.Forms.RadioButton
        Friend WithEvents RadioOptionTwo As System.Windows.Forms.RadioButton
        Friend WithEvents RadioOptionOne As System.Windows.Forms.RadioButton
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents LimitBox As System.Windows.Forms.NumericUpDown
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents SummaryTwo As System.Windows.Forms.TextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents SummaryOne As System.Windows.Forms.TextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents 清除 As System.Windows.Forms.Button
        Friend WithEvents 全部清除 As System.Windows.Forms.Button
        Friend WithEvents 下移 As System.Windows.Forms.Button
        Friend WithEvents 上移 As System.Windows.Forms.Button
        Friend WithEvents FileMask_Box As System.Windows.Forms.TextBox
        Friend WithEvents Search_Subdir As System.Windows.Forms.CheckBox
        Friend WithEvents Command3 As System.Windows.Forms.Button
        Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
        Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
        Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
        Friend WithEvents Label12 As System.Windows.Forms.Label
        Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    End Class
End Namespace
