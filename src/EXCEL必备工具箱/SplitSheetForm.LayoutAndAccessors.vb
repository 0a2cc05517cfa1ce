Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls the split code reads under its own names, the accessors, the helpers
    ' no piece holds, and the layout the constructor calls (one tab per split tool: normal, quick
    ' KS_, page breaks DY_; texts stay as the code sets them). The second designer piece's copies of
    ' the designer's controls under other names (OptionTabs, QuickSplitTab, KsProgressBar, ...) that
    ' no code reads are not created.
    Partial Public Class SplitSheetForm

        ' The normal tab's header-rows box (its rows StartCounter..EndCounter).
        Private ReadOnly Property 富文本框_富文本框背景色_ As CheckBox
            Get
                Return FirstCheckBox
            End Get
        End Property
        ' The quick tab's option names.
        Private ReadOnly Property KS_CustomName As RadioButton
            Get
                Return KS_radioZDY
            End Get
        End Property
        Private ReadOnly Property KS_KeepKeyColumn As CheckBox
            Get
                Return KS_chkFGBZ
            End Get
        End Property
        Private ReadOnly Property KS_HasTitle As CheckBox
            Get
                Return KS_TopBT
            End Get
        End Property
        Private ReadOnly Property KS_TitleFirst As NumericUpDown
            Get
                Return KS_DDbth1
            End Get
        End Property
        Private ReadOnly Property KS_TitleLast As NumericUpDown
            Get
                Return KS_DDbth2
            End Get
        End Property
        Private ReadOnly Property KS_BottomFirst As NumericUpDown
            Get
                Return KS_ND21
            End Get
        End Property
        Private ReadOnly Property KS_SkipTitle As CheckBox
            Get
                Return KS_chkDotAddBT
            End Get
        End Property
        Private ReadOnly Property KS_PageSetup As CheckBox
            Get
                Return KS_JCYM
            End Get
        End Property
        ' The page-break tab's option names.
        Private ReadOnly Property DY_Format As CheckBox
            Get
                Return FormatCheckBox
            End Get
        End Property
        Private ReadOnly Property DY_FZQT As CheckBox
            Get
                Return FzqtCheckBox
            End Get
        End Property
        Private ReadOnly Property DY_DD As RadioButton
            Get
                Return DdRadioButton
            End Get
        End Property
        Private ReadOnly Property DY_TY As RadioButton
            Get
                Return TyRadioButton
            End Get
        End Property
        Private ReadOnly Property DY_xlsx As RadioButton
            Get
                Return XlsxRadioButton
            End Get
        End Property
        Private ReadOnly Property DY_xls As RadioButton
            Get
                Return XlsRadioButton
            End Get
        End Property

        ' Normal tab: rows/columns, fixed-size pieces or key groups, the header rows, the data
        ' start, the row cap, sheets or files, formats, naming.
        Private Shared Function GetOption1(f As SplitSheetForm) As RadioButton
            Return f.Option1
        End Function
        Private Shared Function GetOption2(f As SplitSheetForm) As RadioButton
            Return f.Option2
        End Function
        Private Shared Function GetOption3(f As SplitSheetForm) As RadioButton
            Return f.Option3
        End Function
        Private Shared Function GetOptionBox(f As SplitSheetForm) As RadioButton
            Return f.ModeRadio
        End Function
        Private Shared Function GetNumericUpDown1(f As SplitSheetForm) As NumericUpDown
            Return f.NumericUpDown1
        End Function
        Private Shared Function GetColumnCombo(f As SplitSheetForm) As ComboBox
            Return f.cCOL
        End Function
        Private Shared Function GetCheck2(f As SplitSheetForm) As CheckBox
            Return f.Check2
        End Function
        Private Shared Function GetCheckBox2(f As SplitSheetForm) As CheckBox
            Return f.CheckBox2
        End Function
        Private Shared Function GetZoneBox(f As SplitSheetForm) As Button
            Return f.ResetButton
        End Function
        Private Shared Function GetHeaderRowsCheck(f As SplitSheetForm) As CheckBox
            Return f.FirstCheckBox
        End Function
        Private Shared Function GetDelaySpin(f As SplitSheetForm) As NumericUpDown
            Return f.EndCounter
        End Function
        Private Shared Function GetSplitPanel(f As SplitSheetForm) As NumericUpDown
            Return f.NormalSplitCount
        End Function
        Private Shared Function GetRowSpin(f As SplitSheetForm) As NumericUpDown
            Return f.ND21
        End Function
        Private Shared Function GetCheckBox1(f As SplitSheetForm) As CheckBox
            Return f.CheckBox1
        End Function
        Private Shared Function GetCheck3(f As SplitSheetForm) As CheckBox
            Return f.Check3
        End Function
        Private Shared Function GetModeCheck(f As SplitSheetForm) As CheckBox
            Return f.SkipBlankCheck
        End Function
        Private Shared Function GetChkYxx(f As SplitSheetForm) As CheckBox
            Return f.ChkYXX
        End Function
        Private Shared Function GetXlsOption(f As SplitSheetForm) As RadioButton
            Return f.RadioButton2
        End Function
        Private Shared Function GetNamingOption(f As SplitSheetForm) As RadioButton
            Return f.radioZDY
        End Function
        Private Shared Function GetProgressBar(f As SplitSheetForm) As ProgressBar
            Return f.ProgressBar1
        End Function
        Private Shared Function GetFrameProgressBar(f As SplitSheetForm) As ProgressBar
            Return f.ProgressBar1
        End Function
        ' Quick tab: the title rows, the data start, the groups hidden while it runs, its run button.
        Private Shared Function GetTopCheckBox(f As SplitSheetForm) As CheckBox
            Return f.KS_TopBT
        End Function
        Private Shared Function GetTopEndSpin(f As SplitSheetForm) As NumericUpDown
            Return f.KS_DDbth2
        End Function
        Private Shared Function GetBottomStartSpin(f As SplitSheetForm) As NumericUpDown
            Return f.KS_nSJQSH
        End Function
        Private Shared Function GetKsThirdBox(f As SplitSheetForm) As GroupBox
            Return f.KS_GroupBox3
        End Function
        Private Shared Function GetKsFifthControl(f As SplitSheetForm) As GroupBox
            Return f.KS_GroupBox5
        End Function
        Private Shared Function GetKsLastControl(f As SplitSheetForm) As Button
            Return f.KS_FG
        End Function

        ' Page-setup members read and written by Sub_CopySheetPageSetup.
        Private Shared Sub SetLeftMargin(ps As Excel.PageSetup, v As Double)
            ps.LeftMargin = v
        End Sub
        Private Shared Function GetHeaderMargin(ps As Excel.PageSetup) As Double
            Return ps.HeaderMargin
        End Function
        Private Shared Function GetFooterMargin(ps As Excel.PageSetup) As Double
            Return ps.FooterMargin
        End Function
        Private Shared Sub SetFooterMargin(ps As Excel.PageSetup, v As Double)
            ps.FooterMargin = v
        End Sub
        Private Shared Sub SetPrintGridlines(ps As Excel.PageSetup, v As Boolean)
            ps.PrintGridlines = v
        End Sub
        Private Shared Sub SetCenterVertically(ps As Excel.PageSetup, v As Boolean)
            ps.CenterVertically = v
        End Sub
        ' Each piece takes the source sheet's page setup.
        Private Sub CopySheetLayout(source As Excel.Worksheet, target As Excel.Worksheet)
            Sub_CopySheetPageSetup(source, target)
        End Sub
        ' The window's gridlines, read from the source window and set on each output's.
        Private Shared Function GetWindowSetting(wnd As Excel.Window) As Boolean
            Return wnd.DisplayGridlines
        End Function
        Private Shared Sub SetWindowSetting(wnd As Excel.Window, show As Boolean)
            wnd.DisplayGridlines = show
        End Sub

        Private Shared Function IsErrorValue(value As Object) As Boolean
            Return Validation.ExcelHelper.IsErrorValue(value)
        End Function
        Private Shared Function IsSheetProtected(ws As Excel.Worksheet) As Boolean
            Return ws.ProtectContents
        End Function
        Private Shared Function GetColumnNumber(text As String) As Integer
            Return Validation.ExcelHelper.GetColumnNumber(text)
        End Function
        Private Shared Function GetLastColumn(ws As Excel.Worksheet) As Integer
            Return Validation.ExcelHelper.GetLastColumn(ws)
        End Function
        ' A column's letters, for the column ranges deleted from each piece.
        Private Shared Function strL(column As Integer) As String
            Return Validation.ExcelHelper.ColumnIndexToLetters(column)
        End Function
        Private Shared Function FormatCount(n As Integer) As String
            Return Format(n, "N0")
        End Function
        Private Shared Function GetSettings() As Object
            Return My.Computer
        End Function
        Private NotInheritable Class Defaults
            Friend NotInheritable Class MyContainer
                Friend Shared ReadOnly Property Computer As Microsoft.VisualBasic.Devices.Computer
                    Get
                        Return My.Computer
                    End Get
                End Property
            End Class
        End Class

        ' The licence gate's loader under the names these tools call it.
        Private Shared Sub LoadSheetName()
            ExcelExport.AddinGlobals.RefreshLastSheetName()
        End Sub
        Private Shared Sub PrepareOperation()
            ExcelExport.AddinGlobals.RefreshLastSheetName()
        End Sub
        Private Shared Sub RestoreAfterError()
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Sub
        Private Shared Sub SaveSettingValue(key As String, value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub
        Private Shared Sub FormCls(f As Form)
            f.Close()
        End Sub
        ' The help buttons' step.
        Private Shared Sub ApplySettingsCore(f As Form)
            ExcelExport.AddinGlobals.ShowHelp(f)
        End Sub
        ' The naming-rule window (FileNameForm) opened from the link.
        Private Shared Sub new_OpenNewWindow(f As Form)
            f.Show()
        End Sub
        ' Sends the window behind the others.
        Private Shared Sub 放到最后(f As Form)
            f.SendToBack()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Me.KS_FG = New System.Windows.Forms.Button()
            Me.KS_help = New System.Windows.Forms.Button()
            Me.KS_GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.KS_chkADD = New System.Windows.Forms.CheckBox()
            Me.KS_XLS = New System.Windows.Forms.RadioButton()
            Me.KS_XLSX = New System.Windows.Forms.RadioButton()
            Me.Label19 = New System.Windows.Forms.Label()
            Me.KS_Exit = New System.Windows.Forms.Button()
            Me.KS_GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.KS_nSJQSH = New System.Windows.Forms.NumericUpDown()
            Me.Label20 = New System.Windows.Forms.Label()
            Me.Label23 = New System.Windows.Forms.Label()
            Me.Label24 = New System.Windows.Forms.Label()
            Me.Label16 = New System.Windows.Forms.Label()
            Me.Label25 = New System.Windows.Forms.Label()
            Me.KS_JD = New System.Windows.Forms.Label()
            Me.KS_chkDotAddBT = New System.Windows.Forms.CheckBox()
            Me.KS_MHGS = New System.Windows.Forms.CheckBox()
            Me.Label27 = New System.Windows.Forms.Label()
            Me.KS_GS = New System.Windows.Forms.CheckBox()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.radioZDY = New System.Windows.Forms.RadioButton()
            Me.Label28 = New System.Windows.Forms.Label()
            Me.radioMR = New System.Windows.Forms.RadioButton()
            Me.linkMMFS = New System.Windows.Forms.LinkLabel()
            Me.KS_GroupBox5 = New System.Windows.Forms.GroupBox()
            Me.KS_linkMMFS = New System.Windows.Forms.LinkLabel()
            Me.KS_radioZDY = New System.Windows.Forms.RadioButton()
            Me.Label29 = New System.Windows.Forms.Label()
            Me.KS_radioMR = New System.Windows.Forms.RadioButton()
            Me.KS_JCYM = New System.Windows.Forms.CheckBox()
            Me.KS_chkFGBZ = New System.Windows.Forms.CheckBox()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.DY_ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me._executeButton = New System.Windows.Forms.Button()
            Me.DY_help = New System.Windows.Forms.Button()
            Me.DY_Exit = New System.Windows.Forms.Button()
            Me.Frame1 = New System.Windows.Forms.GroupBox()
            Me.Frame2 = New System.Windows.Forms.GroupBox()
            Me.Frame4 = New System.Windows.Forms.GroupBox()
            Me.KS_GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.KS_TopBT = New System.Windows.Forms.CheckBox()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.KS_GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.Label17 = New System.Windows.Forms.Label()
            Me.Label18 = New System.Windows.Forms.Label()
            Me.Label30 = New System.Windows.Forms.Label()
            Me.Label32 = New System.Windows.Forms.Label()
            Me.Label33 = New System.Windows.Forms.Label()
            Me.Label31 = New System.Windows.Forms.Label()
            Me.Label34 = New System.Windows.Forms.Label()
            Me.Label35 = New System.Windows.Forms.Label()
            Me.KS_CheckYWD = New System.Windows.Forms.CheckBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Check2 = New System.Windows.Forms.CheckBox()
            Me.ModeRadio = New System.Windows.Forms.RadioButton()
            Me.CheckBox2 = New System.Windows.Forms.CheckBox()
            Me.Check1 = New System.Windows.Forms.CheckBox()
            Me.Label22 = New System.Windows.Forms.Label()
            Me.Label21 = New System.Windows.Forms.Label()
            Me.NormalSplitCount = New System.Windows.Forms.NumericUpDown()
            Me.FirstCheckBox = New System.Windows.Forms.CheckBox()
            Me.常规分割 = New System.Windows.Forms.TabPage()
            Me.BottomButton = New System.Windows.Forms.CheckBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Frame3 = New System.Windows.Forms.GroupBox()
            Me.Command3 = New System.Windows.Forms.Button()
            Me.Command2 = New System.Windows.Forms.Button()
            Me.Command1 = New System.Windows.Forms.Button()
            Me.Option3 = New System.Windows.Forms.RadioButton()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.SkipBlankCheck = New System.Windows.Forms.CheckBox()
            Me.Check3 = New System.Windows.Forms.CheckBox()
            Me.Frame6 = New System.Windows.Forms.GroupBox()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
            Me.Option1 = New System.Windows.Forms.RadioButton()
            Me.Option2 = New System.Windows.Forms.RadioButton()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.ResetButton = New System.Windows.Forms.Button()
            Me.StartCounter = New System.Windows.Forms.NumericUpDown()
            Me.EndCounter = New System.Windows.Forms.NumericUpDown()
            Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
            Me.ND21 = New System.Windows.Forms.NumericUpDown()
            Me.CheckBox1 = New System.Windows.Forms.CheckBox()
            Me.ChkYXX = New System.Windows.Forms.CheckBox()
            Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
            Me.cCOL = New System.Windows.Forms.ComboBox()
            Me.chkADD = New System.Windows.Forms.CheckBox()
            Me.快速分割 = New System.Windows.Forms.TabPage()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.KS_LinkLabel1 = New System.Windows.Forms.LinkLabel()
            Me.KS_ND21 = New System.Windows.Forms.NumericUpDown()
            Me.KS_DDbth2 = New System.Windows.Forms.NumericUpDown()
            Me.KS_DDbth1 = New System.Windows.Forms.NumericUpDown()
            Me.KS_ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.KS_cCOL = New System.Windows.Forms.ComboBox()
            Me.DY_GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.FzqtCheckBox = New System.Windows.Forms.CheckBox()
            Me.DY_NameEnd = New System.Windows.Forms.TextBox()
            Me.DY_FixedName = New System.Windows.Forms.TextBox()
            Me.DY_Note = New System.Windows.Forms.CheckBox()
            Me.DY_Formula = New System.Windows.Forms.CheckBox()
            Me.FormatCheckBox = New System.Windows.Forms.CheckBox()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.DY_GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.DY_GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.DdRadioButton = New System.Windows.Forms.RadioButton()
            Me.TyRadioButton = New System.Windows.Forms.RadioButton()
            Me.XlsRadioButton = New System.Windows.Forms.RadioButton()
            Me.XlsxRadioButton = New System.Windows.Forms.RadioButton()
            Me.TitleLabel = New System.Windows.Forms.Label()
            Me.DetailsLink = New System.Windows.Forms.LinkLabel()
            Me.DY_GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
            Me.DY_SaveMLtext = New System.Windows.Forms.TextBox()
            Me.RadioButton3 = New System.Windows.Forms.RadioButton()
            Me.KS_CSV = New System.Windows.Forms.RadioButton()
            Me.DY_csv = New System.Windows.Forms.RadioButton()
            Me.KS_GroupBox4.SuspendLayout()
            Me.KS_GroupBox2.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.KS_GroupBox5.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            Me.Frame1.SuspendLayout()
            Me.Frame2.SuspendLayout()
            Me.Frame4.SuspendLayout()
            Me.KS_GroupBox1.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.KS_GroupBox3.SuspendLayout()
            Me.常规分割.SuspendLayout()
            Me.Frame3.SuspendLayout()
            Me.Frame6.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.快速分割.SuspendLayout()
            Me.DY_GroupBox1.SuspendLayout()
            Me.DY_GroupBox2.SuspendLayout()
            Me.DY_GroupBox4.SuspendLayout()
            Me.DY_GroupBox3.SuspendLayout()
            Me.SuspendLayout()
            Me.TabControl1.Location = New System.Drawing.Point(8, 8)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.Size = New System.Drawing.Size(580, 777)
            Me.Controls.Add(Me.TabControl1)
            Me.常规分割.Name = "常规分割"
            Me.常规分割.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me.常规分割)
            Me.Frame1.Location = New System.Drawing.Point(8, 8)
            Me.Frame1.Name = "Frame1"
            Me.Frame1.Size = New System.Drawing.Size(376, 56)
            Me.常规分割.Controls.Add(Me.Frame1)
            Me.Option1.Location = New System.Drawing.Point(8, 20)
            Me.Option1.Name = "Option1"
            Me.Option1.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.Option1)
            Me.Option2.Location = New System.Drawing.Point(188, 20)
            Me.Option2.Name = "Option2"
            Me.Option2.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.Option2)
            Me.Frame2.Location = New System.Drawing.Point(8, 69)
            Me.Frame2.Name = "Frame2"
            Me.Frame2.Size = New System.Drawing.Size(556, 112)
            Me.常规分割.Controls.Add(Me.Frame2)
            Me.Option3.Location = New System.Drawing.Point(8, 20)
            Me.Option3.Name = "Option3"
            Me.Option3.Size = New System.Drawing.Size(170, 23)
            Me.Frame2.Controls.Add(Me.Option3)
            Me.NumericUpDown1.Location = New System.Drawing.Point(188, 20)
            Me.NumericUpDown1.Name = "NumericUpDown1"
            Me.NumericUpDown1.Size = New System.Drawing.Size(170, 23)
            Me.Frame2.Controls.Add(Me.NumericUpDown1)
            Me.ModeRadio.Location = New System.Drawing.Point(368, 20)
            Me.ModeRadio.Name = "ModeRadio"
            Me.ModeRadio.Size = New System.Drawing.Size(170, 23)
            Me.Frame2.Controls.Add(Me.ModeRadio)
            Me.cCOL.Location = New System.Drawing.Point(8, 48)
            Me.cCOL.Name = "cCOL"
            Me.cCOL.Size = New System.Drawing.Size(170, 23)
            Me.Frame2.Controls.Add(Me.cCOL)
            Me.Check2.Location = New System.Drawing.Point(188, 48)
            Me.Check2.Name = "Check2"
            Me.Check2.Size = New System.Drawing.Size(170, 23)
            Me.Frame2.Controls.Add(Me.Check2)
            Me.CheckBox2.Location = New System.Drawing.Point(368, 48)
            Me.CheckBox2.Name = "CheckBox2"
            Me.CheckBox2.Size = New System.Drawing.Size(170, 23)
            Me.Frame2.Controls.Add(Me.CheckBox2)
            Me.ResetButton.Location = New System.Drawing.Point(8, 76)
            Me.ResetButton.Name = "ResetButton"
            Me.ResetButton.Size = New System.Drawing.Size(170, 23)
            Me.Frame2.Controls.Add(Me.ResetButton)
            Me.Frame3.Location = New System.Drawing.Point(8, 186)
            Me.Frame3.Name = "Frame3"
            Me.Frame3.Size = New System.Drawing.Size(556, 112)
            Me.常规分割.Controls.Add(Me.Frame3)
            Me.FirstCheckBox.Location = New System.Drawing.Point(8, 20)
            Me.FirstCheckBox.Name = "FirstCheckBox"
            Me.FirstCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.FirstCheckBox)
            Me.Label1.Location = New System.Drawing.Point(188, 20)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.Label1)
            Me.StartCounter.Location = New System.Drawing.Point(368, 20)
            Me.StartCounter.Name = "StartCounter"
            Me.StartCounter.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.StartCounter)
            Me.Label2.Location = New System.Drawing.Point(8, 48)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.Label2)
            Me.EndCounter.Location = New System.Drawing.Point(188, 48)
            Me.EndCounter.Name = "EndCounter"
            Me.EndCounter.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.EndCounter)
            Me.Label3.Location = New System.Drawing.Point(368, 48)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.Label3)
            Me.Check1.Location = New System.Drawing.Point(8, 76)
            Me.Check1.Name = "Check1"
            Me.Check1.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.Check1)
            Me.Label4.Location = New System.Drawing.Point(188, 76)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.Label4)
            Me.NormalSplitCount.Location = New System.Drawing.Point(368, 76)
            Me.NormalSplitCount.Name = "NormalSplitCount"
            Me.NormalSplitCount.Size = New System.Drawing.Size(170, 23)
            Me.Frame3.Controls.Add(Me.NormalSplitCount)
            Me.Frame4.Location = New System.Drawing.Point(8, 303)
            Me.Frame4.Name = "Frame4"
            Me.Frame4.Size = New System.Drawing.Size(556, 84)
            Me.常规分割.Controls.Add(Me.Frame4)
            Me.CheckBox1.Location = New System.Drawing.Point(8, 20)
            Me.CheckBox1.Name = "CheckBox1"
            Me.CheckBox1.Size = New System.Drawing.Size(170, 23)
            Me.Frame4.Controls.Add(Me.CheckBox1)
            Me.Label21.Location = New System.Drawing.Point(188, 20)
            Me.Label21.Name = "Label21"
            Me.Label21.Size = New System.Drawing.Size(170, 23)
            Me.Frame4.Controls.Add(Me.Label21)
            Me.ND21.Location = New System.Drawing.Point(368, 20)
            Me.ND21.Name = "ND21"
            Me.ND21.Size = New System.Drawing.Size(170, 23)
            Me.Frame4.Controls.Add(Me.ND21)
            Me.Label22.Location = New System.Drawing.Point(8, 48)
            Me.Label22.Name = "Label22"
            Me.Label22.Size = New System.Drawing.Size(170, 23)
            Me.Frame4.Controls.Add(Me.Label22)
            Me.Frame6.Location = New System.Drawing.Point(8, 392)
            Me.Frame6.Name = "Frame6"
            Me.Frame6.Size = New System.Drawing.Size(556, 84)
            Me.常规分割.Controls.Add(Me.Frame6)
            Me.Check3.Location = New System.Drawing.Point(8, 20)
            Me.Check3.Name = "Check3"
            Me.Check3.Size = New System.Drawing.Size(170, 23)
            Me.Frame6.Controls.Add(Me.Check3)
            Me.chkADD.Location = New System.Drawing.Point(188, 20)
            Me.chkADD.Name = "chkADD"
            Me.chkADD.Size = New System.Drawing.Size(170, 23)
            Me.Frame6.Controls.Add(Me.chkADD)
            Me.SkipBlankCheck.Location = New System.Drawing.Point(368, 20)
            Me.SkipBlankCheck.Name = "SkipBlankCheck"
            Me.SkipBlankCheck.Size = New System.Drawing.Size(170, 23)
            Me.Frame6.Controls.Add(Me.SkipBlankCheck)
            Me.ChkYXX.Location = New System.Drawing.Point(8, 48)
            Me.ChkYXX.Name = "ChkYXX"
            Me.ChkYXX.Size = New System.Drawing.Size(170, 23)
            Me.Frame6.Controls.Add(Me.ChkYXX)
            Me.GroupBox1.Location = New System.Drawing.Point(8, 481)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(556, 56)
            Me.常规分割.Controls.Add(Me.GroupBox1)
            Me.RadioButton1.Location = New System.Drawing.Point(8, 20)
            Me.RadioButton1.Name = "RadioButton1"
            Me.RadioButton1.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox1.Controls.Add(Me.RadioButton1)
            Me.RadioButton2.Location = New System.Drawing.Point(188, 20)
            Me.RadioButton2.Name = "RadioButton2"
            Me.RadioButton2.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox1.Controls.Add(Me.RadioButton2)
            Me.RadioButton3.Location = New System.Drawing.Point(368, 20)
            Me.RadioButton3.Name = "RadioButton3"
            Me.RadioButton3.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox1.Controls.Add(Me.RadioButton3)
            Me.GroupBox2.Location = New System.Drawing.Point(8, 542)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(556, 84)
            Me.常规分割.Controls.Add(Me.GroupBox2)
            Me.radioMR.Location = New System.Drawing.Point(8, 20)
            Me.radioMR.Name = "radioMR"
            Me.radioMR.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.radioMR)
            Me.radioZDY.Location = New System.Drawing.Point(188, 20)
            Me.radioZDY.Name = "radioZDY"
            Me.radioZDY.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.radioZDY)
            Me.linkMMFS.Location = New System.Drawing.Point(368, 20)
            Me.linkMMFS.Name = "linkMMFS"
            Me.linkMMFS.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.linkMMFS)
            Me.Label28.Location = New System.Drawing.Point(8, 48)
            Me.Label28.Name = "Label28"
            Me.Label28.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Label28)
            Me.Command1.Location = New System.Drawing.Point(8, 631)
            Me.Command1.Name = "Command1"
            Me.Command1.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Command1)
            Me.Command2.Location = New System.Drawing.Point(188, 631)
            Me.Command2.Name = "Command2"
            Me.Command2.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Command2)
            Me.Command3.Location = New System.Drawing.Point(368, 631)
            Me.Command3.Name = "Command3"
            Me.Command3.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Command3)
            Me.Button1.Location = New System.Drawing.Point(8, 659)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Button1)
            Me.ProgressBar1.Location = New System.Drawing.Point(188, 659)
            Me.ProgressBar1.Name = "ProgressBar1"
            Me.ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.ProgressBar1)
            Me.LinkLabel1.Location = New System.Drawing.Point(368, 659)
            Me.LinkLabel1.Name = "LinkLabel1"
            Me.LinkLabel1.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.LinkLabel1)
            Me.Label5.Location = New System.Drawing.Point(8, 687)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Label5)
            Me.Label6.Location = New System.Drawing.Point(188, 687)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Label6)
            Me.Label7.Location = New System.Drawing.Point(368, 687)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Label7)
            Me.Label8.Location = New System.Drawing.Point(8, 715)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Label8)
            Me.Label9.Location = New System.Drawing.Point(188, 715)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(170, 23)
            Me.常规分割.Controls.Add(Me.Label9)
            Me.快速分割.Name = "快速分割"
            Me.快速分割.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me.快速分割)
            Me.KS_GroupBox1.Location = New System.Drawing.Point(8, 8)
            Me.KS_GroupBox1.Name = "KS_GroupBox1"
            Me.KS_GroupBox1.Size = New System.Drawing.Size(556, 84)
            Me.快速分割.Controls.Add(Me.KS_GroupBox1)
            Me.KS_TopBT.Location = New System.Drawing.Point(8, 20)
            Me.KS_TopBT.Name = "KS_TopBT"
            Me.KS_TopBT.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox1.Controls.Add(Me.KS_TopBT)
            Me.Label11.Location = New System.Drawing.Point(188, 20)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox1.Controls.Add(Me.Label11)
            Me.KS_DDbth1.Location = New System.Drawing.Point(368, 20)
            Me.KS_DDbth1.Name = "KS_DDbth1"
            Me.KS_DDbth1.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox1.Controls.Add(Me.KS_DDbth1)
            Me.Label12.Location = New System.Drawing.Point(8, 48)
            Me.Label12.Name = "Label12"
            Me.Label12.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox1.Controls.Add(Me.Label12)
            Me.KS_DDbth2.Location = New System.Drawing.Point(188, 48)
            Me.KS_DDbth2.Name = "KS_DDbth2"
            Me.KS_DDbth2.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox1.Controls.Add(Me.KS_DDbth2)
            Me.Label13.Location = New System.Drawing.Point(368, 48)
            Me.Label13.Name = "Label13"
            Me.Label13.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox1.Controls.Add(Me.Label13)
            Me.KS_GroupBox2.Location = New System.Drawing.Point(8, 97)
            Me.KS_GroupBox2.Name = "KS_GroupBox2"
            Me.KS_GroupBox2.Size = New System.Drawing.Size(556, 84)
            Me.快速分割.Controls.Add(Me.KS_GroupBox2)
            Me.Label20.Location = New System.Drawing.Point(8, 20)
            Me.Label20.Name = "Label20"
            Me.Label20.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox2.Controls.Add(Me.Label20)
            Me.KS_nSJQSH.Location = New System.Drawing.Point(188, 20)
            Me.KS_nSJQSH.Name = "KS_nSJQSH"
            Me.KS_nSJQSH.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox2.Controls.Add(Me.KS_nSJQSH)
            Me.Label23.Location = New System.Drawing.Point(368, 20)
            Me.Label23.Name = "Label23"
            Me.Label23.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox2.Controls.Add(Me.Label23)
            Me.KS_cCOL.Location = New System.Drawing.Point(8, 48)
            Me.KS_cCOL.Name = "KS_cCOL"
            Me.KS_cCOL.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox2.Controls.Add(Me.KS_cCOL)
            Me.KS_GroupBox3.Location = New System.Drawing.Point(8, 186)
            Me.KS_GroupBox3.Name = "KS_GroupBox3"
            Me.KS_GroupBox3.Size = New System.Drawing.Size(556, 84)
            Me.快速分割.Controls.Add(Me.KS_GroupBox3)
            Me.BottomButton.Location = New System.Drawing.Point(8, 20)
            Me.BottomButton.Name = "BottomButton"
            Me.BottomButton.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox3.Controls.Add(Me.BottomButton)
            Me.Label14.Location = New System.Drawing.Point(188, 20)
            Me.Label14.Name = "Label14"
            Me.Label14.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox3.Controls.Add(Me.Label14)
            Me.KS_ND21.Location = New System.Drawing.Point(368, 20)
            Me.KS_ND21.Name = "KS_ND21"
            Me.KS_ND21.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox3.Controls.Add(Me.KS_ND21)
            Me.Label15.Location = New System.Drawing.Point(8, 48)
            Me.Label15.Name = "Label15"
            Me.Label15.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox3.Controls.Add(Me.Label15)
            Me.KS_GroupBox4.Location = New System.Drawing.Point(8, 275)
            Me.KS_GroupBox4.Name = "KS_GroupBox4"
            Me.KS_GroupBox4.Size = New System.Drawing.Size(556, 84)
            Me.快速分割.Controls.Add(Me.KS_GroupBox4)
            Me.KS_XLSX.Location = New System.Drawing.Point(8, 20)
            Me.KS_XLSX.Name = "KS_XLSX"
            Me.KS_XLSX.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox4.Controls.Add(Me.KS_XLSX)
            Me.KS_XLS.Location = New System.Drawing.Point(188, 20)
            Me.KS_XLS.Name = "KS_XLS"
            Me.KS_XLS.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox4.Controls.Add(Me.KS_XLS)
            Me.KS_CSV.Location = New System.Drawing.Point(368, 20)
            Me.KS_CSV.Name = "KS_CSV"
            Me.KS_CSV.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox4.Controls.Add(Me.KS_CSV)
            Me.Label19.Location = New System.Drawing.Point(8, 48)
            Me.Label19.Name = "Label19"
            Me.Label19.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox4.Controls.Add(Me.Label19)
            Me.KS_GroupBox5.Location = New System.Drawing.Point(8, 364)
            Me.KS_GroupBox5.Name = "KS_GroupBox5"
            Me.KS_GroupBox5.Size = New System.Drawing.Size(556, 84)
            Me.快速分割.Controls.Add(Me.KS_GroupBox5)
            Me.KS_radioMR.Location = New System.Drawing.Point(8, 20)
            Me.KS_radioMR.Name = "KS_radioMR"
            Me.KS_radioMR.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox5.Controls.Add(Me.KS_radioMR)
            Me.KS_radioZDY.Location = New System.Drawing.Point(188, 20)
            Me.KS_radioZDY.Name = "KS_radioZDY"
            Me.KS_radioZDY.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox5.Controls.Add(Me.KS_radioZDY)
            Me.KS_linkMMFS.Location = New System.Drawing.Point(368, 20)
            Me.KS_linkMMFS.Name = "KS_linkMMFS"
            Me.KS_linkMMFS.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox5.Controls.Add(Me.KS_linkMMFS)
            Me.Label29.Location = New System.Drawing.Point(8, 48)
            Me.Label29.Name = "Label29"
            Me.Label29.Size = New System.Drawing.Size(170, 23)
            Me.KS_GroupBox5.Controls.Add(Me.Label29)
            Me.KS_chkADD.Location = New System.Drawing.Point(8, 453)
            Me.KS_chkADD.Name = "KS_chkADD"
            Me.KS_chkADD.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_chkADD)
            Me.KS_chkDotAddBT.Location = New System.Drawing.Point(188, 453)
            Me.KS_chkDotAddBT.Name = "KS_chkDotAddBT"
            Me.KS_chkDotAddBT.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_chkDotAddBT)
            Me.KS_CheckYWD.Location = New System.Drawing.Point(368, 453)
            Me.KS_CheckYWD.Name = "KS_CheckYWD"
            Me.KS_CheckYWD.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_CheckYWD)
            Me.KS_MHGS.Location = New System.Drawing.Point(8, 481)
            Me.KS_MHGS.Name = "KS_MHGS"
            Me.KS_MHGS.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_MHGS)
            Me.KS_GS.Location = New System.Drawing.Point(188, 481)
            Me.KS_GS.Name = "KS_GS"
            Me.KS_GS.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_GS)
            Me.KS_JCYM.Location = New System.Drawing.Point(368, 481)
            Me.KS_JCYM.Name = "KS_JCYM"
            Me.KS_JCYM.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_JCYM)
            Me.KS_chkFGBZ.Location = New System.Drawing.Point(8, 509)
            Me.KS_chkFGBZ.Name = "KS_chkFGBZ"
            Me.KS_chkFGBZ.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_chkFGBZ)
            Me.KS_FG.Location = New System.Drawing.Point(188, 509)
            Me.KS_FG.Name = "KS_FG"
            Me.KS_FG.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_FG)
            Me.KS_help.Location = New System.Drawing.Point(368, 509)
            Me.KS_help.Name = "KS_help"
            Me.KS_help.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_help)
            Me.KS_Exit.Location = New System.Drawing.Point(8, 537)
            Me.KS_Exit.Name = "KS_Exit"
            Me.KS_Exit.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_Exit)
            Me.KS_ProgressBar1.Location = New System.Drawing.Point(188, 537)
            Me.KS_ProgressBar1.Name = "KS_ProgressBar1"
            Me.KS_ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_ProgressBar1)
            Me.KS_JD.Location = New System.Drawing.Point(368, 537)
            Me.KS_JD.Name = "KS_JD"
            Me.KS_JD.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_JD)
            Me.KS_LinkLabel1.Location = New System.Drawing.Point(8, 565)
            Me.KS_LinkLabel1.Name = "KS_LinkLabel1"
            Me.KS_LinkLabel1.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.KS_LinkLabel1)
            Me.Label10.Location = New System.Drawing.Point(188, 565)
            Me.Label10.Name = "Label10"
            Me.Label10.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.Label10)
            Me.Label16.Location = New System.Drawing.Point(368, 565)
            Me.Label16.Name = "Label16"
            Me.Label16.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.Label16)
            Me.Label17.Location = New System.Drawing.Point(8, 593)
            Me.Label17.Name = "Label17"
            Me.Label17.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.Label17)
            Me.Label18.Location = New System.Drawing.Point(188, 593)
            Me.Label18.Name = "Label18"
            Me.Label18.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.Label18)
            Me.Label24.Location = New System.Drawing.Point(368, 593)
            Me.Label24.Name = "Label24"
            Me.Label24.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.Label24)
            Me.Label25.Location = New System.Drawing.Point(8, 621)
            Me.Label25.Name = "Label25"
            Me.Label25.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.Label25)
            Me.Label27.Location = New System.Drawing.Point(188, 621)
            Me.Label27.Name = "Label27"
            Me.Label27.Size = New System.Drawing.Size(170, 23)
            Me.快速分割.Controls.Add(Me.Label27)
            Me.TabPage1.Name = "TabPage1"
            Me.TabPage1.UseVisualStyleBackColor = True
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.DY_GroupBox1.Location = New System.Drawing.Point(8, 8)
            Me.DY_GroupBox1.Name = "DY_GroupBox1"
            Me.DY_GroupBox1.Size = New System.Drawing.Size(376, 56)
            Me.TabPage1.Controls.Add(Me.DY_GroupBox1)
            Me.DY_FixedName.Location = New System.Drawing.Point(8, 20)
            Me.DY_FixedName.Name = "DY_FixedName"
            Me.DY_FixedName.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox1.Controls.Add(Me.DY_FixedName)
            Me.DY_NameEnd.Location = New System.Drawing.Point(188, 20)
            Me.DY_NameEnd.Name = "DY_NameEnd"
            Me.DY_NameEnd.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox1.Controls.Add(Me.DY_NameEnd)
            Me.DY_GroupBox2.Location = New System.Drawing.Point(8, 69)
            Me.DY_GroupBox2.Name = "DY_GroupBox2"
            Me.DY_GroupBox2.Size = New System.Drawing.Size(556, 84)
            Me.TabPage1.Controls.Add(Me.DY_GroupBox2)
            Me.FormatCheckBox.Location = New System.Drawing.Point(8, 20)
            Me.FormatCheckBox.Name = "FormatCheckBox"
            Me.FormatCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox2.Controls.Add(Me.FormatCheckBox)
            Me.DY_Formula.Location = New System.Drawing.Point(188, 20)
            Me.DY_Formula.Name = "DY_Formula"
            Me.DY_Formula.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox2.Controls.Add(Me.DY_Formula)
            Me.DY_Note.Location = New System.Drawing.Point(368, 20)
            Me.DY_Note.Name = "DY_Note"
            Me.DY_Note.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox2.Controls.Add(Me.DY_Note)
            Me.FzqtCheckBox.Location = New System.Drawing.Point(8, 48)
            Me.FzqtCheckBox.Name = "FzqtCheckBox"
            Me.FzqtCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox2.Controls.Add(Me.FzqtCheckBox)
            Me.DY_GroupBox3.Location = New System.Drawing.Point(8, 158)
            Me.DY_GroupBox3.Name = "DY_GroupBox3"
            Me.DY_GroupBox3.Size = New System.Drawing.Size(556, 84)
            Me.TabPage1.Controls.Add(Me.DY_GroupBox3)
            Me.DdRadioButton.Location = New System.Drawing.Point(8, 20)
            Me.DdRadioButton.Name = "DdRadioButton"
            Me.DdRadioButton.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox3.Controls.Add(Me.DdRadioButton)
            Me.TyRadioButton.Location = New System.Drawing.Point(188, 20)
            Me.TyRadioButton.Name = "TyRadioButton"
            Me.TyRadioButton.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox3.Controls.Add(Me.TyRadioButton)
            Me.TitleLabel.Location = New System.Drawing.Point(368, 20)
            Me.TitleLabel.Name = "TitleLabel"
            Me.TitleLabel.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox3.Controls.Add(Me.TitleLabel)
            Me.DY_SaveMLtext.Location = New System.Drawing.Point(8, 48)
            Me.DY_SaveMLtext.Name = "DY_SaveMLtext"
            Me.DY_SaveMLtext.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox3.Controls.Add(Me.DY_SaveMLtext)
            Me.LinkLabel2.Location = New System.Drawing.Point(188, 48)
            Me.LinkLabel2.Name = "LinkLabel2"
            Me.LinkLabel2.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox3.Controls.Add(Me.LinkLabel2)
            Me.DY_GroupBox4.Location = New System.Drawing.Point(8, 247)
            Me.DY_GroupBox4.Name = "DY_GroupBox4"
            Me.DY_GroupBox4.Size = New System.Drawing.Size(556, 56)
            Me.TabPage1.Controls.Add(Me.DY_GroupBox4)
            Me.XlsxRadioButton.Location = New System.Drawing.Point(8, 20)
            Me.XlsxRadioButton.Name = "XlsxRadioButton"
            Me.XlsxRadioButton.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox4.Controls.Add(Me.XlsxRadioButton)
            Me.XlsRadioButton.Location = New System.Drawing.Point(188, 20)
            Me.XlsRadioButton.Name = "XlsRadioButton"
            Me.XlsRadioButton.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox4.Controls.Add(Me.XlsRadioButton)
            Me.DY_csv.Location = New System.Drawing.Point(368, 20)
            Me.DY_csv.Name = "DY_csv"
            Me.DY_csv.Size = New System.Drawing.Size(170, 23)
            Me.DY_GroupBox4.Controls.Add(Me.DY_csv)
            Me.DY_ProgressBar1.Location = New System.Drawing.Point(8, 308)
            Me.DY_ProgressBar1.Name = "DY_ProgressBar1"
            Me.DY_ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.DY_ProgressBar1)
            Me._executeButton.Location = New System.Drawing.Point(188, 308)
            Me._executeButton.Name = "_executeButton"
            Me._executeButton.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me._executeButton)
            Me.DY_help.Location = New System.Drawing.Point(368, 308)
            Me.DY_help.Name = "DY_help"
            Me.DY_help.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.DY_help)
            Me.DY_Exit.Location = New System.Drawing.Point(8, 336)
            Me.DY_Exit.Name = "DY_Exit"
            Me.DY_Exit.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.DY_Exit)
            Me.DetailsLink.Location = New System.Drawing.Point(188, 336)
            Me.DetailsLink.Name = "DetailsLink"
            Me.DetailsLink.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.DetailsLink)
            Me.Button2.Location = New System.Drawing.Point(368, 336)
            Me.Button2.Name = "Button2"
            Me.Button2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Button2)
            Me.Label30.Location = New System.Drawing.Point(8, 364)
            Me.Label30.Name = "Label30"
            Me.Label30.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label30)
            Me.Label31.Location = New System.Drawing.Point(188, 364)
            Me.Label31.Name = "Label31"
            Me.Label31.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label31)
            Me.Label32.Location = New System.Drawing.Point(368, 364)
            Me.Label32.Name = "Label32"
            Me.Label32.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label32)
            Me.Label33.Location = New System.Drawing.Point(8, 392)
            Me.Label33.Name = "Label33"
            Me.Label33.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label33)
            Me.Label34.Location = New System.Drawing.Point(188, 392)
            Me.Label34.Name = "Label34"
            Me.Label34.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label34)
            Me.Label35.Location = New System.Drawing.Point(368, 392)
            Me.Label35.Name = "Label35"
            Me.Label35.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label35)
            Me.ClientSize = New System.Drawing.Size(596, 798)
            Me.Name = "SplitSheetForm"
            Me.DY_GroupBox3.ResumeLayout(False)
            Me.DY_GroupBox4.ResumeLayout(False)
            Me.DY_GroupBox2.ResumeLayout(False)
            Me.DY_GroupBox1.ResumeLayout(False)
            Me.快速分割.ResumeLayout(False)
            Me.GroupBox1.ResumeLayout(False)
            Me.Frame6.ResumeLayout(False)
            Me.Frame3.ResumeLayout(False)
            Me.常规分割.ResumeLayout(False)
            Me.KS_GroupBox3.ResumeLayout(False)
            Me.TabControl1.ResumeLayout(False)
            Me.KS_GroupBox1.ResumeLayout(False)
            Me.Frame4.ResumeLayout(False)
            Me.Frame2.ResumeLayout(False)
            Me.Frame1.ResumeLayout(False)
            Me.TabPage1.ResumeLayout(False)
            Me.KS_GroupBox5.ResumeLayout(False)
            Me.GroupBox2.ResumeLayout(False)
            Me.KS_GroupBox2.ResumeLayout(False)
            Me.KS_GroupBox4.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
