Namespace EXCEL必备工具箱
    ' The controls its layout creates, and the names its code reads under other spellings.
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

        ' SelectionResult: the result text OnExportClicked clears; no piece creates it.
        Friend WithEvents SelectionResult As System.Windows.Forms.Label

        ' The "search subfolders" box is Search_Subdir.
        Private ReadOnly Property SearchSubdirCheck As System.Windows.Forms.CheckBox
            Get
                Return Search_Subdir
            End Get
        End Property

        ' The footer font box is FontList.
        Private Shared Function GetZtCombo(form As PLTYYM) As System.Windows.Forms.ComboBox
            Return form.FontList
        End Function

        Private Sub 错误处理()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        Private Sub InitializeSettings()
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Sub

        ' True while the footers are written: the options and list are locked and the progress bar shows.
        Private Sub SetControlsEnabled(busy As Boolean)
            GroupBox1.Enabled = Not busy
            GroupBox2.Enabled = Not busy
            Button1.Enabled = Not busy
            ProgressBar1.Visible = busy
        End Sub

        ' Adds the given files to the list (folder, file name); a name the list already holds is skipped.
        Private Sub shanchu(files() As String)
            For Each f As String In files
                If String.IsNullOrEmpty(f) Then Continue For
                Dim name As String = IO.Path.GetFileName(f)
                If ExistFileName(DataGrid.Rows.Cast(Of DataGridViewRow)().ToArray(), "Column2", name) Then Continue For
                DataGrid.Rows.Add(IO.Path.GetDirectoryName(f), name)
            Next
        End Sub

        ' Fills the list from a folder: the files matching the mask box (all files when empty),
        ' subfolders too when "search subfolders" is checked.
        Private Sub ProcessFolder(folder As String)
            Dim mask As String = Trim(FileMask_Box.Text)
            If mask = "" Then mask = "*.*"
            Dim depth As IO.SearchOption = If(Search_Subdir.Checked, IO.SearchOption.AllDirectories, IO.SearchOption.TopDirectoryOnly)
            shanchu(IO.Directory.GetFiles(folder, mask, depth))
        End Sub
    End Class
End Namespace
