' Builds the whole window in a single pass: a seven-page tab control at the top, a group box below
' it holding two radio buttons, a check box and a label, then a hidden progress bar and three
' buttons along the bottom. Every control is first created, then given its position, size, colours
' and caption, and only then is layout resumed, so nothing is arranged halfway. Captions come from
' two numeric resource lookups, and one tab is the only exception. No event handlers are attached
' here, and each field stays Nothing until this method assigns it, so the method must run before
' any other code reads these controls.
Namespace EXCEL必备工具箱
Partial Class PDF
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub BuildLayout()
        ' Every control is created before any property is set, so the later Controls.Add calls can
        ' point at children of any page, whatever order the property blocks come in.
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SecondRadio = New System.Windows.Forms.RadioButton()
        Me.FirstRadio = New System.Windows.Forms.RadioButton()
        Me.OptionCheck = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BackupCheck = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PathBrowseButton = New System.Windows.Forms.Button()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.图片转PDF = New System.Windows.Forms.TabPage()
        Me.PictureLink = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.FpCheck = New System.Windows.Forms.CheckBox()
        ' Each container suspends layout here and has a matching ResumeLayout at the end of the
        ' method; if a container is added or removed, keep the pair together, because a Suspend
        ' without its Resume leaves that container's layout stopped.
        Me.ModeGroup.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.图片转PDF.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRP1
        '
        Me.ModeGroup.Controls.Add(Me.Label6)
        ' Both radio buttons share ModeGroup as their parent, so WinForms treats them as one
        ' exclusive set, and checking one clears the other.
        Me.ModeGroup.Controls.Add(Me.SecondRadio)
        Me.ModeGroup.Controls.Add(Me.FirstRadio)
        Me.ModeGroup.Controls.Add(Me.OptionCheck)
        ' The group starts at y 170, below the tab control, which ends at 3 + 148 = 151, and its
        ' bottom edge is 170 + 77 = 247.
        Me.ModeGroup.Location = New System.Drawing.Point(4, 170)
        ' The Name string differs from the field name ("GRP1" against ModeGroup), so any lookup by
        ' control name must use these strings; the same applies to R1, R2, ZML, QC_BAK, XZML, tML,
        ' lML, picZD, picML and FP_chkHLCF.
        Me.ModeGroup.Name = "GRP1"
        Me.ModeGroup.Size = New System.Drawing.Size(603, 77)
        Me.ModeGroup.TabIndex = 47
        Me.ModeGroup.TabStop = False
        ' Captions are fetched by integer key, sometimes through
        ' ResourceStrings.StringTable.GetString and sometimes through LoadResourceText wrapped in
        ' CStr; both paths run at construction, so a missing key shows up when the form is built.
        Me.ModeGroup.Text = ResourceStrings.StringTable.GetString(87326)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        ' A bold 9-point font on this label makes its note stand out from the regular text beside
        ' it; the last argument is the GDI character set byte passed to the Font constructor.
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 52)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        ' With AutoSize on, this Size is only a starting value, and the label resizes to its
        ' resource text at run time.
        Me.Label6.Size = New System.Drawing.Size(346, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = CStr(LoadResourceText(87350))
        '
        'R2
        '
        Me.SecondRadio.AutoSize = True
        Me.SecondRadio.Location = New System.Drawing.Point(213, 22)
        Me.SecondRadio.Name = "R2"
        Me.SecondRadio.Size = New System.Drawing.Size(83, 16)
        Me.SecondRadio.TabIndex = 3
        Me.SecondRadio.Text = ResourceStrings.StringTable.GetString(22986)
        Me.SecondRadio.UseVisualStyleBackColor = True
        '
        'R1
        '
        Me.FirstRadio.AutoSize = True
        ' FirstRadio starts checked, so the group always opens with one choice made, and
        ' SecondRadio begins cleared.
        Me.FirstRadio.Checked = True
        Me.FirstRadio.Location = New System.Drawing.Point(14, 22)
        Me.FirstRadio.Name = "R1"
        Me.FirstRadio.Size = New System.Drawing.Size(149, 16)
        Me.FirstRadio.TabIndex = 2
        ' TabStop is set only on the checked radio, so tabbing into the group lands on the chosen
        ' option.
        Me.FirstRadio.TabStop = True
        Me.FirstRadio.Text = CStr(LoadResourceText(87412))
        Me.FirstRadio.UseVisualStyleBackColor = True
        '
        'ZML
        '
        Me.OptionCheck.AutoSize = True
        ' The check box starts disabled and this method never enables it, so it stays greyed out
        ' until other code changes Enabled.
        Me.OptionCheck.Enabled = False
        Me.OptionCheck.Location = New System.Drawing.Point(318, 24)
        Me.OptionCheck.Name = "ZML"
        Me.OptionCheck.Size = New System.Drawing.Size(84, 16)
        Me.OptionCheck.TabIndex = 1
        Me.OptionCheck.Text = CStr(LoadResourceText(11486))
        Me.OptionCheck.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.图片转PDF)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        ' The fixed 30-pixel-high tab headers explain why every page sits at y 34: the 30-pixel
        ' header plus a 4-pixel border.
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 30)
        Me.TabControl1.Location = New System.Drawing.Point(0, 3)
        Me.TabControl1.Name = "TabControl1"
        ' Index 0 makes TabPage1 the page shown when the form opens.
        Me.TabControl1.SelectedIndex = 0
        ' The 611 by 148 control holds pages of 603 by 110 placed at (4, 34): 4 + 603 + 4 = 611
        ' wide, and 34 + 110 + 4 = 148 high.
        Me.TabControl1.Size = New System.Drawing.Size(611, 148)
        Me.TabControl1.TabIndex = 48
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.BackupCheck)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(603, 110)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = ResourceStrings.StringTable.GetString(87440)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' A grey, bold caption sets this label apart as a secondary note beneath the two regular
        ' labels on the page.
        Me.Label3.ForeColor = ColourTable.Bind(ColourTable.GrayTextColor)
        Me.Label3.Location = New System.Drawing.Point(12, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(234, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = CStr(LoadResourceText(87462))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(431, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = CStr(LoadResourceText(87504))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(146, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(311, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = CStr(LoadResourceText(87582))
        '
        'QC_BAK
        '
        Me.BackupCheck.AutoSize = True
        ' Checked and CheckState are both set to agree, so the backup option starts ticked.
        Me.BackupCheck.Checked = True
        Me.BackupCheck.CheckState = System.Windows.Forms.CheckState.Checked
        ' The check box at x 8 is 132 wide, and Label1 starts at x 146, leaving a gap so the two
        ' read as one line at about y 26 to 28.
        Me.BackupCheck.Location = New System.Drawing.Point(8, 26)
        Me.BackupCheck.Name = "QC_BAK"
        Me.BackupCheck.Size = New System.Drawing.Size(132, 16)
        Me.BackupCheck.TabIndex = 0
        Me.BackupCheck.Text = CStr(LoadResourceText(87662))
        Me.BackupCheck.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(603, 110)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = ResourceStrings.StringTable.GetString(87684)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(347, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = CStr(LoadResourceText(87698))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        ' The colour is built from byte channels red 0, green 0, blue 192 at full alpha, a dark
        ' blue that sets this line apart from Label5 below it.
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(26, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = ResourceStrings.StringTable.GetString(87762)
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        Me.TabPage3.Controls.Add(Me.PathBrowseButton)
        Me.TabPage3.Controls.Add(Me.PathTextBox)
        Me.TabPage3.Controls.Add(Me.PathLabel)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(603, 110)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = ResourceStrings.StringTable.GetString(87794)
        '
        'XZML
        '
        Me.PathBrowseButton.Location = New System.Drawing.Point(129, 11)
        Me.PathBrowseButton.Margin = New System.Windows.Forms.Padding(2)
        Me.PathBrowseButton.Name = "XZML"
        Me.PathBrowseButton.Size = New System.Drawing.Size(75, 30)
        Me.PathBrowseButton.TabIndex = 32
        Me.PathBrowseButton.Text = CStr(LoadResourceText(87828))
        Me.PathBrowseButton.UseVisualStyleBackColor = True
        '
        'tML
        '
        Me.PathTextBox.BackColor = ColourTable.Bind(ColourTable.WindowColor)
        ' The path box starts empty and is 442 wide; this method does not fill it.
        Me.PathTextBox.Location = New System.Drawing.Point(14, 46)
        Me.PathTextBox.Name = "tML"
        Me.PathTextBox.Size = New System.Drawing.Size(442, 21)
        Me.PathTextBox.TabIndex = 31
        '
        'lML
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        ' The form sets a hand cursor at the end of this method, and controls inherit it unless
        ' they set their own, so this label sets the default cursor explicitly.
        Me.PathLabel.Cursor = CursorLookup.Bind(CursorLookup.DefaultCursor)
        Me.PathLabel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PathLabel.ForeColor = ColourTable.Bind(ColourTable.ControlTextColor)
        Me.PathLabel.Location = New System.Drawing.Point(12, 20)
        Me.PathLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PathLabel.Name = "lML"
        ' RightToLeft is set explicitly to No, so the label keeps left-to-right layout even if its
        ' parent's setting changes.
        Me.PathLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PathLabel.Size = New System.Drawing.Size(113, 12)
        Me.PathLabel.TabIndex = 30
        Me.PathLabel.Text = CStr(LoadResourceText(87854))
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 34)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(603, 110)
        Me.TabPage4.TabIndex = 3
        ' This caption is read through LoadResourceText, while the neighbouring tabs use
        ' StringTable.GetString; both return the text by numeric key.
        Me.TabPage4.Text = CStr(LoadResourceText(87896))
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 71)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(251, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = ResourceStrings.StringTable.GetString(87910)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 32)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(239, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = ResourceStrings.StringTable.GetString(87958)
        '
        '图片转PDF
        '
        Me.图片转PDF.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        ' This page repeats TabPage3's arrangement of a label, a wide text box and an action
        ' control, but uses a LinkLabel instead of a button.
        Me.图片转PDF.Controls.Add(Me.PictureLink)
        Me.图片转PDF.Controls.Add(Me.Label11)
        Me.图片转PDF.Controls.Add(Me.PictureTextBox)
        Me.图片转PDF.Controls.Add(Me.Label10)
        Me.图片转PDF.Location = New System.Drawing.Point(4, 34)
        Me.图片转PDF.Margin = New System.Windows.Forms.Padding(2)
        Me.图片转PDF.Name = "图片转PDF"
        Me.图片转PDF.Size = New System.Drawing.Size(603, 110)
        Me.图片转PDF.TabIndex = 4
        ' This is the only caption in the method written as a literal rather than looked up, and
        ' it matches the page's Name string.
        Me.图片转PDF.Text = "图片转PDF"
        '
        'picZD
        '
        Me.PictureLink.AutoSize = True
        Me.PictureLink.Location = New System.Drawing.Point(151, 16)
        Me.PictureLink.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PictureLink.Name = "picZD"
        Me.PictureLink.Size = New System.Drawing.Size(29, 12)
        Me.PictureLink.TabIndex = 37
        ' With TabStop on, the link can be reached by keyboard; no LinkClicked handler is attached
        ' in this method.
        Me.PictureLink.TabStop = True
        Me.PictureLink.Text = ResourceStrings.StringTable.GetString(23438)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 90)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(227, 12)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = ResourceStrings.StringTable.GetString(88034)
        '
        'picML
        '
        Me.PictureTextBox.BackColor = ColourTable.Bind(ColourTable.WindowColor)
        ' The picture path box has the same 442 width as PathTextBox but sits at x 8 instead of
        ' 14.
        Me.PictureTextBox.Location = New System.Drawing.Point(8, 42)
        Me.PictureTextBox.Name = "picML"
        Me.PictureTextBox.Size = New System.Drawing.Size(442, 21)
        Me.PictureTextBox.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        ' Label10 copies PathLabel's colour, cursor, font and direction settings, so the two path
        ' prompts look the same on their pages.
        Me.Label10.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        Me.Label10.Cursor = CursorLookup.Bind(CursorLookup.DefaultCursor)
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.ForeColor = ColourTable.Bind(ColourTable.ControlTextColor)
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(143, 12)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = ResourceStrings.StringTable.GetString(88092)
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 34)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(603, 110)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = ResourceStrings.StringTable.GetString(88142)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' The red, bold text sets this line apart from the bold black Label9 above it on the same
        ' page.
        Me.Label12.ForeColor = ColourTable.Bind(ColourTable.RedColor)
        Me.Label12.Location = New System.Drawing.Point(24, 73)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(398, 12)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = ResourceStrings.StringTable.GetString(88156)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(24, 33)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(455, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = CStr(LoadResourceText(88226))
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = ColourTable.Bind(ColourTable.ControlColor)
        ' FpCheck is added to TabPage6 here, although its properties are set further down; this
        ' works because it was created at the top of the method.
        Me.TabPage6.Controls.Add(Me.FpCheck)
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Controls.Add(Me.Label14)
        Me.TabPage6.Controls.Add(Me.Label13)
        Me.TabPage6.Location = New System.Drawing.Point(4, 34)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(603, 110)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = ResourceStrings.StringTable.GetString(88322)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' The colour is red 0, green 0, blue 64, the same dark shade as Label13, so the two
        ' regular-weight notes on this page match.
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        ' Label16 starts at x 201, just past Label15, which ends at 12 + 185 = 197, so the two
        ' read as one line at y 81.
        Me.Label16.Location = New System.Drawing.Point(201, 81)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(299, 12)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = CStr(LoadResourceText(88340))
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.ForeColor = ColourTable.Bind(ColourTable.RedColor)
        ' The red Label15 leads the bottom line of TabPage6, and the dark blue Label16 continues
        ' it.
        Me.Label15.Location = New System.Drawing.Point(12, 81)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(185, 12)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = ResourceStrings.StringTable.GetString(88400)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.ForeColor = ColourTable.Bind(ColourTable.GrayTextColor)
        Me.Label14.Location = New System.Drawing.Point(12, 47)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(398, 12)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = ResourceStrings.StringTable.GetString(88434)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(12, 15)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(305, 12)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = ResourceStrings.StringTable.GetString(88504)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(42, 268)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 34)
        Me.Button1.TabIndex = 49
        Me.Button1.Text = CStr(LoadResourceText(8620))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(209, 268)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 34)
        Me.Button2.TabIndex = 50
        Me.Button2.Text = CStr(LoadResourceText(5988))
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(381, 268)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 34)
        Me.Button3.TabIndex = 51
        Me.Button3.Text = ResourceStrings.StringTable.GetString(6566)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(1, 252)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(606, 10)
        Me.ProgressBar1.TabIndex = 52
        Me.ProgressBar1.Visible = False
        '
        'FP_chkHLCF
        '
        Me.FpCheck.AutoSize = True
        ' Like BackupCheck, this option sets both Checked and CheckState so it starts ticked.
        Me.FpCheck.Checked = True
        Me.FpCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FpCheck.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' At x 364 and y 15, the check box shares the top line of TabPage6 with Label13, which
        ' runs from x 12 to 12 + 305 = 317.
        Me.FpCheck.Location = New System.Drawing.Point(364, 15)
        Me.FpCheck.Name = "FP_chkHLCF"
        Me.FpCheck.Size = New System.Drawing.Size(167, 16)
        Me.FpCheck.TabIndex = 10
        Me.FpCheck.Text = ResourceStrings.StringTable.GetString(88590)
        Me.FpCheck.UseVisualStyleBackColor = True
        '
        'PDF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 312)
        ' Controls added first sit on top in z-order, so the progress bar and buttons come before
        ' the tab control and group box.
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ModeGroup)
        ' The hand cursor applies to the whole form and is inherited by every control that does
        ' not set its own, such as PathLabel and Label10.
        Me.Cursor = CursorLookup.Bind(CursorLookup.HandCursor)
        ' A fixed border with no maximize box keeps the client size at 615 by 312, which the
        ' absolute pixel positions above depend on.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        ' The form's Name comes from a resource lookup rather than the literal "PDF", so code that
        ' finds this form by name must use that looked-up string.
        Me.Name = ResourceStrings.StringTable.GetString(88616)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = CStr(LoadResourceText(88626))
        ' ResumeLayout(False) re-enables layout without running it at once, and the PerformLayout
        ' that follows applies the pending layout a single time for each container.
        Me.ModeGroup.ResumeLayout(False)
        Me.ModeGroup.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.图片转PDF.ResumeLayout(False)
        Me.图片转PDF.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        ' The form is resumed last, after every child container, so its own layout runs once with
        ' all children already arranged.
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
