Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class MultiBookFindReplaceForm

    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox

    Private ReadOnly Property YI_Ts1 As System.Windows.Forms.Label
        Get
            Return YiTimestampLabel
        End Get
    End Property

    Private ReadOnly Property DUO_DZB As System.Windows.Forms.Button
        Get
            Return DzbButton
        End Get
    End Property

    ''' <summary>
    ''' The tab page's own colour, drawn over the hover outline of the picture button.
    ''' </summary>
    Private ReadOnly Property BorderColor As Color
        Get
            Return TabPage2.BackColor
        End Get
    End Property

    Private Shared Sub MyErrSet()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    Private Shared Sub ResetSettings()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    ''' <summary>
    ''' Loads the registered name that the run waits for (see AddinGlobals.LastSheetName).
    ''' </summary>
    Private Shared Sub SaveSettings()
        ExcelExport.AddinGlobals.RefreshLastSheetName()
    End Sub

    Private Shared Function ReadIniValue(ByVal key As String) As String
        Return ExcelExport.AddinGlobals.ReadSetting(key)
    End Function

    Private Shared Sub SaveIniValue(ByVal key As String, ByVal value As Object)
        ExcelExport.AddinGlobals.SaveSetting(key, CStr(value))
    End Sub

    Private Shared Function GetLookupValue(ByVal path As String) As String
        Return ExcelExport.AddinGlobals.GetParentPath(path)
    End Function

    Private Shared Function FindInSheet(ByVal text As String, ByVal delimiter As String) As String()
        Return Split(text, delimiter)
    End Function

    ''' <summary>
    ''' A cell error value, which ReadCellValue turns into its text.
    ''' </summary>
    Private Shared Function IsFileLocked(ByVal value As Object) As Boolean
        Return Validation.ExcelHelper.IsErrorValue(value)
    End Function

    ''' <summary>
    ''' The address of the range that the text names in the workbook's active sheet, or "" when it
    ''' names none.
    ''' </summary>
    Private Shared Function CheckTargetFormula(ByVal book As Excel.Workbook, ByVal text As String) As String
        Try
            Return CType(book.ActiveSheet, Excel.Worksheet).Range(text).Address
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Shared Function CheckRangeAddress(ByVal book As Excel.Workbook, ByVal text As String) As String
        Return CheckTargetFormula(book, text)
    End Function

    Private Shared Sub UnmergeRange(ByVal rng As Object)
        DirectCast(rng, Excel.Range).UnMerge()
    End Sub

    Private Shared Function GetWorkbookCount(ByVal workbooks As Object) As Integer
        Return DirectCast(workbooks, Excel.Workbooks).Count
    End Function

    Private Shared Function GetSheetCount(ByVal sheets As Object) As Integer
        Return DirectCast(sheets, Excel.Sheets).Count
    End Function

    Private Shared Function GetAreaCount(ByVal areas As Object) As Integer
        Return DirectCast(areas, Excel.Areas).Count
    End Function

    Private Shared Function GetRangeCount(ByVal rng As Object) As Integer
        Return DirectCast(rng, Excel.Range).Count
    End Function

    Private Shared Function GetListCount(ByVal list As Object) As Integer
        Return DirectCast(list, ICollection).Count
    End Function

    Private Shared Sub SetSplitRow(ByVal window As Object, ByVal row As Integer)
        DirectCast(window, Excel.Window).SplitRow = row
    End Sub

    Private Shared Sub SetFreezePanes(ByVal window As Object, ByVal value As Boolean)
        DirectCast(window, Excel.Window).FreezePanes = value
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DUO_Exit = New System.Windows.Forms.Button()
        Me.DUO_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.DUO_THbutton = New System.Windows.Forms.Button()
        Me.PpCheckBox = New System.Windows.Forms.CheckBox()
        Me.DuoTimestampLabel = New System.Windows.Forms.Label()
        Me.DUO_Help = New System.Windows.Forms.Button()
        Me.DUO_CZbutton = New System.Windows.Forms.Button()
        Me.DUO_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DzbButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip()
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.增加行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除当前行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.清除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DUO_RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.DUO_RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DUO_TextBox1 = New System.Windows.Forms.TextBox()
        Me.DUO_sheetR3 = New System.Windows.Forms.RadioButton()
        Me.DUO_sheetR1 = New System.Windows.Forms.RadioButton()
        Me.DUO_sheetR2 = New System.Windows.Forms.RadioButton()
        Me.DUO_TextBox2 = New System.Windows.Forms.TextBox()
        Me.DUO_RangeR2 = New System.Windows.Forms.RadioButton()
        Me.DUO_RangeR1 = New System.Windows.Forms.RadioButton()
        Me.YiTimestampLabel = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.YI_Text3 = New System.Windows.Forms.TextBox()
        Me.YI_Text2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.YI_THbutton = New System.Windows.Forms.Button()
        Me.YI_Exit = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.YI_CZbutton = New System.Windows.Forms.Button()
        Me.YI_PP = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.YI_Help = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.YI_CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.YI_sheetR2 = New System.Windows.Forms.RadioButton()
        Me.Y1_N1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.YI_sheetR1 = New System.Windows.Forms.RadioButton()
        Me.YI_MH = New System.Windows.Forms.CheckBox()
        Me.YI_sheetR3 = New System.Windows.Forms.RadioButton()
        Me.YI_TextBox1 = New System.Windows.Forms.TextBox()
        Me.YI_RangeR1 = New System.Windows.Forms.RadioButton()
        Me.YI_TextBox2 = New System.Windows.Forms.TextBox()
        Me.YI_RangeR2 = New System.Windows.Forms.RadioButton()
        Me.YI_Button3 = New System.Windows.Forms.Button()
        Me.YI_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.YI_TS2 = New System.Windows.Forms.Label()
        Me.YI_RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.YI_RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DUO_TS2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.DuoMhCheck = New System.Windows.Forms.CheckBox()
        Me.DuoNumeric1 = New System.Windows.Forms.NumericUpDown()
        Me.DUO_Button3 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.YI_RadioFold = New System.Windows.Forms.RadioButton()
        Me.YI_Radiofiles = New System.Windows.Forms.RadioButton()
        Me.YiCzmlCheck = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DUO_RadioFold = New System.Windows.Forms.RadioButton()
        Me.DUO_Radiofiles = New System.Windows.Forms.RadioButton()
        Me.DuoCzmlCheck = New System.Windows.Forms.CheckBox()
        Me.YiQfdxxCheck = New System.Windows.Forms.CheckBox()
        Me.DuoQfdxxCheck = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.DUO_Exit.Name = "DUO_Exit"
        Me.DUO_Exit.Location = New System.Drawing.Point(8, 8)
        Me.DUO_Exit.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_Exit)
        Me.DUO_ProgressBar1.Name = "DUO_ProgressBar1"
        Me.DUO_ProgressBar1.Location = New System.Drawing.Point(8, 35)
        Me.DUO_ProgressBar1.Size = New System.Drawing.Size(200, 12)
        Me.Controls.Add(Me.DUO_ProgressBar1)
        Me.DUO_THbutton.Name = "DUO_THbutton"
        Me.DUO_THbutton.Location = New System.Drawing.Point(8, 51)
        Me.DUO_THbutton.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_THbutton)
        Me.PpCheckBox.Name = "PpCheckBox"
        Me.PpCheckBox.Location = New System.Drawing.Point(8, 78)
        Me.PpCheckBox.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.PpCheckBox)
        Me.DuoTimestampLabel.Name = "DuoTimestampLabel"
        Me.DuoTimestampLabel.Location = New System.Drawing.Point(8, 105)
        Me.DuoTimestampLabel.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DuoTimestampLabel)
        Me.DUO_Help.Name = "DUO_Help"
        Me.DUO_Help.Location = New System.Drawing.Point(8, 132)
        Me.DUO_Help.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_Help)
        Me.DUO_CZbutton.Name = "DUO_CZbutton"
        Me.DUO_CZbutton.Location = New System.Drawing.Point(8, 159)
        Me.DUO_CZbutton.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_CZbutton)
        Me.DUO_PictureBox1.Name = "DUO_PictureBox1"
        Me.DUO_PictureBox1.Location = New System.Drawing.Point(8, 186)
        Me.DUO_PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.Controls.Add(Me.DUO_PictureBox1)
        Me.DzbButton.Name = "DzbButton"
        Me.DzbButton.Location = New System.Drawing.Point(8, 214)
        Me.DzbButton.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DzbButton)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Location = New System.Drawing.Point(8, 241)
        Me.DataGridView1.Size = New System.Drawing.Size(300, 120)
        Me.Controls.Add(Me.DataGridView1)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.ContextMenuStrip1.Items.Add(Me.保存ToolStripMenuItem)
        Me.导入ToolStripMenuItem.Name = "导入ToolStripMenuItem"
        Me.ContextMenuStrip1.Items.Add(Me.导入ToolStripMenuItem)
        Me.导出ToolStripMenuItem.Name = "导出ToolStripMenuItem"
        Me.ContextMenuStrip1.Items.Add(Me.导出ToolStripMenuItem)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ContextMenuStrip1.Items.Add(Me.ToolStripSeparator1)
        Me.增加行ToolStripMenuItem.Name = "增加行ToolStripMenuItem"
        Me.ContextMenuStrip1.Items.Add(Me.增加行ToolStripMenuItem)
        Me.删除当前行ToolStripMenuItem.Name = "删除当前行ToolStripMenuItem"
        Me.ContextMenuStrip1.Items.Add(Me.删除当前行ToolStripMenuItem)
        Me.清除ToolStripMenuItem.Name = "清除ToolStripMenuItem"
        Me.ContextMenuStrip1.Items.Add(Me.清除ToolStripMenuItem)
        Me.Column1.Name = "Column1"
        Me.DataGridView1.Columns.Add(Me.Column1)
        Me.Column2.Name = "Column2"
        Me.DataGridView1.Columns.Add(Me.Column2)
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(8, 365)
        Me.Label8.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label8)
        Me.DUO_RadioButton1.Name = "DUO_RadioButton1"
        Me.DUO_RadioButton1.Location = New System.Drawing.Point(8, 392)
        Me.DUO_RadioButton1.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_RadioButton1)
        Me.DUO_RadioButton2.Name = "DUO_RadioButton2"
        Me.DUO_RadioButton2.Location = New System.Drawing.Point(8, 419)
        Me.DUO_RadioButton2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_RadioButton2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Location = New System.Drawing.Point(8, 446)
        Me.GroupBox4.Size = New System.Drawing.Size(200, 24)
        Me.Controls.Add(Me.GroupBox4)
        Me.DUO_TextBox1.Name = "DUO_TextBox1"
        Me.DUO_TextBox1.Location = New System.Drawing.Point(8, 474)
        Me.DUO_TextBox1.Size = New System.Drawing.Size(200, 21)
        Me.Controls.Add(Me.DUO_TextBox1)
        Me.DUO_sheetR3.Name = "DUO_sheetR3"
        Me.DUO_sheetR3.Location = New System.Drawing.Point(8, 499)
        Me.DUO_sheetR3.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_sheetR3)
        Me.DUO_sheetR1.Name = "DUO_sheetR1"
        Me.DUO_sheetR1.Location = New System.Drawing.Point(8, 526)
        Me.DUO_sheetR1.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_sheetR1)
        Me.DUO_sheetR2.Name = "DUO_sheetR2"
        Me.DUO_sheetR2.Location = New System.Drawing.Point(328, 8)
        Me.DUO_sheetR2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_sheetR2)
        Me.DUO_TextBox2.Name = "DUO_TextBox2"
        Me.DUO_TextBox2.Location = New System.Drawing.Point(328, 35)
        Me.DUO_TextBox2.Size = New System.Drawing.Size(200, 21)
        Me.Controls.Add(Me.DUO_TextBox2)
        Me.DUO_RangeR2.Name = "DUO_RangeR2"
        Me.DUO_RangeR2.Location = New System.Drawing.Point(328, 60)
        Me.DUO_RangeR2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_RangeR2)
        Me.DUO_RangeR1.Name = "DUO_RangeR1"
        Me.DUO_RangeR1.Location = New System.Drawing.Point(328, 87)
        Me.DUO_RangeR1.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_RangeR1)
        Me.YiTimestampLabel.Name = "YiTimestampLabel"
        Me.YiTimestampLabel.Location = New System.Drawing.Point(328, 114)
        Me.YiTimestampLabel.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YiTimestampLabel)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Location = New System.Drawing.Point(328, 141)
        Me.Frame2.Size = New System.Drawing.Size(200, 24)
        Me.Controls.Add(Me.Frame2)
        Me.YI_Text3.Name = "YI_Text3"
        Me.YI_Text3.Location = New System.Drawing.Point(328, 169)
        Me.YI_Text3.Size = New System.Drawing.Size(200, 21)
        Me.Controls.Add(Me.YI_Text3)
        Me.YI_Text2.Name = "YI_Text2"
        Me.YI_Text2.Location = New System.Drawing.Point(328, 194)
        Me.YI_Text2.Size = New System.Drawing.Size(200, 21)
        Me.Controls.Add(Me.YI_Text2)
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(328, 219)
        Me.Label3.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label3)
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(328, 246)
        Me.Label2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label2)
        Me.YI_THbutton.Name = "YI_THbutton"
        Me.YI_THbutton.Location = New System.Drawing.Point(328, 273)
        Me.YI_THbutton.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_THbutton)
        Me.YI_Exit.Name = "YI_Exit"
        Me.YI_Exit.Location = New System.Drawing.Point(328, 300)
        Me.YI_Exit.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_Exit)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Location = New System.Drawing.Point(328, 327)
        Me.Frame1.Size = New System.Drawing.Size(200, 24)
        Me.Controls.Add(Me.Frame1)
        Me.YI_CZbutton.Name = "YI_CZbutton"
        Me.YI_CZbutton.Location = New System.Drawing.Point(328, 355)
        Me.YI_CZbutton.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_CZbutton)
        Me.YI_PP.Name = "YI_PP"
        Me.YI_PP.Location = New System.Drawing.Point(328, 382)
        Me.YI_PP.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_PP)
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(328, 409)
        Me.Label4.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label4)
        Me.YI_Help.Name = "YI_Help"
        Me.YI_Help.Location = New System.Drawing.Point(328, 436)
        Me.YI_Help.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_Help)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Location = New System.Drawing.Point(328, 463)
        Me.GroupBox1.Size = New System.Drawing.Size(200, 24)
        Me.Controls.Add(Me.GroupBox1)
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(328, 491)
        Me.Label6.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label6)
        Me.YI_CheckBox4.Name = "YI_CheckBox4"
        Me.YI_CheckBox4.Location = New System.Drawing.Point(328, 518)
        Me.YI_CheckBox4.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_CheckBox4)
        Me.YI_sheetR2.Name = "YI_sheetR2"
        Me.YI_sheetR2.Location = New System.Drawing.Point(648, 8)
        Me.YI_sheetR2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_sheetR2)
        Me.Y1_N1.Name = "Y1_N1"
        Me.Y1_N1.Location = New System.Drawing.Point(648, 35)
        Me.Y1_N1.Size = New System.Drawing.Size(80, 21)
        Me.Controls.Add(Me.Y1_N1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Location = New System.Drawing.Point(648, 60)
        Me.GroupBox2.Size = New System.Drawing.Size(200, 24)
        Me.Controls.Add(Me.GroupBox2)
        Me.YI_sheetR1.Name = "YI_sheetR1"
        Me.YI_sheetR1.Location = New System.Drawing.Point(648, 88)
        Me.YI_sheetR1.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_sheetR1)
        Me.YI_MH.Name = "YI_MH"
        Me.YI_MH.Location = New System.Drawing.Point(648, 115)
        Me.YI_MH.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_MH)
        Me.YI_sheetR3.Name = "YI_sheetR3"
        Me.YI_sheetR3.Location = New System.Drawing.Point(648, 142)
        Me.YI_sheetR3.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_sheetR3)
        Me.YI_TextBox1.Name = "YI_TextBox1"
        Me.YI_TextBox1.Location = New System.Drawing.Point(648, 169)
        Me.YI_TextBox1.Size = New System.Drawing.Size(200, 21)
        Me.Controls.Add(Me.YI_TextBox1)
        Me.YI_RangeR1.Name = "YI_RangeR1"
        Me.YI_RangeR1.Location = New System.Drawing.Point(648, 194)
        Me.YI_RangeR1.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_RangeR1)
        Me.YI_TextBox2.Name = "YI_TextBox2"
        Me.YI_TextBox2.Location = New System.Drawing.Point(648, 221)
        Me.YI_TextBox2.Size = New System.Drawing.Size(200, 21)
        Me.Controls.Add(Me.YI_TextBox2)
        Me.YI_RangeR2.Name = "YI_RangeR2"
        Me.YI_RangeR2.Location = New System.Drawing.Point(648, 246)
        Me.YI_RangeR2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_RangeR2)
        Me.YI_Button3.Name = "YI_Button3"
        Me.YI_Button3.Location = New System.Drawing.Point(648, 273)
        Me.YI_Button3.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_Button3)
        Me.YI_ProgressBar1.Name = "YI_ProgressBar1"
        Me.YI_ProgressBar1.Location = New System.Drawing.Point(648, 300)
        Me.YI_ProgressBar1.Size = New System.Drawing.Size(200, 12)
        Me.Controls.Add(Me.YI_ProgressBar1)
        Me.YI_TS2.Name = "YI_TS2"
        Me.YI_TS2.Location = New System.Drawing.Point(648, 316)
        Me.YI_TS2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_TS2)
        Me.YI_RadioButton2.Name = "YI_RadioButton2"
        Me.YI_RadioButton2.Location = New System.Drawing.Point(648, 343)
        Me.YI_RadioButton2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_RadioButton2)
        Me.YI_RadioButton1.Name = "YI_RadioButton1"
        Me.YI_RadioButton1.Location = New System.Drawing.Point(648, 370)
        Me.YI_RadioButton1.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_RadioButton1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabPage1.Name = "TabPage1"
        Me.TabControl1.TabPages.Add(Me.TabPage1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabControl1.TabPages.Add(Me.TabPage2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Location = New System.Drawing.Point(648, 397)
        Me.GroupBox3.Size = New System.Drawing.Size(200, 24)
        Me.Controls.Add(Me.GroupBox3)
        Me.DUO_TS2.Name = "DUO_TS2"
        Me.DUO_TS2.Location = New System.Drawing.Point(648, 425)
        Me.DUO_TS2.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_TS2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Location = New System.Drawing.Point(648, 452)
        Me.GroupBox6.Size = New System.Drawing.Size(200, 24)
        Me.Controls.Add(Me.GroupBox6)
        Me.DuoMhCheck.Name = "DuoMhCheck"
        Me.DuoMhCheck.Location = New System.Drawing.Point(648, 480)
        Me.DuoMhCheck.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DuoMhCheck)
        Me.DuoNumeric1.Name = "DuoNumeric1"
        Me.DuoNumeric1.Location = New System.Drawing.Point(648, 507)
        Me.DuoNumeric1.Size = New System.Drawing.Size(80, 21)
        Me.Controls.Add(Me.DuoNumeric1)
        Me.DUO_Button3.Name = "DUO_Button3"
        Me.DUO_Button3.Location = New System.Drawing.Point(648, 532)
        Me.DUO_Button3.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_Button3)
        Me.Label9.Name = "Label9"
        Me.Label9.Location = New System.Drawing.Point(968, 8)
        Me.Label9.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label9)
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(968, 35)
        Me.Label7.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Location = New System.Drawing.Point(968, 62)
        Me.GroupBox5.Size = New System.Drawing.Size(200, 24)
        Me.Controls.Add(Me.GroupBox5)
        Me.Label17.Name = "Label17"
        Me.Label17.Location = New System.Drawing.Point(968, 90)
        Me.Label17.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label17)
        Me.YI_RadioFold.Name = "YI_RadioFold"
        Me.YI_RadioFold.Location = New System.Drawing.Point(968, 117)
        Me.YI_RadioFold.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_RadioFold)
        Me.YI_Radiofiles.Name = "YI_Radiofiles"
        Me.YI_Radiofiles.Location = New System.Drawing.Point(968, 144)
        Me.YI_Radiofiles.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YI_Radiofiles)
        Me.YiCzmlCheck.Name = "YiCzmlCheck"
        Me.YiCzmlCheck.Location = New System.Drawing.Point(968, 171)
        Me.YiCzmlCheck.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YiCzmlCheck)
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(968, 198)
        Me.Label1.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.Label1)
        Me.DUO_RadioFold.Name = "DUO_RadioFold"
        Me.DUO_RadioFold.Location = New System.Drawing.Point(968, 225)
        Me.DUO_RadioFold.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_RadioFold)
        Me.DUO_Radiofiles.Name = "DUO_Radiofiles"
        Me.DUO_Radiofiles.Location = New System.Drawing.Point(968, 252)
        Me.DUO_Radiofiles.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DUO_Radiofiles)
        Me.DuoCzmlCheck.Name = "DuoCzmlCheck"
        Me.DuoCzmlCheck.Location = New System.Drawing.Point(968, 279)
        Me.DuoCzmlCheck.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DuoCzmlCheck)
        Me.YiQfdxxCheck.Name = "YiQfdxxCheck"
        Me.YiQfdxxCheck.Location = New System.Drawing.Point(968, 306)
        Me.YiQfdxxCheck.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.YiQfdxxCheck)
        Me.DuoQfdxxCheck.Name = "DuoQfdxxCheck"
        Me.DuoQfdxxCheck.Location = New System.Drawing.Point(968, 333)
        Me.DuoQfdxxCheck.Size = New System.Drawing.Size(150, 23)
        Me.Controls.Add(Me.DuoQfdxxCheck)
        Me.TabControl1.Location = New System.Drawing.Point(1288, 8)
        Me.TabControl1.Size = New System.Drawing.Size(200, 60)
        Me.Controls.Add(Me.TabControl1)
        Me.ClientSize = New System.Drawing.Size(1618, 567)
        Me.ResumeLayout(False)
    End Sub

    Friend Shared Function GetYiRangeR1(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).YI_RangeR1
    End Function

    Friend Shared Function GetYiRangeR2(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).YI_RangeR2
    End Function

    Friend Shared Function GetYiTextBox1(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).YI_TextBox1
    End Function

    Friend Shared Function GetYiTextBox2(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).YI_TextBox2
    End Function

    Friend Shared Function GetYiMh(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).YI_MH
    End Function

    Friend Shared Function GetYiSheetR3(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).YI_sheetR3
    End Function

    Friend Shared Function GetYiSubfolderOption(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).YiCzmlCheck
    End Function

    Friend Shared Function GetDuoTextBox1(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).DUO_TextBox1
    End Function

    Friend Shared Function GetDuoTextBox2(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).DUO_TextBox2
    End Function

    Friend Shared Function GetDuoSheetR3(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).DUO_sheetR3
    End Function

    Friend Shared Function GetDuoRadioFold(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).DUO_RadioFold
    End Function

    Friend Shared Function GetDuoN1(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).DuoNumeric1
    End Function

    Friend Shared Function GetDuoMh(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).DuoMhCheck
    End Function

    Friend Shared Function GetDuoTs1(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).DuoTimestampLabel
    End Function

    Friend Shared Function GetDataGridView1(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).DataGridView1
    End Function

    Friend Shared Function GetYI_Text2(ByVal form As Object) As Object
        Return DirectCast(form, MultiBookFindReplaceForm).YI_Text2
    End Function

End Class
End Namespace
