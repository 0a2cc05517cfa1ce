Namespace EXCEL必备工具箱
    ' The controls its code uses that no piece declares (their types as
    ' BlankRowForm.vb's second list of the same controls gives them), the names its code reads under
    ' other spellings, and a plain layout: no piece holds InitializeComponent, which the constructor calls.
    Partial Public Class BlankRowForm
        Friend WithEvents BTH_TitleStart As System.Windows.Forms.NumericUpDown
        Friend WithEvents BTH_TitleEND As System.Windows.Forms.NumericUpDown
        Friend WithEvents BTH_KS As System.Windows.Forms.NumericUpDown
        Friend WithEvents BTH_JS As System.Windows.Forms.NumericUpDown
        Friend WithEvents BTH_JG As System.Windows.Forms.NumericUpDown
        Friend WithEvents BC_BZL2 As System.Windows.Forms.ComboBox
        Friend WithEvents BC_BZL2_label2 As System.Windows.Forms.Label
        Friend WithEvents JGH_Grp1 As System.Windows.Forms.GroupBox
        Friend WithEvents JGH_cTC As System.Windows.Forms.CheckBox
        Friend WithEvents ZD_Grp1 As System.Windows.Forms.GroupBox
        Friend WithEvents ZD_cTC As System.Windows.Forms.CheckBox

        Private Shared Function GetJghCTc(form As BlankRowForm) As CheckBox
            Return form.JGH_cTC
        End Function

        Private Shared Function GetJghGrp1(form As BlankRowForm) As GroupBox
            Return form.JGH_Grp1
        End Function

        ' The second marker column is read as the first one is: its column number.
        Private Shared Function ParseCode(column As String) As Integer
            Return Validation.ExcelHelper.ColumnNumber(column)
        End Function

        Private Shared Sub SetGridlinesVisible(window As Microsoft.Office.Interop.Excel.Window, visible As Boolean)
            window.DisplayGridlines = visible
        End Sub

        Private Shared Sub sandeg(prompt As String, title As String)
            MsgBox(prompt, MsgBoxStyle.Information, title)
        End Sub

        Private Shared Sub ShowMessage(form As Form)
            ExcelExport.AddinGlobals.ShowHelp(form)
        End Sub

        ' Called with one caption after the inserted rows are recorded in ExcelSheetExporter.Jobs: commits that undo record.
        Private Shared Sub SaveSetting(caption As String)
            SheetExport.ExcelSheetExporter.CommitBackup(caption)
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip()
            Me.JGH_EXIT = New System.Windows.Forms.Button()
            Me.JGH_QD = New System.Windows.Forms.Button()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.插入间隔空行 = New System.Windows.Forms.TabPage()
            Me.分类插入空行 = New System.Windows.Forms.TabPage()
            Me.分类补充空行 = New System.Windows.Forms.TabPage()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.FL_exit = New System.Windows.Forms.Button()
            Me.FL_QD = New System.Windows.Forms.Button()
            Me.FL_SM = New System.Windows.Forms.Button()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.BC_SM = New System.Windows.Forms.Button()
            Me.BC_exit = New System.Windows.Forms.Button()
            Me.BC_QD = New System.Windows.Forms.Button()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.Label16 = New System.Windows.Forms.Label()
            Me.FL_BZL = New System.Windows.Forms.ComboBox()
            Me.BC_BZL = New System.Windows.Forms.ComboBox()
            Me.JGH_SM = New System.Windows.Forms.Button()
            Me.插入间隔空列 = New System.Windows.Forms.TabPage()
            Me.KL_SM = New System.Windows.Forms.Button()
            Me.KL_Exit = New System.Windows.Forms.Button()
            Me.KL_QD = New System.Windows.Forms.Button()
            Me.Label17 = New System.Windows.Forms.Label()
            Me.Label18 = New System.Windows.Forms.Label()
            Me.Label19 = New System.Windows.Forms.Label()
            Me.Label20 = New System.Windows.Forms.Label()
            Me.Label21 = New System.Windows.Forms.Label()
            Me.KL_comJS = New System.Windows.Forms.ComboBox()
            Me.KL_comKS = New System.Windows.Forms.ComboBox()
            Me.FL_HELP = New System.Windows.Forms.Button()
            Me.JGH_HELP = New System.Windows.Forms.Button()
            Me.BC_Help = New System.Windows.Forms.Button()
            Me.KL_HELP = New System.Windows.Forms.Button()
            Me.JGH_Nper = New System.Windows.Forms.NumericUpDown()
            Me.JGH_nJS = New System.Windows.Forms.NumericUpDown()
            Me.JGH_nKS = New System.Windows.Forms.NumericUpDown()
            Me.FL_cHLKH = New System.Windows.Forms.CheckBox()
            Me.JGH_cHLYC = New System.Windows.Forms.CheckBox()
            Me.按指定值插入空行 = New System.Windows.Forms.TabPage()
            Me.ZD_BZL = New System.Windows.Forms.ComboBox()
            Me.Label23 = New System.Windows.Forms.Label()
            Me.Label24 = New System.Windows.Forms.Label()
            Me.ZD_HELP = New System.Windows.Forms.Button()
            Me.ZD_SM = New System.Windows.Forms.Button()
            Me.ZD_Exit = New System.Windows.Forms.Button()
            Me.ZD_QD = New System.Windows.Forms.Button()
            Me.ZD_cSYH = New System.Windows.Forms.CheckBox()
            Me.ZD_nJS = New System.Windows.Forms.NumericUpDown()
            Me.ZD_nKS = New System.Windows.Forms.NumericUpDown()
            Me.Label25 = New System.Windows.Forms.Label()
            Me.Label26 = New System.Windows.Forms.Label()
            Me.FL_nSL = New System.Windows.Forms.NumericUpDown()
            Me.FL_nJS = New System.Windows.Forms.NumericUpDown()
            Me.FL_nKS = New System.Windows.Forms.NumericUpDown()
            Me.BC_nKS = New System.Windows.Forms.NumericUpDown()
            Me.BC_nJS = New System.Windows.Forms.NumericUpDown()
            Me.BC_nSL = New System.Windows.Forms.NumericUpDown()
            Me.KL_nSL = New System.Windows.Forms.NumericUpDown()
            Me.BC_BZL2_label1 = New System.Windows.Forms.Label()
            Me.BC_BZL2_check = New System.Windows.Forms.CheckBox()
            Me.BTH_TitleStart = New System.Windows.Forms.NumericUpDown()
            Me.BTH_TitleEND = New System.Windows.Forms.NumericUpDown()
            Me.BTH_KS = New System.Windows.Forms.NumericUpDown()
            Me.BTH_JS = New System.Windows.Forms.NumericUpDown()
            Me.BTH_JG = New System.Windows.Forms.NumericUpDown()
            Me.BC_BZL2 = New System.Windows.Forms.ComboBox()
            Me.BC_BZL2_label2 = New System.Windows.Forms.Label()
            Me.JGH_Grp1 = New System.Windows.Forms.GroupBox()
            Me.JGH_cTC = New System.Windows.Forms.CheckBox()
            Me.ZD_Grp1 = New System.Windows.Forms.GroupBox()
            Me.ZD_cTC = New System.Windows.Forms.CheckBox()
            Me.TabControl1.SuspendLayout()
            Me.SuspendLayout()
            Me.JGH_EXIT.Name = "JGH_EXIT"
            Me.JGH_QD.Name = "JGH_QD"
            Me.Label4.Name = "Label4"
            Me.Label2.Name = "Label2"
            Me.Label1.Name = "Label1"
            Me.TabControl1.Name = "TabControl1"
            Me.插入间隔空行.Name = "插入间隔空行"
            Me.分类插入空行.Name = "分类插入空行"
            Me.分类补充空行.Name = "分类补充空行"
            Me.Label6.Name = "Label6"
            Me.Label7.Name = "Label7"
            Me.FL_exit.Name = "FL_exit"
            Me.FL_QD.Name = "FL_QD"
            Me.FL_SM.Name = "FL_SM"
            Me.Label3.Name = "Label3"
            Me.Label9.Name = "Label9"
            Me.Label8.Name = "Label8"
            Me.Label10.Name = "Label10"
            Me.Label11.Name = "Label11"
            Me.Label12.Name = "Label12"
            Me.Label13.Name = "Label13"
            Me.BC_SM.Name = "BC_SM"
            Me.BC_exit.Name = "BC_exit"
            Me.BC_QD.Name = "BC_QD"
            Me.Label14.Name = "Label14"
            Me.Label15.Name = "Label15"
            Me.Label16.Name = "Label16"
            Me.FL_BZL.Name = "FL_BZL"
            Me.BC_BZL.Name = "BC_BZL"
            Me.JGH_SM.Name = "JGH_SM"
            Me.插入间隔空列.Name = "插入间隔空列"
            Me.KL_SM.Name = "KL_SM"
            Me.KL_Exit.Name = "KL_Exit"
            Me.KL_QD.Name = "KL_QD"
            Me.Label17.Name = "Label17"
            Me.Label18.Name = "Label18"
            Me.Label19.Name = "Label19"
            Me.Label20.Name = "Label20"
            Me.Label21.Name = "Label21"
            Me.KL_comJS.Name = "KL_comJS"
            Me.KL_comKS.Name = "KL_comKS"
            Me.FL_HELP.Name = "FL_HELP"
            Me.JGH_HELP.Name = "JGH_HELP"
            Me.BC_Help.Name = "BC_Help"
            Me.KL_HELP.Name = "KL_HELP"
            Me.JGH_Nper.Name = "JGH_Nper"
            Me.JGH_nJS.Name = "JGH_nJS"
            Me.JGH_nKS.Name = "JGH_nKS"
            Me.FL_cHLKH.Name = "FL_cHLKH"
            Me.JGH_cHLYC.Name = "JGH_cHLYC"
            Me.按指定值插入空行.Name = "按指定值插入空行"
            Me.ZD_BZL.Name = "ZD_BZL"
            Me.Label23.Name = "Label23"
            Me.Label24.Name = "Label24"
            Me.ZD_HELP.Name = "ZD_HELP"
            Me.ZD_SM.Name = "ZD_SM"
            Me.ZD_Exit.Name = "ZD_Exit"
            Me.ZD_QD.Name = "ZD_QD"
            Me.ZD_cSYH.Name = "ZD_cSYH"
            Me.ZD_nJS.Name = "ZD_nJS"
            Me.ZD_nKS.Name = "ZD_nKS"
            Me.Label25.Name = "Label25"
            Me.Label26.Name = "Label26"
            Me.FL_nSL.Name = "FL_nSL"
            Me.FL_nJS.Name = "FL_nJS"
            Me.FL_nKS.Name = "FL_nKS"
            Me.BC_nKS.Name = "BC_nKS"
            Me.BC_nJS.Name = "BC_nJS"
            Me.BC_nSL.Name = "BC_nSL"
            Me.KL_nSL.Name = "KL_nSL"
            Me.BC_BZL2_label1.Name = "BC_BZL2_label1"
            Me.BC_BZL2_check.Name = "BC_BZL2_check"
            Me.BTH_TitleStart.Name = "BTH_TitleStart"
            Me.BTH_TitleEND.Name = "BTH_TitleEND"
            Me.BTH_KS.Name = "BTH_KS"
            Me.BTH_JS.Name = "BTH_JS"
            Me.BTH_JG.Name = "BTH_JG"
            Me.BC_BZL2.Name = "BC_BZL2"
            Me.BC_BZL2_label2.Name = "BC_BZL2_label2"
            Me.JGH_Grp1.Name = "JGH_Grp1"
            Me.JGH_cTC.Name = "JGH_cTC"
            Me.ZD_Grp1.Name = "ZD_Grp1"
            Me.ZD_cTC.Name = "ZD_cTC"
            Me.TabControl1.Controls.Add(Me.插入间隔空行)
            Me.TabControl1.Controls.Add(Me.分类插入空行)
            Me.TabControl1.Controls.Add(Me.分类补充空行)
            Me.TabControl1.Controls.Add(Me.按指定值插入空行)
            Me.TabControl1.Controls.Add(Me.插入间隔空列)
            Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.JGH_EXIT.Location = New System.Drawing.Point(10, 10)
            Me.插入间隔空行.Controls.Add(Me.JGH_EXIT)
            Me.JGH_QD.Location = New System.Drawing.Point(10, 40)
            Me.插入间隔空行.Controls.Add(Me.JGH_QD)
            Me.FL_exit.Location = New System.Drawing.Point(10, 10)
            Me.分类插入空行.Controls.Add(Me.FL_exit)
            Me.FL_QD.Location = New System.Drawing.Point(10, 40)
            Me.分类插入空行.Controls.Add(Me.FL_QD)
            Me.FL_SM.Location = New System.Drawing.Point(10, 70)
            Me.分类插入空行.Controls.Add(Me.FL_SM)
            Me.BC_SM.Location = New System.Drawing.Point(10, 10)
            Me.分类补充空行.Controls.Add(Me.BC_SM)
            Me.BC_exit.Location = New System.Drawing.Point(10, 40)
            Me.分类补充空行.Controls.Add(Me.BC_exit)
            Me.BC_QD.Location = New System.Drawing.Point(10, 70)
            Me.分类补充空行.Controls.Add(Me.BC_QD)
            Me.FL_BZL.Location = New System.Drawing.Point(10, 100)
            Me.分类插入空行.Controls.Add(Me.FL_BZL)
            Me.BC_BZL.Location = New System.Drawing.Point(10, 100)
            Me.分类补充空行.Controls.Add(Me.BC_BZL)
            Me.JGH_SM.Location = New System.Drawing.Point(10, 70)
            Me.插入间隔空行.Controls.Add(Me.JGH_SM)
            Me.KL_SM.Location = New System.Drawing.Point(10, 10)
            Me.插入间隔空列.Controls.Add(Me.KL_SM)
            Me.KL_Exit.Location = New System.Drawing.Point(10, 40)
            Me.插入间隔空列.Controls.Add(Me.KL_Exit)
            Me.KL_QD.Location = New System.Drawing.Point(10, 70)
            Me.插入间隔空列.Controls.Add(Me.KL_QD)
            Me.KL_comJS.Location = New System.Drawing.Point(10, 100)
            Me.插入间隔空列.Controls.Add(Me.KL_comJS)
            Me.KL_comKS.Location = New System.Drawing.Point(10, 130)
            Me.插入间隔空列.Controls.Add(Me.KL_comKS)
            Me.FL_HELP.Location = New System.Drawing.Point(10, 130)
            Me.分类插入空行.Controls.Add(Me.FL_HELP)
            Me.JGH_HELP.Location = New System.Drawing.Point(10, 100)
            Me.插入间隔空行.Controls.Add(Me.JGH_HELP)
            Me.BC_Help.Location = New System.Drawing.Point(10, 130)
            Me.分类补充空行.Controls.Add(Me.BC_Help)
            Me.KL_HELP.Location = New System.Drawing.Point(10, 160)
            Me.插入间隔空列.Controls.Add(Me.KL_HELP)
            Me.JGH_Nper.Location = New System.Drawing.Point(10, 130)
            Me.插入间隔空行.Controls.Add(Me.JGH_Nper)
            Me.JGH_nJS.Location = New System.Drawing.Point(10, 160)
            Me.插入间隔空行.Controls.Add(Me.JGH_nJS)
            Me.JGH_nKS.Location = New System.Drawing.Point(10, 190)
            Me.插入间隔空行.Controls.Add(Me.JGH_nKS)
            Me.FL_cHLKH.Location = New System.Drawing.Point(10, 160)
            Me.分类插入空行.Controls.Add(Me.FL_cHLKH)
            Me.JGH_cHLYC.Location = New System.Drawing.Point(10, 220)
            Me.插入间隔空行.Controls.Add(Me.JGH_cHLYC)
            Me.ZD_BZL.Location = New System.Drawing.Point(10, 10)
            Me.按指定值插入空行.Controls.Add(Me.ZD_BZL)
            Me.ZD_HELP.Location = New System.Drawing.Point(10, 40)
            Me.按指定值插入空行.Controls.Add(Me.ZD_HELP)
            Me.ZD_SM.Location = New System.Drawing.Point(10, 70)
            Me.按指定值插入空行.Controls.Add(Me.ZD_SM)
            Me.ZD_Exit.Location = New System.Drawing.Point(10, 100)
            Me.按指定值插入空行.Controls.Add(Me.ZD_Exit)
            Me.ZD_QD.Location = New System.Drawing.Point(10, 130)
            Me.按指定值插入空行.Controls.Add(Me.ZD_QD)
            Me.ZD_cSYH.Location = New System.Drawing.Point(10, 160)
            Me.按指定值插入空行.Controls.Add(Me.ZD_cSYH)
            Me.ZD_nJS.Location = New System.Drawing.Point(10, 190)
            Me.按指定值插入空行.Controls.Add(Me.ZD_nJS)
            Me.ZD_nKS.Location = New System.Drawing.Point(10, 220)
            Me.按指定值插入空行.Controls.Add(Me.ZD_nKS)
            Me.FL_nSL.Location = New System.Drawing.Point(10, 190)
            Me.分类插入空行.Controls.Add(Me.FL_nSL)
            Me.FL_nJS.Location = New System.Drawing.Point(10, 220)
            Me.分类插入空行.Controls.Add(Me.FL_nJS)
            Me.FL_nKS.Location = New System.Drawing.Point(10, 250)
            Me.分类插入空行.Controls.Add(Me.FL_nKS)
            Me.BC_nKS.Location = New System.Drawing.Point(10, 160)
            Me.分类补充空行.Controls.Add(Me.BC_nKS)
            Me.BC_nJS.Location = New System.Drawing.Point(10, 190)
            Me.分类补充空行.Controls.Add(Me.BC_nJS)
            Me.BC_nSL.Location = New System.Drawing.Point(10, 220)
            Me.分类补充空行.Controls.Add(Me.BC_nSL)
            Me.KL_nSL.Location = New System.Drawing.Point(10, 190)
            Me.插入间隔空列.Controls.Add(Me.KL_nSL)
            Me.BC_BZL2_label1.Location = New System.Drawing.Point(10, 250)
            Me.分类补充空行.Controls.Add(Me.BC_BZL2_label1)
            Me.BC_BZL2_check.Location = New System.Drawing.Point(10, 280)
            Me.分类补充空行.Controls.Add(Me.BC_BZL2_check)
            Me.BC_BZL2.Location = New System.Drawing.Point(10, 310)
            Me.分类补充空行.Controls.Add(Me.BC_BZL2)
            Me.BC_BZL2_label2.Location = New System.Drawing.Point(10, 340)
            Me.分类补充空行.Controls.Add(Me.BC_BZL2_label2)
            Me.JGH_Grp1.Location = New System.Drawing.Point(10, 250)
            Me.插入间隔空行.Controls.Add(Me.JGH_Grp1)
            Me.JGH_cTC.Location = New System.Drawing.Point(10, 280)
            Me.插入间隔空行.Controls.Add(Me.JGH_cTC)
            Me.ZD_Grp1.Location = New System.Drawing.Point(10, 250)
            Me.按指定值插入空行.Controls.Add(Me.ZD_Grp1)
            Me.ZD_cTC.Location = New System.Drawing.Point(10, 280)
            Me.按指定值插入空行.Controls.Add(Me.ZD_cTC)
            Me.ClientSize = New System.Drawing.Size(480, 420)
            Me.Controls.Add(Me.TabControl1)
            Me.TabControl1.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
