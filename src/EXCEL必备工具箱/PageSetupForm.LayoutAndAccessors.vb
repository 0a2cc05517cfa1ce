Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls the page-setup code reads under its own names (declared by the
    ' designer pieces under others), the accessors, the helpers no piece holds, and the layout the
    ' constructor calls (each declared control created, named and placed; texts stay as the code
    ' sets them).
    Partial Public Class PageSetupForm

        ' ApplyPageSetup's names for the designer's controls.
        Private ReadOnly Property chkClearFill As CheckBox
            Get
                Return CenterImageCheckBox
            End Get
        End Property
        Private ReadOnly Property txtBJTP As TextBox
            Get
                Return BjtpTextBox
            End Get
        End Property
        ' The orientation is set while this box is ticked (ZX/HX pick it).
        Private ReadOnly Property cSZFXN As CheckBox
            Get
                Return FitPageCheckBox
            End Get
        End Property
        Private ReadOnly Property vBOT As TextBox
            Get
                Return BottomMargin
            End Get
        End Property
        ' The footer margin's box (the header margin's is FooterTextBox).
        Private ReadOnly Property vFOOT As TextBox
            Get
                Return HeaderTextBox2
            End Get
        End Property
        Private ReadOnly Property cZHBL As NumericUpDown
            Get
                Return vSFBL
            End Get
        End Property
        Private ReadOnly Property cGRXJNC As CheckBox
            Get
                Return CenterHorizontal
            End Get
        End Property
        Private ReadOnly Property cGRCZNJ As CheckBox
            Get
                Return CenterVertical
            End Get
        End Property
        ' The paper-size box (PaperSize names the paper).
        Private ReadOnly Property cCZWJ As CheckBox
            Get
                Return PrintGridlines
            End Get
        End Property
        Private ReadOnly Property RB状态一 As RadioButton
            Get
                Return ImageAlignRadioOne
            End Get
        End Property
        Private ReadOnly Property txtReplaceFrom As TextBox
            Get
                Return YMYJreplaceSource
            End Get
        End Property
        Private ReadOnly Property txtReplaceTo As TextBox
            Get
                Return YMYJreplaceObject
            End Get
        End Property
        Private ReadOnly Property cDYQY As CheckBox
            Get
                Return PrintArea
            End Get
        End Property
        Private ReadOnly Property cDDBTH As CheckBox
            Get
                Return PrintTitlesCheck
            End Get
        End Property

        ' Sheet scope: all sheets, the sheet number, the sheet name (Text2; "contains" with MH).
        Private Shared Function GetOption1(f As PageSetupForm) As RadioButton
            Return f.Option1
        End Function
        Private Shared Function GetOption2(f As PageSetupForm) As RadioButton
            Return f.Option2
        End Function
        Private Shared Function GetNumericUpDown1(f As PageSetupForm) As NumericUpDown
            Return f.NumericUpDown1
        End Function
        Private Shared Function GetText2(f As PageSetupForm) As TextBox
            Return f.Text2
        End Function
        Private Shared Function GetHeaderBox(f As PageSetupForm) As CheckBox
            Return f.MH
        End Function
        ' Workbook scope: the active workbook; files from a folder take its subfolders too.
        Private Shared Function GetWatermarkOne(f As PageSetupForm) As RadioButton
            Return f.ScaleOptionOne
        End Function
        Private Shared Function GetZoomLabel(f As PageSetupForm) As CheckBox
            Return f.CzmlCheckBox
        End Function
        ' The background picture's box and file.
        Private Shared Function GetBlankSheetCheck(f As PageSetupForm) As CheckBox
            Return f.BjtpCheckBox
        End Function
        Private Shared Function GetBlankSheetText(f As PageSetupForm) As TextBox
            Return f.BjtpTextBox
        End Function
        ' The boxes ticked when their value is edited.
        Private Shared Function GetSheetFitCheck(f As PageSetupForm) As CheckBox
            Return f.FitPageCheckBox
        End Function
        Private Shared Function GetLeftCheck(f As PageSetupForm) As CheckBox
            Return f.cLEFT
        End Function
        Private Shared Function GetHeaderGroup(f As PageSetupForm) As CheckBox
            Return f.YM
        End Function
        Private Shared Function GetFooterPanel(f As PageSetupForm) As CheckBox
            Return f.YJ
        End Function
        Private Shared Function GetZoomLabelZ(f As PageSetupForm) As CheckBox
            Return f.PrintGridlines
        End Function
        Private Shared Function GetClearHeaderRight(f As PageSetupForm) As CheckBox
            Return f.PrintTitlesCheck
        End Function
        ' The header/footer middle boxes and the sample menu.
        Private Shared Function GetYMmiddle(f As PageSetupForm) As TextBox
            Return f.YMmiddle
        End Function
        Private Shared Function GetYJmiddle(f As PageSetupForm) As TextBox
            Return f.YJmiddle
        End Function
        Private Shared Function GetMyContextMenu(f As PageSetupForm) As ContextMenuStrip
            Return f.MyContextMenu
        End Function
        ' The progress window's line that names the workbook (as in the sheet-number branch).
        Private Shared Function GetProgressValue(f As 进度) As Label
            Return f.TitleLabel
        End Function

        Private Shared Function GetInstalledPrinters() As System.Drawing.Printing.PrinterSettings.StringCollection
            Return System.Drawing.Printing.PrinterSettings.InstalledPrinters
        End Function
        Private Shared Function GetDefaultValue() As Object
            Return My.Computer
        End Function
        Private Shared Sub PrepareSheet(f As Form)
            ExcelExport.AddinGlobals.InitializeForm(f)
        End Sub
        Private Shared Sub ExecuteInitialize()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' Reads the picture reference in a header/footer box (the pattern ApplyPageSetup replaces by
        ' the picture code) into that box's slot: the file (first group) and the scale in percent
        ' (second group, 100 when absent). A scale that is not a number stops the run (error 13).
        Private Sub NormalizeHeaderFooterBox(box As TextBox)
            Dim m As Match = New Regex(CStr(WrapIndex(272646))).Match(box.Text)
            If Not m.Success Then Exit Sub
            Dim picPath As String = m.Groups(1).Value
            Dim scale As Integer = 100
            If m.Groups(2).Value <> "" Then scale = CInt(m.Groups(2).Value)
            If box Is YMleft Then
                _leftHeaderPath = picPath : _leftHeaderScale = scale
            ElseIf box Is YMmiddle Then
                _centerHeaderPath = picPath : _centerHeaderScale = scale
            ElseIf box Is YMright Then
                _pendingCaption = picPath : _pendingWidth = scale
            ElseIf box Is HeaderLeftText Then
                _leftFooterPath = picPath : _leftFooterScale = scale
            ElseIf box Is YJmiddle Then
                _centerFooterPath = picPath : _centerFooterScale = scale
            ElseIf box Is YJright Then
                _pendingTag = picPath : _pendingScale = scale
            End If
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Me.HeaderTextBox2 = New System.Windows.Forms.TextBox()
            Me.FooterTextBox = New System.Windows.Forms.TextBox()
            Me.vRIGHT = New System.Windows.Forms.TextBox()
            Me.vLEFT = New System.Windows.Forms.TextBox()
            Me.BottomMargin = New System.Windows.Forms.TextBox()
            Me.vTOP = New System.Windows.Forms.TextBox()
            Me.CenterHorizontal = New System.Windows.Forms.CheckBox()
            Me.CenterVertical = New System.Windows.Forms.CheckBox()
            Me.PrintGridlines = New System.Windows.Forms.CheckBox()
            Me.PaperSize = New System.Windows.Forms.ComboBox()
            Me.PrintArea = New System.Windows.Forms.CheckBox()
            Me.PrintAreaText = New System.Windows.Forms.TextBox()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.PrintButton = New System.Windows.Forms.Button()
            Me.PrintTitlesText = New System.Windows.Forms.TextBox()
            Me.PrintTitlesCheck = New System.Windows.Forms.CheckBox()
            Me.NormalMarginsRadio = New System.Windows.Forms.RadioButton()
            Me.GroupBox5 = New System.Windows.Forms.GroupBox()
            Me.YJright = New System.Windows.Forms.TextBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.YJmiddle = New System.Windows.Forms.TextBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.HeaderLeftText = New System.Windows.Forms.TextBox()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.YMright = New System.Windows.Forms.TextBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.YMmiddle = New System.Windows.Forms.TextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.YMleft = New System.Windows.Forms.TextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Frame1 = New System.Windows.Forms.GroupBox()
            Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
            Me.MH = New System.Windows.Forms.CheckBox()
            Me.Option2 = New System.Windows.Forms.RadioButton()
            Me.Option1 = New System.Windows.Forms.RadioButton()
            Me.Option3 = New System.Windows.Forms.RadioButton()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Text2 = New System.Windows.Forms.TextBox()
            Me.Command1 = New System.Windows.Forms.Button()
            Me.Command2 = New System.Windows.Forms.Button()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.ZX = New System.Windows.Forms.RadioButton()
            Me.HX = New System.Windows.Forms.RadioButton()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.vSFBL = New System.Windows.Forms.NumericUpDown()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.SWG = New System.Windows.Forms.CheckBox()
            Me.SWK = New System.Windows.Forms.CheckBox()
            Me.GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.BorderCheckBox = New System.Windows.Forms.CheckBox()
            Me.cTOP = New System.Windows.Forms.CheckBox()
            Me.YJ = New System.Windows.Forms.CheckBox()
            Me.YM = New System.Windows.Forms.CheckBox()
            Me.cRIGHT = New System.Windows.Forms.CheckBox()
            Me.cLEFT = New System.Windows.Forms.CheckBox()
            Me.cBOT = New System.Windows.Forms.CheckBox()
            Me.cSFBL = New System.Windows.Forms.CheckBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
            Me.PictureBox1 = New System.Windows.Forms.PictureBox()
            Me.MyContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
            Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
            Me.chkClearYM = New System.Windows.Forms.CheckBox()
            Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
            Me.GroupBox6 = New System.Windows.Forms.GroupBox()
            Me.CzmlCheckBox = New System.Windows.Forms.CheckBox()
            Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.带换行符的示例ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.页眉页脚中使用图片示例ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
            Me.chkClearYJ = New System.Windows.Forms.CheckBox()
            Me.chkOnlyVisible = New System.Windows.Forms.CheckBox()
            Me.ActionButton = New System.Windows.Forms.Button()
            Me.HeaderTextBox = New System.Windows.Forms.TextBox()
            Me.AutoScaleCheckBox = New System.Windows.Forms.CheckBox()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.GroupBox7 = New System.Windows.Forms.GroupBox()
            Me.FitPageCheckBox = New System.Windows.Forms.CheckBox()
            Me.ScaleOptionOne = New System.Windows.Forms.RadioButton()
            Me.ScaleOptionTwo = New System.Windows.Forms.RadioButton()
            Me.ScaleOptionThree = New System.Windows.Forms.RadioButton()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.CenterImageCheckBox = New System.Windows.Forms.CheckBox()
            Me.ImageScaleCheckBox = New System.Windows.Forms.CheckBox()
            Me.ImageAlignRadioTwo = New System.Windows.Forms.RadioButton()
            Me.ImageAlignRadioOne = New System.Windows.Forms.RadioButton()
            Me.GroupBox8 = New System.Windows.Forms.GroupBox()
            Me.BjtpCheckBox = New System.Windows.Forms.CheckBox()
            Me.chkDellBJTP = New System.Windows.Forms.CheckBox()
            Me.BjtpTextBox = New System.Windows.Forms.TextBox()
            Me.BjtpButton = New System.Windows.Forms.Button()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.YMYJreplaceCheck = New System.Windows.Forms.CheckBox()
            Me.YMYJreplaceObject = New System.Windows.Forms.TextBox()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.YMYJreplaceSource = New System.Windows.Forms.TextBox()
            Me.页眉页脚中图片缩放示例ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.GroupBox5.SuspendLayout()
            Me.Frame1.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.GroupBox4.SuspendLayout()
            Me.GroupBox6.SuspendLayout()
            Me.Panel1.SuspendLayout()
            Me.GroupBox7.SuspendLayout()
            Me.GroupBox8.SuspendLayout()
            Me.SuspendLayout()
            Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
            Me.GroupBox7.Name = "GroupBox7"
            Me.GroupBox7.Size = New System.Drawing.Size(556, 84)
            Me.Controls.Add(Me.GroupBox7)
            Me.ScaleOptionOne.Location = New System.Drawing.Point(8, 20)
            Me.ScaleOptionOne.Name = "ScaleOptionOne"
            Me.ScaleOptionOne.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox7.Controls.Add(Me.ScaleOptionOne)
            Me.ScaleOptionTwo.Location = New System.Drawing.Point(188, 20)
            Me.ScaleOptionTwo.Name = "ScaleOptionTwo"
            Me.ScaleOptionTwo.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox7.Controls.Add(Me.ScaleOptionTwo)
            Me.ScaleOptionThree.Location = New System.Drawing.Point(368, 20)
            Me.ScaleOptionThree.Name = "ScaleOptionThree"
            Me.ScaleOptionThree.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox7.Controls.Add(Me.ScaleOptionThree)
            Me.CzmlCheckBox.Location = New System.Drawing.Point(8, 48)
            Me.CzmlCheckBox.Name = "CzmlCheckBox"
            Me.CzmlCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox7.Controls.Add(Me.CzmlCheckBox)
            Me.Label12.Location = New System.Drawing.Point(188, 48)
            Me.Label12.Name = "Label12"
            Me.Label12.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox7.Controls.Add(Me.Label12)
            Me.Frame1.Location = New System.Drawing.Point(8, 97)
            Me.Frame1.Name = "Frame1"
            Me.Frame1.Size = New System.Drawing.Size(556, 112)
            Me.Controls.Add(Me.Frame1)
            Me.Option1.Location = New System.Drawing.Point(8, 20)
            Me.Option1.Name = "Option1"
            Me.Option1.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.Option1)
            Me.Option2.Location = New System.Drawing.Point(188, 20)
            Me.Option2.Name = "Option2"
            Me.Option2.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.Option2)
            Me.NumericUpDown1.Location = New System.Drawing.Point(368, 20)
            Me.NumericUpDown1.Name = "NumericUpDown1"
            Me.NumericUpDown1.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.NumericUpDown1)
            Me.Option3.Location = New System.Drawing.Point(8, 48)
            Me.Option3.Name = "Option3"
            Me.Option3.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.Option3)
            Me.Text2.Location = New System.Drawing.Point(188, 48)
            Me.Text2.Name = "Text2"
            Me.Text2.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.Text2)
            Me.MH.Location = New System.Drawing.Point(368, 48)
            Me.MH.Name = "MH"
            Me.MH.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.MH)
            Me.Label1.Location = New System.Drawing.Point(8, 76)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(170, 23)
            Me.Frame1.Controls.Add(Me.Label1)
            Me.GroupBox1.Location = New System.Drawing.Point(8, 214)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(556, 56)
            Me.Controls.Add(Me.GroupBox1)
            Me.FitPageCheckBox.Location = New System.Drawing.Point(8, 20)
            Me.FitPageCheckBox.Name = "FitPageCheckBox"
            Me.FitPageCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox1.Controls.Add(Me.FitPageCheckBox)
            Me.ZX.Location = New System.Drawing.Point(188, 20)
            Me.ZX.Name = "ZX"
            Me.ZX.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox1.Controls.Add(Me.ZX)
            Me.HX.Location = New System.Drawing.Point(368, 20)
            Me.HX.Name = "HX"
            Me.HX.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox1.Controls.Add(Me.HX)
            Me.GroupBox2.Location = New System.Drawing.Point(8, 275)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(556, 84)
            Me.Controls.Add(Me.GroupBox2)
            Me.cSFBL.Location = New System.Drawing.Point(8, 20)
            Me.cSFBL.Name = "cSFBL"
            Me.cSFBL.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.cSFBL)
            Me.vSFBL.Location = New System.Drawing.Point(188, 20)
            Me.vSFBL.Name = "vSFBL"
            Me.vSFBL.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.vSFBL)
            Me.Label3.Location = New System.Drawing.Point(368, 20)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.Label3)
            Me.SWK.Location = New System.Drawing.Point(8, 48)
            Me.SWK.Name = "SWK"
            Me.SWK.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.SWK)
            Me.SWG.Location = New System.Drawing.Point(188, 48)
            Me.SWG.Name = "SWG"
            Me.SWG.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox2.Controls.Add(Me.SWG)
            Me.GroupBox3.Location = New System.Drawing.Point(8, 364)
            Me.GroupBox3.Name = "GroupBox3"
            Me.GroupBox3.Size = New System.Drawing.Size(556, 140)
            Me.Controls.Add(Me.GroupBox3)
            Me.cTOP.Location = New System.Drawing.Point(8, 20)
            Me.cTOP.Name = "cTOP"
            Me.cTOP.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.cTOP)
            Me.vTOP.Location = New System.Drawing.Point(188, 20)
            Me.vTOP.Name = "vTOP"
            Me.vTOP.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.vTOP)
            Me.cBOT.Location = New System.Drawing.Point(368, 20)
            Me.cBOT.Name = "cBOT"
            Me.cBOT.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.cBOT)
            Me.BottomMargin.Location = New System.Drawing.Point(8, 48)
            Me.BottomMargin.Name = "BottomMargin"
            Me.BottomMargin.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.BottomMargin)
            Me.cLEFT.Location = New System.Drawing.Point(188, 48)
            Me.cLEFT.Name = "cLEFT"
            Me.cLEFT.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.cLEFT)
            Me.vLEFT.Location = New System.Drawing.Point(368, 48)
            Me.vLEFT.Name = "vLEFT"
            Me.vLEFT.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.vLEFT)
            Me.cRIGHT.Location = New System.Drawing.Point(8, 76)
            Me.cRIGHT.Name = "cRIGHT"
            Me.cRIGHT.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.cRIGHT)
            Me.vRIGHT.Location = New System.Drawing.Point(188, 76)
            Me.vRIGHT.Name = "vRIGHT"
            Me.vRIGHT.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.vRIGHT)
            Me.YM.Location = New System.Drawing.Point(368, 76)
            Me.YM.Name = "YM"
            Me.YM.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.YM)
            Me.FooterTextBox.Location = New System.Drawing.Point(8, 104)
            Me.FooterTextBox.Name = "FooterTextBox"
            Me.FooterTextBox.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.FooterTextBox)
            Me.YJ.Location = New System.Drawing.Point(188, 104)
            Me.YJ.Name = "YJ"
            Me.YJ.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.YJ)
            Me.HeaderTextBox2.Location = New System.Drawing.Point(368, 104)
            Me.HeaderTextBox2.Name = "HeaderTextBox2"
            Me.HeaderTextBox2.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox3.Controls.Add(Me.HeaderTextBox2)
            Me.GroupBox4.Location = New System.Drawing.Point(8, 509)
            Me.GroupBox4.Name = "GroupBox4"
            Me.GroupBox4.Size = New System.Drawing.Size(556, 56)
            Me.Controls.Add(Me.GroupBox4)
            Me.chkClearYM.Location = New System.Drawing.Point(8, 20)
            Me.chkClearYM.Name = "chkClearYM"
            Me.chkClearYM.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox4.Controls.Add(Me.chkClearYM)
            Me.chkClearYJ.Location = New System.Drawing.Point(188, 20)
            Me.chkClearYJ.Name = "chkClearYJ"
            Me.chkClearYJ.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox4.Controls.Add(Me.chkClearYJ)
            Me.CenterImageCheckBox.Location = New System.Drawing.Point(368, 20)
            Me.CenterImageCheckBox.Name = "CenterImageCheckBox"
            Me.CenterImageCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox4.Controls.Add(Me.CenterImageCheckBox)
            Me.GroupBox8.Location = New System.Drawing.Point(8, 570)
            Me.GroupBox8.Name = "GroupBox8"
            Me.GroupBox8.Size = New System.Drawing.Size(556, 56)
            Me.Controls.Add(Me.GroupBox8)
            Me.ImageScaleCheckBox.Location = New System.Drawing.Point(8, 20)
            Me.ImageScaleCheckBox.Name = "ImageScaleCheckBox"
            Me.ImageScaleCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox8.Controls.Add(Me.ImageScaleCheckBox)
            Me.ImageAlignRadioOne.Location = New System.Drawing.Point(188, 20)
            Me.ImageAlignRadioOne.Name = "ImageAlignRadioOne"
            Me.ImageAlignRadioOne.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox8.Controls.Add(Me.ImageAlignRadioOne)
            Me.ImageAlignRadioTwo.Location = New System.Drawing.Point(368, 20)
            Me.ImageAlignRadioTwo.Name = "ImageAlignRadioTwo"
            Me.ImageAlignRadioTwo.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox8.Controls.Add(Me.ImageAlignRadioTwo)
            Me.Panel1.Location = New System.Drawing.Point(8, 631)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(556, 72)
            Me.Controls.Add(Me.Panel1)
            Me.BjtpCheckBox.Location = New System.Drawing.Point(8, 8)
            Me.BjtpCheckBox.Name = "BjtpCheckBox"
            Me.BjtpCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.Panel1.Controls.Add(Me.BjtpCheckBox)
            Me.chkDellBJTP.Location = New System.Drawing.Point(188, 8)
            Me.chkDellBJTP.Name = "chkDellBJTP"
            Me.chkDellBJTP.Size = New System.Drawing.Size(170, 23)
            Me.Panel1.Controls.Add(Me.chkDellBJTP)
            Me.BjtpTextBox.Location = New System.Drawing.Point(368, 8)
            Me.BjtpTextBox.Name = "BjtpTextBox"
            Me.BjtpTextBox.Size = New System.Drawing.Size(170, 23)
            Me.Panel1.Controls.Add(Me.BjtpTextBox)
            Me.BjtpButton.Location = New System.Drawing.Point(8, 36)
            Me.BjtpButton.Name = "BjtpButton"
            Me.BjtpButton.Size = New System.Drawing.Size(170, 23)
            Me.Panel1.Controls.Add(Me.BjtpButton)
            Me.Label13.Location = New System.Drawing.Point(188, 36)
            Me.Label13.Name = "Label13"
            Me.Label13.Size = New System.Drawing.Size(170, 23)
            Me.Panel1.Controls.Add(Me.Label13)
            Me.GroupBox6.Location = New System.Drawing.Point(8, 708)
            Me.GroupBox6.Name = "GroupBox6"
            Me.GroupBox6.Size = New System.Drawing.Size(556, 84)
            Me.Controls.Add(Me.GroupBox6)
            Me.YMYJreplaceCheck.Location = New System.Drawing.Point(8, 20)
            Me.YMYJreplaceCheck.Name = "YMYJreplaceCheck"
            Me.YMYJreplaceCheck.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox6.Controls.Add(Me.YMYJreplaceCheck)
            Me.Label14.Location = New System.Drawing.Point(188, 20)
            Me.Label14.Name = "Label14"
            Me.Label14.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox6.Controls.Add(Me.Label14)
            Me.YMYJreplaceSource.Location = New System.Drawing.Point(368, 20)
            Me.YMYJreplaceSource.Name = "YMYJreplaceSource"
            Me.YMYJreplaceSource.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox6.Controls.Add(Me.YMYJreplaceSource)
            Me.YMYJreplaceObject.Location = New System.Drawing.Point(8, 48)
            Me.YMYJreplaceObject.Name = "YMYJreplaceObject"
            Me.YMYJreplaceObject.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox6.Controls.Add(Me.YMYJreplaceObject)
            Me.GroupBox5.Location = New System.Drawing.Point(8, 797)
            Me.GroupBox5.Name = "GroupBox5"
            Me.GroupBox5.Size = New System.Drawing.Size(556, 168)
            Me.Controls.Add(Me.GroupBox5)
            Me.PictureBox1.Location = New System.Drawing.Point(8, 20)
            Me.PictureBox1.Name = "PictureBox1"
            Me.PictureBox1.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.PictureBox1)
            Me.Label4.Location = New System.Drawing.Point(188, 20)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.Label4)
            Me.YMleft.Location = New System.Drawing.Point(368, 20)
            Me.YMleft.Name = "YMleft"
            Me.YMleft.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.YMleft)
            Me.Label5.Location = New System.Drawing.Point(8, 48)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.Label5)
            Me.YMmiddle.Location = New System.Drawing.Point(188, 48)
            Me.YMmiddle.Name = "YMmiddle"
            Me.YMmiddle.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.YMmiddle)
            Me.Label6.Location = New System.Drawing.Point(368, 48)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.Label6)
            Me.YMright.Location = New System.Drawing.Point(8, 76)
            Me.YMright.Name = "YMright"
            Me.YMright.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.YMright)
            Me.Label10.Location = New System.Drawing.Point(188, 76)
            Me.Label10.Name = "Label10"
            Me.Label10.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.Label10)
            Me.HeaderLeftText.Location = New System.Drawing.Point(368, 76)
            Me.HeaderLeftText.Name = "HeaderLeftText"
            Me.HeaderLeftText.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.HeaderLeftText)
            Me.Label9.Location = New System.Drawing.Point(8, 104)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.Label9)
            Me.YJmiddle.Location = New System.Drawing.Point(188, 104)
            Me.YJmiddle.Name = "YJmiddle"
            Me.YJmiddle.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.YJmiddle)
            Me.Label8.Location = New System.Drawing.Point(368, 104)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.Label8)
            Me.YJright.Location = New System.Drawing.Point(8, 132)
            Me.YJright.Name = "YJright"
            Me.YJright.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.YJright)
            Me.Label7.Location = New System.Drawing.Point(188, 132)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(170, 23)
            Me.GroupBox5.Controls.Add(Me.Label7)
            Me.CenterHorizontal.Location = New System.Drawing.Point(8, 970)
            Me.CenterHorizontal.Name = "CenterHorizontal"
            Me.CenterHorizontal.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.CenterHorizontal)
            Me.CenterVertical.Location = New System.Drawing.Point(188, 970)
            Me.CenterVertical.Name = "CenterVertical"
            Me.CenterVertical.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.CenterVertical)
            Me.BorderCheckBox.Location = New System.Drawing.Point(368, 970)
            Me.BorderCheckBox.Name = "BorderCheckBox"
            Me.BorderCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.BorderCheckBox)
            Me.PrintGridlines.Location = New System.Drawing.Point(8, 998)
            Me.PrintGridlines.Name = "PrintGridlines"
            Me.PrintGridlines.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.PrintGridlines)
            Me.PaperSize.Location = New System.Drawing.Point(188, 998)
            Me.PaperSize.Name = "PaperSize"
            Me.PaperSize.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.PaperSize)
            Me.NormalMarginsRadio.Location = New System.Drawing.Point(368, 998)
            Me.NormalMarginsRadio.Name = "NormalMarginsRadio"
            Me.NormalMarginsRadio.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.NormalMarginsRadio)
            Me.PrintArea.Location = New System.Drawing.Point(8, 1026)
            Me.PrintArea.Name = "PrintArea"
            Me.PrintArea.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.PrintArea)
            Me.PrintAreaText.Location = New System.Drawing.Point(188, 1026)
            Me.PrintAreaText.Name = "PrintAreaText"
            Me.PrintAreaText.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.PrintAreaText)
            Me.chkOnlyVisible.Location = New System.Drawing.Point(368, 1026)
            Me.chkOnlyVisible.Name = "chkOnlyVisible"
            Me.chkOnlyVisible.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.chkOnlyVisible)
            Me.PrintTitlesCheck.Location = New System.Drawing.Point(8, 1054)
            Me.PrintTitlesCheck.Name = "PrintTitlesCheck"
            Me.PrintTitlesCheck.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.PrintTitlesCheck)
            Me.PrintTitlesText.Location = New System.Drawing.Point(188, 1054)
            Me.PrintTitlesText.Name = "PrintTitlesText"
            Me.PrintTitlesText.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.PrintTitlesText)
            Me.AutoScaleCheckBox.Location = New System.Drawing.Point(368, 1054)
            Me.AutoScaleCheckBox.Name = "AutoScaleCheckBox"
            Me.AutoScaleCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.AutoScaleCheckBox)
            Me.HeaderTextBox.Location = New System.Drawing.Point(8, 1082)
            Me.HeaderTextBox.Name = "HeaderTextBox"
            Me.HeaderTextBox.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.HeaderTextBox)
            Me.Label2.Location = New System.Drawing.Point(188, 1082)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label2)
            Me.Label11.Location = New System.Drawing.Point(368, 1082)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Label11)
            Me.Command1.Location = New System.Drawing.Point(8, 1110)
            Me.Command1.Name = "Command1"
            Me.Command1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command1)
            Me.Command2.Location = New System.Drawing.Point(188, 1110)
            Me.Command2.Name = "Command2"
            Me.Command2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Command2)
            Me.Button1.Location = New System.Drawing.Point(368, 1110)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button1)
            Me.Button2.Location = New System.Drawing.Point(8, 1138)
            Me.Button2.Name = "Button2"
            Me.Button2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.Button2)
            Me.PrintButton.Location = New System.Drawing.Point(188, 1138)
            Me.PrintButton.Name = "PrintButton"
            Me.PrintButton.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.PrintButton)
            Me.ActionButton.Location = New System.Drawing.Point(368, 1138)
            Me.ActionButton.Name = "ActionButton"
            Me.ActionButton.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.ActionButton)
            Me.LinkLabel1.Location = New System.Drawing.Point(8, 1166)
            Me.LinkLabel1.Name = "LinkLabel1"
            Me.LinkLabel1.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.LinkLabel1)
            Me.LinkLabel2.Location = New System.Drawing.Point(188, 1166)
            Me.LinkLabel2.Name = "LinkLabel2"
            Me.LinkLabel2.Size = New System.Drawing.Size(170, 23)
            Me.Controls.Add(Me.LinkLabel2)
            Me.MyContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripSeparator1, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripSeparator2, Me.带换行符的示例ToolStripMenuItem, Me.页眉页脚中使用图片示例ToolStripMenuItem, Me.页眉页脚中图片缩放示例ToolStripMenuItem})
            Me.MyContextMenu.Name = "MyContextMenu"
            Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
            Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
            Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
            Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
            Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
            Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
            Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
            Me.带换行符的示例ToolStripMenuItem.Name = "带换行符的示例ToolStripMenuItem"
            Me.页眉页脚中使用图片示例ToolStripMenuItem.Name = "页眉页脚中使用图片示例ToolStripMenuItem"
            Me.页眉页脚中图片缩放示例ToolStripMenuItem.Name = "页眉页脚中图片缩放示例ToolStripMenuItem"
            Me.ClientSize = New System.Drawing.Size(572, 640)
            Me.AutoScroll = True
            Me.Name = "PageSetupForm"
            Me.GroupBox8.ResumeLayout(False)
            Me.GroupBox7.ResumeLayout(False)
            Me.Panel1.ResumeLayout(False)
            Me.GroupBox6.ResumeLayout(False)
            Me.GroupBox4.ResumeLayout(False)
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox3.ResumeLayout(False)
            Me.GroupBox1.ResumeLayout(False)
            Me.Frame1.ResumeLayout(False)
            Me.GroupBox5.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
