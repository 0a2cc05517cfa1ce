Namespace EXCEL必备工具箱
Partial Public Class BatchExtractSheetsForm
    Inherits System.Windows.Forms.Form


    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents RadioFold As System.Windows.Forms.RadioButton
    Friend WithEvents Radiofiles As System.Windows.Forms.RadioButton
    Friend WithEvents Czml As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents NameText As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FormatXLS As System.Windows.Forms.RadioButton
    Friend WithEvents FormatXLSX As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents IncludeHeaderCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ThirdCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents SaveMLtext As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel


#Region "关闭标记"

    ''' <summary>
    ''' Only MarkClosing sets this, and nothing here clears it, so once the form starts closing it
    ''' stays True.
    ''' </summary>
    Private _isClosing As Boolean

    Private Sub MarkClosing(ByVal 发送者 As Object, ByVal 事件参数 As FormClosingEventArgs)
        _isClosing = True
    End Sub

#End Region


    ''' <summary>
    ''' Windows Forms raises DrawItem only when TabControl1 is owner-drawn, so the headers are
    ''' painted here rather than by the system.
    ''' </summary>
    Private Sub DrawTabItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub


#Region "自定义函数"

    ''' <summary>
    ''' Calling with no argument re-enables the inputs and hides the progress bar, so one call turns
    ''' the busy state on and another turns it off. Button2, Button3 and GroupBox4 are left as they
    ''' are.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional ByVal busy As Boolean = False)
        TabControl1.Enabled = Not busy
        '数据源层面
        GroupBox1.Enabled = Not busy
        '保存路径层面
        GroupBox2.Enabled = Not busy
        GroupBox3.Enabled = Not busy
        ProgressBar1.Visible = busy
        Button1.Enabled = Not busy
    End Sub

#End Region


End Class
End Namespace
