Namespace EXCEL必备工具箱
    ' The layout the constructor calls and no piece holds (each declared control created,
    ' named and placed; one tab per tool by the controls' prefixes: resize TZ_, rotate XZ_,
    ' transparency TM_, format ZH_, resolution FBL_; the texts stay as the code sets them), the
    ' accessors the code uses for its own controls.
    Partial Class ImageFileToolsForm

        ' Resize tab: the run button, the percent / size / crop modes and their boxes, the keep-ratio
        ' and minimum-width options.
        Private Shared Function GetApplyButton(f As ImageFileToolsForm) As Button
            Return f.TZ_Button1
        End Function
        Private Shared Function GetRatioR1(f As ImageFileToolsForm) As RadioButton
            Return f.PrimaryRadio
        End Function
        Private Shared Function GetRatioR2(f As ImageFileToolsForm) As RadioButton
            Return f.SecondaryRadio
        End Function
        Private Shared Function GetRatioR3(f As ImageFileToolsForm) As RadioButton
            Return f.RadioOptionThree
        End Function
        Private Shared Function GetFblSizeField(f As ImageFileToolsForm) As ComboBox
            Return f.BlComboBox
        End Function
        Private Shared Function GetWidthBox(f As ImageFileToolsForm) As TextBox
            Return f.TZ_txtWidth
        End Function
        Private Shared Function GetHeightBox(f As ImageFileToolsForm) As TextBox
            Return f.TZ_txtHeight
        End Function
        Private Shared Function GetBlackCheck(f As ImageFileToolsForm) As CheckBox
            Return f.BlCheckBox
        End Function
        Private Shared Function GetExtraHighlightCheck(f As ImageFileToolsForm) As CheckBox
            Return f.FirstCheckBox
        End Function
        Private Shared Function GetRatioR3Right(f As ImageFileToolsForm) As NumericUpDown
            Return f.TZ_R3_right
        End Function
        Private Shared Function GetRatioR3Up(f As ImageFileToolsForm) As NumericUpDown
            Return f.UpNumeric
        End Function
        ' Format tab: the target format.
        Private Shared Function GetFormatCombo(f As ImageFileToolsForm) As ComboBox
            Return f.ZH_cbFormat
        End Function

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Me.TZ_GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.PrimaryRadio = New System.Windows.Forms.RadioButton()
            Me.SecondaryRadio = New System.Windows.Forms.RadioButton()
            Me.TZ_Button1 = New System.Windows.Forms.Button()
            Me.TZ_Button2 = New System.Windows.Forms.Button()
            Me.TZ_Button3 = New System.Windows.Forms.Button()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
            Me.ZH_cbFormat = New System.Windows.Forms.ComboBox()
            Me.TZ_txtHeight = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.BlCheckBox = New System.Windows.Forms.CheckBox()
            Me.BlComboBox = New System.Windows.Forms.ComboBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.TZ_GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.FirstCheckBox = New System.Windows.Forms.CheckBox()
            Me.SecondCheckBox = New System.Windows.Forms.CheckBox()
            Me.TZ_ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.TZ_GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.SecondModeRadio = New System.Windows.Forms.RadioButton()
            Me.FirstModeRadio = New System.Windows.Forms.RadioButton()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.TZ_chkZML = New System.Windows.Forms.CheckBox()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.TabPage2 = New System.Windows.Forms.TabPage()
            Me.XZ_GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.XZ_GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.XZ_chkZML = New System.Windows.Forms.CheckBox()
            Me.XZ_XQ2 = New System.Windows.Forms.RadioButton()
            Me.XZ_XQ1 = New System.Windows.Forms.RadioButton()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.XZ_Button1 = New System.Windows.Forms.Button()
            Me.XZ_Button2 = New System.Windows.Forms.Button()
            Me.XZ_Button3 = New System.Windows.Forms.Button()
            Me.XZ_ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.XZ_GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.XZ_chk2 = New System.Windows.Forms.CheckBox()
            Me.XZ_chk1 = New System.Windows.Forms.CheckBox()
            Me.XZ_R7 = New System.Windows.Forms.RadioButton()
            Me.XZ_R6 = New System.Windows.Forms.RadioButton()
            Me.XZ_R3 = New System.Windows.Forms.RadioButton()
            Me.XZ_R5 = New System.Windows.Forms.RadioButton()
            Me.XZ_R4 = New System.Windows.Forms.RadioButton()
            Me.RadioOptionTwo = New System.Windows.Forms.RadioButton()
            Me.RadioOptionOne = New System.Windows.Forms.RadioButton()
            Me.TabPage3 = New System.Windows.Forms.TabPage()
            Me.TM_Button1 = New System.Windows.Forms.Button()
            Me.TM_Button2 = New System.Windows.Forms.Button()
            Me.TM_Button3 = New System.Windows.Forms.Button()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.ZmlCheckBox = New System.Windows.Forms.CheckBox()
            Me.XqRadioTwo = New System.Windows.Forms.RadioButton()
            Me.XqRadioOne = New System.Windows.Forms.RadioButton()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.TM_ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.TM_alpha = New System.Windows.Forms.NumericUpDown()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.TM_checkALL = New System.Windows.Forms.CheckBox()
            Me.RadioOptionThree = New System.Windows.Forms.RadioButton()
            Me.TZ_R3_left = New System.Windows.Forms.NumericUpDown()
            Me.Label16 = New System.Windows.Forms.Label()
            Me.TZ_R3_down = New System.Windows.Forms.NumericUpDown()
            Me.Label19 = New System.Windows.Forms.Label()
            Me.UpNumeric = New System.Windows.Forms.NumericUpDown()
            Me.Label18 = New System.Windows.Forms.Label()
            Me.TZ_R3_right = New System.Windows.Forms.NumericUpDown()
            Me.Label17 = New System.Windows.Forms.Label()
            Me.TabPage4 = New System.Windows.Forms.TabPage()
            Me.TabPage5 = New System.Windows.Forms.TabPage()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.ZH_chkZML = New System.Windows.Forms.CheckBox()
            Me.ZH_XQ2 = New System.Windows.Forms.RadioButton()
            Me.ZH_XQ1 = New System.Windows.Forms.RadioButton()
            Me.Label20 = New System.Windows.Forms.Label()
            Me.ZH_change = New System.Windows.Forms.Button()
            Me.ZH_exit = New System.Windows.Forms.Button()
            Me.ZH_help = New System.Windows.Forms.Button()
            Me.FBL_change = New System.Windows.Forms.Button()
            Me.FBL_Exit = New System.Windows.Forms.Button()
            Me.FBL_help = New System.Windows.Forms.Button()
            Me.Label22 = New System.Windows.Forms.Label()
            Me.GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.TZ_nHLdX = New System.Windows.Forms.NumericUpDown()
            Me.TZ_txtWidth = New System.Windows.Forms.TextBox()
            Me.ZH_ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.FBL_ProgressBar1 = New System.Windows.Forms.ProgressBar()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.Label21 = New System.Windows.Forms.Label()
            Me.GroupBox5 = New System.Windows.Forms.GroupBox()
            Me.FBL_chkZML = New System.Windows.Forms.CheckBox()
            Me.FBL_XQ2 = New System.Windows.Forms.RadioButton()
            Me.FBL_XQ1 = New System.Windows.Forms.RadioButton()
            Me.Label23 = New System.Windows.Forms.Label()
            Me.Label24 = New System.Windows.Forms.Label()
            Me.FBL_DPI = New System.Windows.Forms.NumericUpDown()
            Me.Label25 = New System.Windows.Forms.Label()
            Me.Label26 = New System.Windows.Forms.Label()
            Me.TabControl1.SuspendLayout()
            Me.SuspendLayout()
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.TabControl1.Controls.Add(Me.TabPage2)
            Me.TabControl1.Controls.Add(Me.TabPage3)
            Me.TabControl1.Controls.Add(Me.TabPage4)
            Me.TabControl1.Controls.Add(Me.TabPage5)
            '
            'TabPage1
            '
            Me.TabPage1.Name = "TabPage1"
            Me.TabPage1.UseVisualStyleBackColor = True
            Me.TZ_GroupBox1.Location = New System.Drawing.Point(8, 8)
            Me.TZ_GroupBox1.Name = "TZ_GroupBox1"
            Me.TZ_GroupBox1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_GroupBox1)
            Me.PrimaryRadio.Location = New System.Drawing.Point(188, 8)
            Me.PrimaryRadio.Name = "PrimaryRadio"
            Me.PrimaryRadio.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.PrimaryRadio)
            Me.SecondaryRadio.Location = New System.Drawing.Point(368, 8)
            Me.SecondaryRadio.Name = "SecondaryRadio"
            Me.SecondaryRadio.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.SecondaryRadio)
            Me.TZ_Button1.Location = New System.Drawing.Point(8, 36)
            Me.TZ_Button1.Name = "TZ_Button1"
            Me.TZ_Button1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_Button1)
            Me.TZ_Button2.Location = New System.Drawing.Point(188, 36)
            Me.TZ_Button2.Name = "TZ_Button2"
            Me.TZ_Button2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_Button2)
            Me.TZ_Button3.Location = New System.Drawing.Point(368, 36)
            Me.TZ_Button3.Name = "TZ_Button3"
            Me.TZ_Button3.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_Button3)
            Me.TZ_txtHeight.Location = New System.Drawing.Point(8, 64)
            Me.TZ_txtHeight.Name = "TZ_txtHeight"
            Me.TZ_txtHeight.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_txtHeight)
            Me.Label2.Location = New System.Drawing.Point(188, 64)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label2)
            Me.Label1.Location = New System.Drawing.Point(368, 64)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label1)
            Me.BlCheckBox.Location = New System.Drawing.Point(8, 92)
            Me.BlCheckBox.Name = "BlCheckBox"
            Me.BlCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.BlCheckBox)
            Me.BlComboBox.Location = New System.Drawing.Point(188, 92)
            Me.BlComboBox.Name = "BlComboBox"
            Me.BlComboBox.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.BlComboBox)
            Me.Label3.Location = New System.Drawing.Point(368, 92)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label3)
            Me.TZ_GroupBox2.Location = New System.Drawing.Point(8, 120)
            Me.TZ_GroupBox2.Name = "TZ_GroupBox2"
            Me.TZ_GroupBox2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_GroupBox2)
            Me.Label4.Location = New System.Drawing.Point(188, 120)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label4)
            Me.FirstCheckBox.Location = New System.Drawing.Point(368, 120)
            Me.FirstCheckBox.Name = "FirstCheckBox"
            Me.FirstCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.FirstCheckBox)
            Me.SecondCheckBox.Location = New System.Drawing.Point(8, 148)
            Me.SecondCheckBox.Name = "SecondCheckBox"
            Me.SecondCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.SecondCheckBox)
            Me.TZ_ProgressBar1.Location = New System.Drawing.Point(188, 148)
            Me.TZ_ProgressBar1.Name = "TZ_ProgressBar1"
            Me.TZ_ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_ProgressBar1)
            Me.Label5.Location = New System.Drawing.Point(368, 148)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label5)
            Me.Label6.Location = New System.Drawing.Point(8, 176)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label6)
            Me.TZ_GroupBox3.Location = New System.Drawing.Point(188, 176)
            Me.TZ_GroupBox3.Name = "TZ_GroupBox3"
            Me.TZ_GroupBox3.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_GroupBox3)
            Me.SecondModeRadio.Location = New System.Drawing.Point(368, 176)
            Me.SecondModeRadio.Name = "SecondModeRadio"
            Me.SecondModeRadio.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.SecondModeRadio)
            Me.FirstModeRadio.Location = New System.Drawing.Point(8, 204)
            Me.FirstModeRadio.Name = "FirstModeRadio"
            Me.FirstModeRadio.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.FirstModeRadio)
            Me.Label7.Location = New System.Drawing.Point(188, 204)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label7)
            Me.TZ_chkZML.Location = New System.Drawing.Point(368, 204)
            Me.TZ_chkZML.Name = "TZ_chkZML"
            Me.TZ_chkZML.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_chkZML)
            Me.RadioOptionThree.Location = New System.Drawing.Point(8, 232)
            Me.RadioOptionThree.Name = "RadioOptionThree"
            Me.RadioOptionThree.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.RadioOptionThree)
            Me.TZ_R3_left.Location = New System.Drawing.Point(188, 232)
            Me.TZ_R3_left.Name = "TZ_R3_left"
            Me.TZ_R3_left.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_R3_left)
            Me.Label16.Location = New System.Drawing.Point(368, 232)
            Me.Label16.Name = "Label16"
            Me.Label16.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label16)
            Me.TZ_R3_down.Location = New System.Drawing.Point(8, 260)
            Me.TZ_R3_down.Name = "TZ_R3_down"
            Me.TZ_R3_down.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_R3_down)
            Me.Label19.Location = New System.Drawing.Point(188, 260)
            Me.Label19.Name = "Label19"
            Me.Label19.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label19)
            Me.UpNumeric.Location = New System.Drawing.Point(368, 260)
            Me.UpNumeric.Name = "UpNumeric"
            Me.UpNumeric.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.UpNumeric)
            Me.Label18.Location = New System.Drawing.Point(8, 288)
            Me.Label18.Name = "Label18"
            Me.Label18.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label18)
            Me.TZ_R3_right.Location = New System.Drawing.Point(188, 288)
            Me.TZ_R3_right.Name = "TZ_R3_right"
            Me.TZ_R3_right.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_R3_right)
            Me.Label17.Location = New System.Drawing.Point(368, 288)
            Me.Label17.Name = "Label17"
            Me.Label17.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.Label17)
            Me.TZ_nHLdX.Location = New System.Drawing.Point(8, 316)
            Me.TZ_nHLdX.Name = "TZ_nHLdX"
            Me.TZ_nHLdX.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_nHLdX)
            Me.TZ_txtWidth.Location = New System.Drawing.Point(188, 316)
            Me.TZ_txtWidth.Name = "TZ_txtWidth"
            Me.TZ_txtWidth.Size = New System.Drawing.Size(170, 23)
            Me.TabPage1.Controls.Add(Me.TZ_txtWidth)
            '
            'TabPage2
            '
            Me.TabPage2.Name = "TabPage2"
            Me.TabPage2.UseVisualStyleBackColor = True
            Me.XZ_GroupBox1.Location = New System.Drawing.Point(8, 8)
            Me.XZ_GroupBox1.Name = "XZ_GroupBox1"
            Me.XZ_GroupBox1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_GroupBox1)
            Me.XZ_GroupBox3.Location = New System.Drawing.Point(188, 8)
            Me.XZ_GroupBox3.Name = "XZ_GroupBox3"
            Me.XZ_GroupBox3.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_GroupBox3)
            Me.XZ_chkZML.Location = New System.Drawing.Point(368, 8)
            Me.XZ_chkZML.Name = "XZ_chkZML"
            Me.XZ_chkZML.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_chkZML)
            Me.XZ_XQ2.Location = New System.Drawing.Point(8, 36)
            Me.XZ_XQ2.Name = "XZ_XQ2"
            Me.XZ_XQ2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_XQ2)
            Me.XZ_XQ1.Location = New System.Drawing.Point(188, 36)
            Me.XZ_XQ1.Name = "XZ_XQ1"
            Me.XZ_XQ1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_XQ1)
            Me.Label11.Location = New System.Drawing.Point(368, 36)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.Label11)
            Me.XZ_Button1.Location = New System.Drawing.Point(8, 64)
            Me.XZ_Button1.Name = "XZ_Button1"
            Me.XZ_Button1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_Button1)
            Me.XZ_Button2.Location = New System.Drawing.Point(188, 64)
            Me.XZ_Button2.Name = "XZ_Button2"
            Me.XZ_Button2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_Button2)
            Me.XZ_Button3.Location = New System.Drawing.Point(368, 64)
            Me.XZ_Button3.Name = "XZ_Button3"
            Me.XZ_Button3.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_Button3)
            Me.XZ_ProgressBar1.Location = New System.Drawing.Point(8, 92)
            Me.XZ_ProgressBar1.Name = "XZ_ProgressBar1"
            Me.XZ_ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_ProgressBar1)
            Me.Label8.Location = New System.Drawing.Point(188, 92)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.Label8)
            Me.XZ_GroupBox2.Location = New System.Drawing.Point(368, 92)
            Me.XZ_GroupBox2.Name = "XZ_GroupBox2"
            Me.XZ_GroupBox2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_GroupBox2)
            Me.XZ_chk2.Location = New System.Drawing.Point(8, 120)
            Me.XZ_chk2.Name = "XZ_chk2"
            Me.XZ_chk2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_chk2)
            Me.XZ_chk1.Location = New System.Drawing.Point(188, 120)
            Me.XZ_chk1.Name = "XZ_chk1"
            Me.XZ_chk1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_chk1)
            Me.XZ_R7.Location = New System.Drawing.Point(368, 120)
            Me.XZ_R7.Name = "XZ_R7"
            Me.XZ_R7.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_R7)
            Me.XZ_R6.Location = New System.Drawing.Point(8, 148)
            Me.XZ_R6.Name = "XZ_R6"
            Me.XZ_R6.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_R6)
            Me.XZ_R3.Location = New System.Drawing.Point(188, 148)
            Me.XZ_R3.Name = "XZ_R3"
            Me.XZ_R3.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_R3)
            Me.XZ_R5.Location = New System.Drawing.Point(368, 148)
            Me.XZ_R5.Name = "XZ_R5"
            Me.XZ_R5.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_R5)
            Me.XZ_R4.Location = New System.Drawing.Point(8, 176)
            Me.XZ_R4.Name = "XZ_R4"
            Me.XZ_R4.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.XZ_R4)
            Me.RadioOptionTwo.Location = New System.Drawing.Point(188, 176)
            Me.RadioOptionTwo.Name = "RadioOptionTwo"
            Me.RadioOptionTwo.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.RadioOptionTwo)
            Me.RadioOptionOne.Location = New System.Drawing.Point(368, 176)
            Me.RadioOptionOne.Name = "RadioOptionOne"
            Me.RadioOptionOne.Size = New System.Drawing.Size(170, 23)
            Me.TabPage2.Controls.Add(Me.RadioOptionOne)
            '
            'TabPage3
            '
            Me.TabPage3.Name = "TabPage3"
            Me.TabPage3.UseVisualStyleBackColor = True
            Me.TM_Button1.Location = New System.Drawing.Point(8, 8)
            Me.TM_Button1.Name = "TM_Button1"
            Me.TM_Button1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.TM_Button1)
            Me.TM_Button2.Location = New System.Drawing.Point(188, 8)
            Me.TM_Button2.Name = "TM_Button2"
            Me.TM_Button2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.TM_Button2)
            Me.TM_Button3.Location = New System.Drawing.Point(368, 8)
            Me.TM_Button3.Name = "TM_Button3"
            Me.TM_Button3.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.TM_Button3)
            Me.GroupBox1.Location = New System.Drawing.Point(8, 36)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.GroupBox1)
            Me.ZmlCheckBox.Location = New System.Drawing.Point(188, 36)
            Me.ZmlCheckBox.Name = "ZmlCheckBox"
            Me.ZmlCheckBox.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.ZmlCheckBox)
            Me.XqRadioTwo.Location = New System.Drawing.Point(368, 36)
            Me.XqRadioTwo.Name = "XqRadioTwo"
            Me.XqRadioTwo.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.XqRadioTwo)
            Me.XqRadioOne.Location = New System.Drawing.Point(8, 64)
            Me.XqRadioOne.Name = "XqRadioOne"
            Me.XqRadioOne.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.XqRadioOne)
            Me.Label9.Location = New System.Drawing.Point(188, 64)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.Label9)
            Me.TM_ProgressBar1.Location = New System.Drawing.Point(368, 64)
            Me.TM_ProgressBar1.Name = "TM_ProgressBar1"
            Me.TM_ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.TM_ProgressBar1)
            Me.Label10.Location = New System.Drawing.Point(8, 92)
            Me.Label10.Name = "Label10"
            Me.Label10.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.Label10)
            Me.Label12.Location = New System.Drawing.Point(188, 92)
            Me.Label12.Name = "Label12"
            Me.Label12.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.Label12)
            Me.TM_alpha.Location = New System.Drawing.Point(368, 92)
            Me.TM_alpha.Name = "TM_alpha"
            Me.TM_alpha.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.TM_alpha)
            Me.Label13.Location = New System.Drawing.Point(8, 120)
            Me.Label13.Name = "Label13"
            Me.Label13.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.Label13)
            Me.Label14.Location = New System.Drawing.Point(188, 120)
            Me.Label14.Name = "Label14"
            Me.Label14.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.Label14)
            Me.Label15.Location = New System.Drawing.Point(368, 120)
            Me.Label15.Name = "Label15"
            Me.Label15.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.Label15)
            Me.TM_checkALL.Location = New System.Drawing.Point(8, 148)
            Me.TM_checkALL.Name = "TM_checkALL"
            Me.TM_checkALL.Size = New System.Drawing.Size(170, 23)
            Me.TabPage3.Controls.Add(Me.TM_checkALL)
            '
            'TabPage4
            '
            Me.TabPage4.Name = "TabPage4"
            Me.TabPage4.UseVisualStyleBackColor = True
            Me.ZH_cbFormat.Location = New System.Drawing.Point(8, 8)
            Me.ZH_cbFormat.Name = "ZH_cbFormat"
            Me.ZH_cbFormat.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.ZH_cbFormat)
            Me.GroupBox2.Location = New System.Drawing.Point(188, 8)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.GroupBox2)
            Me.ZH_chkZML.Location = New System.Drawing.Point(368, 8)
            Me.ZH_chkZML.Name = "ZH_chkZML"
            Me.ZH_chkZML.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.ZH_chkZML)
            Me.ZH_XQ2.Location = New System.Drawing.Point(8, 36)
            Me.ZH_XQ2.Name = "ZH_XQ2"
            Me.ZH_XQ2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.ZH_XQ2)
            Me.ZH_XQ1.Location = New System.Drawing.Point(188, 36)
            Me.ZH_XQ1.Name = "ZH_XQ1"
            Me.ZH_XQ1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.ZH_XQ1)
            Me.Label20.Location = New System.Drawing.Point(368, 36)
            Me.Label20.Name = "Label20"
            Me.Label20.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.Label20)
            Me.ZH_change.Location = New System.Drawing.Point(8, 64)
            Me.ZH_change.Name = "ZH_change"
            Me.ZH_change.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.ZH_change)
            Me.ZH_exit.Location = New System.Drawing.Point(188, 64)
            Me.ZH_exit.Name = "ZH_exit"
            Me.ZH_exit.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.ZH_exit)
            Me.ZH_help.Location = New System.Drawing.Point(368, 64)
            Me.ZH_help.Name = "ZH_help"
            Me.ZH_help.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.ZH_help)
            Me.Label22.Location = New System.Drawing.Point(8, 92)
            Me.Label22.Name = "Label22"
            Me.Label22.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.Label22)
            Me.GroupBox4.Location = New System.Drawing.Point(188, 92)
            Me.GroupBox4.Name = "GroupBox4"
            Me.GroupBox4.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.GroupBox4)
            Me.ZH_ProgressBar1.Location = New System.Drawing.Point(368, 92)
            Me.ZH_ProgressBar1.Name = "ZH_ProgressBar1"
            Me.ZH_ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage4.Controls.Add(Me.ZH_ProgressBar1)
            '
            'TabPage5
            '
            Me.TabPage5.Name = "TabPage5"
            Me.TabPage5.UseVisualStyleBackColor = True
            Me.FBL_change.Location = New System.Drawing.Point(8, 8)
            Me.FBL_change.Name = "FBL_change"
            Me.FBL_change.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.FBL_change)
            Me.FBL_Exit.Location = New System.Drawing.Point(188, 8)
            Me.FBL_Exit.Name = "FBL_Exit"
            Me.FBL_Exit.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.FBL_Exit)
            Me.FBL_help.Location = New System.Drawing.Point(368, 8)
            Me.FBL_help.Name = "FBL_help"
            Me.FBL_help.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.FBL_help)
            Me.FBL_ProgressBar1.Location = New System.Drawing.Point(8, 36)
            Me.FBL_ProgressBar1.Name = "FBL_ProgressBar1"
            Me.FBL_ProgressBar1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.FBL_ProgressBar1)
            Me.GroupBox3.Location = New System.Drawing.Point(188, 36)
            Me.GroupBox3.Name = "GroupBox3"
            Me.GroupBox3.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.GroupBox3)
            Me.Label21.Location = New System.Drawing.Point(368, 36)
            Me.Label21.Name = "Label21"
            Me.Label21.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.Label21)
            Me.GroupBox5.Location = New System.Drawing.Point(8, 64)
            Me.GroupBox5.Name = "GroupBox5"
            Me.GroupBox5.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.GroupBox5)
            Me.FBL_chkZML.Location = New System.Drawing.Point(188, 64)
            Me.FBL_chkZML.Name = "FBL_chkZML"
            Me.FBL_chkZML.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.FBL_chkZML)
            Me.FBL_XQ2.Location = New System.Drawing.Point(368, 64)
            Me.FBL_XQ2.Name = "FBL_XQ2"
            Me.FBL_XQ2.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.FBL_XQ2)
            Me.FBL_XQ1.Location = New System.Drawing.Point(8, 92)
            Me.FBL_XQ1.Name = "FBL_XQ1"
            Me.FBL_XQ1.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.FBL_XQ1)
            Me.Label23.Location = New System.Drawing.Point(188, 92)
            Me.Label23.Name = "Label23"
            Me.Label23.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.Label23)
            Me.Label24.Location = New System.Drawing.Point(368, 92)
            Me.Label24.Name = "Label24"
            Me.Label24.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.Label24)
            Me.FBL_DPI.Location = New System.Drawing.Point(8, 120)
            Me.FBL_DPI.Name = "FBL_DPI"
            Me.FBL_DPI.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.FBL_DPI)
            Me.Label25.Location = New System.Drawing.Point(188, 120)
            Me.Label25.Name = "Label25"
            Me.Label25.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.Label25)
            Me.Label26.Location = New System.Drawing.Point(368, 120)
            Me.Label26.Name = "Label26"
            Me.Label26.Size = New System.Drawing.Size(170, 23)
            Me.TabPage5.Controls.Add(Me.Label26)
            Me.TabControl1.Location = New System.Drawing.Point(8, 8)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(564, 384)
            '
            'ImageFileToolsForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(580, 408)
            Me.Controls.Add(Me.TabControl1)
            Me.Name = "ImageFileToolsForm"
            Me.TabControl1.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
