Namespace EXCEL必备工具箱
Partial Public Class BatchTemplateFillForm
    Inherits System.Windows.Forms.Form

    Dim _cancelRequested As Boolean
    Friend Shared _instance As BatchTemplateFillForm

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents YS As System.Windows.Forms.PictureBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label

    ''' <summary>
    ''' This handler only raises the flag; nothing in this method clears it, so any reset happens
    ''' elsewhere.
    ''' </summary>
    Private Sub MarkCancelRequested(ByVal sender As Object, ByVal e As System.EventArgs)
        _cancelRequested = True
    End Sub

    Private Sub OpenLabelToolDialog(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim dialog As New PLDY
        ' The property name comes from the string table and is read late-bound, so a sender
        ' without that member fails only at run time.
        dialog.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
        ' Show is modeless, so this handler returns at once and each click opens another
        ' independent window.
        dialog.Show()
    End Sub

    Private Sub OpenWordToolDialog(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim dialog As New PLDYword
        dialog.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
        dialog.Show()
    End Sub

    Private Sub RunAutoLabelBatch(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' A fresh batch window is built per click, so the mode chosen below never carries over
        ' from an earlier window.
        Dim batchDialog As New BatchToolDialog
        batchDialog.Text = ResourceStrings.StringTable.GetString(188034)
        ' Set before Show so the window first appears with this mode already selected.
        batchDialog.自动批量生成标签.Checked = True
        batchDialog.Show()
    End Sub

    Private Sub RunAutoFormFill(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim batchDialog As New BatchToolDialog
        batchDialog.Text = ResourceStrings.StringTable.GetString(188034)
        ' Same pattern as the label batch: only the preselected mode differs.
        batchDialog.自动批量填表.Checked = True
        batchDialog.Show()
    End Sub

    Private Sub RunAnalysisDocGeneration(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim batchDialog As New BatchToolDialog
        batchDialog.Text = ResourceStrings.StringTable.GetString(188034)
        batchDialog.自动生成分析文档.Checked = True
        batchDialog.Show()
    End Sub

    Private Sub RunWordBatchGeneration(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim batchDialog As New BatchToolDialog
        batchDialog.Text = ResourceStrings.StringTable.GetString(188034)
        batchDialog.批量生成Word文档.Checked = True
        batchDialog.Show()
    End Sub
End Class
End Namespace
