Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class ExcelReportForm
    ' Controls the code uses but no piece declares, and the accessors and helpers that stand for
    ' plain members of this form.
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    ' The tab control's three pages: all files, folder names (ML) and the file list.
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage

    Public Sub New()
        InitializeComponent()
    End Sub

    ' The layout, which no piece holds: each declared control created and placed plainly, its name as
    ' its text. The page each group stands on follows the Set...Enabled subs that switch them together.
    ' Left unattached, as no declared control fits them: OnLinkClick and OnShortcutClick (a link label and
    ' a shortcut), btn_toMenu_Click (its button), ShowStartupMessage (the input whose value it saves).
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FetchButton = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.XgCheckBox = New System.Windows.Forms.CheckBox()
        Me.XgTextBox = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.FwCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.FwTextBox2 = New System.Windows.Forms.TextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.CjCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CjTextBox2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ALL_Edit = New System.Windows.Forms.Button()
        Me.BT_edit = New System.Windows.Forms.Button()
        Me.BT_exit = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ML_GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CjCheckBox = New System.Windows.Forms.CheckBox()
        Me.CjTextBox = New System.Windows.Forms.TextBox()
        Me.ML_GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MlXgCheckBox = New System.Windows.Forms.CheckBox()
        Me.MlXgTextBox = New System.Windows.Forms.TextBox()
        Me.ML_GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.FwCheckBox = New System.Windows.Forms.CheckBox()
        Me.FwTextBox = New System.Windows.Forms.TextBox()
        Me.ZmlOptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ProgressBar3 = New System.Windows.Forms.ProgressBar()
        Me.ML_edit = New System.Windows.Forms.Button()
        Me.ML_help = New System.Windows.Forms.Button()
        Me.ML_exit = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ML_GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ZmlCheckBox = New System.Windows.Forms.CheckBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ML_GroupBox1.SuspendLayout()
        Me.ML_GroupBox2.SuspendLayout()
        Me.ML_GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ML_GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(544, 344)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Frame1)
        Me.TabPage1.Controls.Add(Me.Frame2)
        Me.TabPage1.Controls.Add(Me.Frame3)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.ProgressBar1)
        Me.TabPage1.Controls.Add(Me.ALL_Edit)
        Me.TabPage1.Controls.Add(Me.BT_edit)
        Me.TabPage1.Controls.Add(Me.BT_exit)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.FetchButton)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(180, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(350, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Label3"
        '
        'FetchButton
        '
        Me.FetchButton.Location = New System.Drawing.Point(10, 46)
        Me.FetchButton.Name = "FetchButton"
        Me.FetchButton.Size = New System.Drawing.Size(100, 26)
        Me.FetchButton.TabIndex = 3
        Me.FetchButton.Text = "FetchButton"
        Me.FetchButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(120, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(390, 20)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Label7"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.XgCheckBox)
        Me.Frame1.Controls.Add(Me.XgTextBox)
        Me.Frame1.Location = New System.Drawing.Point(8, 94)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(170, 80)
        Me.Frame1.TabIndex = 1
        Me.Frame1.Text = "Frame1"
        Me.Frame1.TabStop = False
        '
        'XgCheckBox
        '
        Me.XgCheckBox.Location = New System.Drawing.Point(10, 20)
        Me.XgCheckBox.Name = "XgCheckBox"
        Me.XgCheckBox.Size = New System.Drawing.Size(150, 20)
        Me.XgCheckBox.TabIndex = 0
        Me.XgCheckBox.Text = "XgCheckBox"
        Me.XgCheckBox.UseVisualStyleBackColor = True
        '
        'XgTextBox
        '
        Me.XgTextBox.Location = New System.Drawing.Point(10, 46)
        Me.XgTextBox.Name = "XgTextBox"
        Me.XgTextBox.Size = New System.Drawing.Size(150, 21)
        Me.XgTextBox.TabIndex = 1
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.FwCheckBox2)
        Me.Frame2.Controls.Add(Me.FwTextBox2)
        Me.Frame2.Location = New System.Drawing.Point(184, 94)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(170, 80)
        Me.Frame2.TabIndex = 2
        Me.Frame2.Text = "Frame2"
        Me.Frame2.TabStop = False
        '
        'FwCheckBox2
        '
        Me.FwCheckBox2.Location = New System.Drawing.Point(10, 20)
        Me.FwCheckBox2.Name = "FwCheckBox2"
        Me.FwCheckBox2.Size = New System.Drawing.Size(150, 20)
        Me.FwCheckBox2.TabIndex = 0
        Me.FwCheckBox2.Text = "FwCheckBox2"
        Me.FwCheckBox2.UseVisualStyleBackColor = True
        '
        'FwTextBox2
        '
        Me.FwTextBox2.Location = New System.Drawing.Point(10, 46)
        Me.FwTextBox2.Name = "FwTextBox2"
        Me.FwTextBox2.Size = New System.Drawing.Size(150, 21)
        Me.FwTextBox2.TabIndex = 1
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.CjCheckBox2)
        Me.Frame3.Controls.Add(Me.CjTextBox2)
        Me.Frame3.Location = New System.Drawing.Point(360, 94)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(170, 80)
        Me.Frame3.TabIndex = 3
        Me.Frame3.Text = "Frame3"
        Me.Frame3.TabStop = False
        '
        'CjCheckBox2
        '
        Me.CjCheckBox2.Location = New System.Drawing.Point(10, 20)
        Me.CjCheckBox2.Name = "CjCheckBox2"
        Me.CjCheckBox2.Size = New System.Drawing.Size(150, 20)
        Me.CjCheckBox2.TabIndex = 0
        Me.CjCheckBox2.Text = "CjCheckBox2"
        Me.CjCheckBox2.UseVisualStyleBackColor = True
        '
        'CjTextBox2
        '
        Me.CjTextBox2.Location = New System.Drawing.Point(10, 46)
        Me.CjTextBox2.Name = "CjTextBox2"
        Me.CjTextBox2.Size = New System.Drawing.Size(150, 21)
        Me.CjTextBox2.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(520, 20)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Label6"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 208)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(520, 20)
        Me.ProgressBar1.TabIndex = 5
        Me.ProgressBar1.Visible = False
        '
        'ALL_Edit
        '
        Me.ALL_Edit.Location = New System.Drawing.Point(8, 240)
        Me.ALL_Edit.Name = "ALL_Edit"
        Me.ALL_Edit.Size = New System.Drawing.Size(100, 28)
        Me.ALL_Edit.TabIndex = 6
        Me.ALL_Edit.Text = "ALL_Edit"
        Me.ALL_Edit.UseVisualStyleBackColor = True
        '
        'BT_edit
        '
        Me.BT_edit.Location = New System.Drawing.Point(116, 240)
        Me.BT_edit.Name = "BT_edit"
        Me.BT_edit.Size = New System.Drawing.Size(100, 28)
        Me.BT_edit.TabIndex = 7
        Me.BT_edit.Text = "BT_edit"
        Me.BT_edit.UseVisualStyleBackColor = True
        '
        'BT_exit
        '
        Me.BT_exit.Location = New System.Drawing.Point(224, 240)
        Me.BT_exit.Name = "BT_exit"
        Me.BT_exit.Size = New System.Drawing.Size(100, 28)
        Me.BT_exit.TabIndex = 8
        Me.BT_exit.Text = "BT_exit"
        Me.BT_exit.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ML_GroupBox1)
        Me.TabPage2.Controls.Add(Me.ML_GroupBox2)
        Me.TabPage2.Controls.Add(Me.ML_GroupBox3)
        Me.TabPage2.Controls.Add(Me.ZmlOptionCheckBox)
        Me.TabPage2.Controls.Add(Me.RadioButton1)
        Me.TabPage2.Controls.Add(Me.RadioButton2)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.ProgressBar3)
        Me.TabPage2.Controls.Add(Me.ML_edit)
        Me.TabPage2.Controls.Add(Me.ML_help)
        Me.TabPage2.Controls.Add(Me.ML_exit)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        '
        'ML_GroupBox1
        '
        Me.ML_GroupBox1.Controls.Add(Me.CjCheckBox)
        Me.ML_GroupBox1.Controls.Add(Me.CjTextBox)
        Me.ML_GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.ML_GroupBox1.Name = "ML_GroupBox1"
        Me.ML_GroupBox1.Size = New System.Drawing.Size(170, 80)
        Me.ML_GroupBox1.TabIndex = 0
        Me.ML_GroupBox1.Text = "ML_GroupBox1"
        Me.ML_GroupBox1.TabStop = False
        '
        'CjCheckBox
        '
        Me.CjCheckBox.Location = New System.Drawing.Point(10, 20)
        Me.CjCheckBox.Name = "CjCheckBox"
        Me.CjCheckBox.Size = New System.Drawing.Size(150, 20)
        Me.CjCheckBox.TabIndex = 0
        Me.CjCheckBox.Text = "CjCheckBox"
        Me.CjCheckBox.UseVisualStyleBackColor = True
        '
        'CjTextBox
        '
        Me.CjTextBox.Location = New System.Drawing.Point(10, 46)
        Me.CjTextBox.Name = "CjTextBox"
        Me.CjTextBox.Size = New System.Drawing.Size(150, 21)
        Me.CjTextBox.TabIndex = 1
        '
        'ML_GroupBox2
        '
        Me.ML_GroupBox2.Controls.Add(Me.MlXgCheckBox)
        Me.ML_GroupBox2.Controls.Add(Me.MlXgTextBox)
        Me.ML_GroupBox2.Location = New System.Drawing.Point(184, 8)
        Me.ML_GroupBox2.Name = "ML_GroupBox2"
        Me.ML_GroupBox2.Size = New System.Drawing.Size(170, 80)
        Me.ML_GroupBox2.TabIndex = 1
        Me.ML_GroupBox2.Text = "ML_GroupBox2"
        Me.ML_GroupBox2.TabStop = False
        '
        'MlXgCheckBox
        '
        Me.MlXgCheckBox.Location = New System.Drawing.Point(10, 20)
        Me.MlXgCheckBox.Name = "MlXgCheckBox"
        Me.MlXgCheckBox.Size = New System.Drawing.Size(150, 20)
        Me.MlXgCheckBox.TabIndex = 0
        Me.MlXgCheckBox.Text = "MlXgCheckBox"
        Me.MlXgCheckBox.UseVisualStyleBackColor = True
        '
        'MlXgTextBox
        '
        Me.MlXgTextBox.Location = New System.Drawing.Point(10, 46)
        Me.MlXgTextBox.Name = "MlXgTextBox"
        Me.MlXgTextBox.Size = New System.Drawing.Size(150, 21)
        Me.MlXgTextBox.TabIndex = 1
        '
        'ML_GroupBox3
        '
        Me.ML_GroupBox3.Controls.Add(Me.FwCheckBox)
        Me.ML_GroupBox3.Controls.Add(Me.FwTextBox)
        Me.ML_GroupBox3.Location = New System.Drawing.Point(360, 8)
        Me.ML_GroupBox3.Name = "ML_GroupBox3"
        Me.ML_GroupBox3.Size = New System.Drawing.Size(170, 80)
        Me.ML_GroupBox3.TabIndex = 2
        Me.ML_GroupBox3.Text = "ML_GroupBox3"
        Me.ML_GroupBox3.TabStop = False
        '
        'FwCheckBox
        '
        Me.FwCheckBox.Location = New System.Drawing.Point(10, 20)
        Me.FwCheckBox.Name = "FwCheckBox"
        Me.FwCheckBox.Size = New System.Drawing.Size(150, 20)
        Me.FwCheckBox.TabIndex = 0
        Me.FwCheckBox.Text = "FwCheckBox"
        Me.FwCheckBox.UseVisualStyleBackColor = True
        '
        'FwTextBox
        '
        Me.FwTextBox.Location = New System.Drawing.Point(10, 46)
        Me.FwTextBox.Name = "FwTextBox"
        Me.FwTextBox.Size = New System.Drawing.Size(150, 21)
        Me.FwTextBox.TabIndex = 1
        '
        'ZmlOptionCheckBox
        '
        Me.ZmlOptionCheckBox.Location = New System.Drawing.Point(8, 96)
        Me.ZmlOptionCheckBox.Name = "ZmlOptionCheckBox"
        Me.ZmlOptionCheckBox.Size = New System.Drawing.Size(200, 20)
        Me.ZmlOptionCheckBox.TabIndex = 3
        Me.ZmlOptionCheckBox.Text = "ZmlOptionCheckBox"
        Me.ZmlOptionCheckBox.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(216, 96)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(150, 20)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.TabStop = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(372, 96)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(150, 20)
        Me.RadioButton2.TabIndex = 5
        Me.RadioButton2.Text = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.TabStop = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(520, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Label4"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(520, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Label5"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(520, 20)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Label9"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(520, 20)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Label10"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 212)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(520, 20)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Label11"
        '
        'ProgressBar3
        '
        Me.ProgressBar3.Location = New System.Drawing.Point(8, 238)
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.Size = New System.Drawing.Size(520, 20)
        Me.ProgressBar3.TabIndex = 11
        Me.ProgressBar3.Visible = False
        '
        'ML_edit
        '
        Me.ML_edit.Location = New System.Drawing.Point(8, 268)
        Me.ML_edit.Name = "ML_edit"
        Me.ML_edit.Size = New System.Drawing.Size(100, 28)
        Me.ML_edit.TabIndex = 12
        Me.ML_edit.Text = "ML_edit"
        Me.ML_edit.UseVisualStyleBackColor = True
        '
        'ML_help
        '
        Me.ML_help.Location = New System.Drawing.Point(116, 268)
        Me.ML_help.Name = "ML_help"
        Me.ML_help.Size = New System.Drawing.Size(100, 28)
        Me.ML_help.TabIndex = 13
        Me.ML_help.Text = "ML_help"
        Me.ML_help.UseVisualStyleBackColor = True
        '
        'ML_exit
        '
        Me.ML_exit.Location = New System.Drawing.Point(224, 268)
        Me.ML_exit.Name = "ML_exit"
        Me.ML_exit.Size = New System.Drawing.Size(100, 28)
        Me.ML_exit.TabIndex = 14
        Me.ML_exit.Text = "ML_exit"
        Me.ML_exit.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ML_GroupBox4)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.ProgressBar2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        '
        'ML_GroupBox4
        '
        Me.ML_GroupBox4.Controls.Add(Me.ZmlCheckBox)
        Me.ML_GroupBox4.Controls.Add(Me.Command1)
        Me.ML_GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.ML_GroupBox4.Name = "ML_GroupBox4"
        Me.ML_GroupBox4.Size = New System.Drawing.Size(520, 60)
        Me.ML_GroupBox4.TabIndex = 0
        Me.ML_GroupBox4.Text = "ML_GroupBox4"
        Me.ML_GroupBox4.TabStop = False
        '
        'ZmlCheckBox
        '
        Me.ZmlCheckBox.Location = New System.Drawing.Point(10, 26)
        Me.ZmlCheckBox.Name = "ZmlCheckBox"
        Me.ZmlCheckBox.Size = New System.Drawing.Size(200, 20)
        Me.ZmlCheckBox.TabIndex = 0
        Me.ZmlCheckBox.Text = "ZmlCheckBox"
        Me.ZmlCheckBox.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(410, 20)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(100, 28)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Command1"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(520, 20)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Label8"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(8, 100)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(520, 20)
        Me.ProgressBar2.TabIndex = 2
        Me.ProgressBar2.Visible = False
        '
        'ExcelReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 360)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExcelReportForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExcelReportForm"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ML_GroupBox1.ResumeLayout(False)
        Me.ML_GroupBox1.PerformLayout()
        Me.ML_GroupBox2.ResumeLayout(False)
        Me.ML_GroupBox2.PerformLayout()
        Me.ML_GroupBox3.ResumeLayout(False)
        Me.ML_GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ML_GroupBox4.ResumeLayout(False)
        Me.ML_GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private Shared Function GetFwGroupBox(ByVal f As ExcelReportForm) As GroupBox
        Return f.Frame2
    End Function

    Private Shared Function GetFirstProgressBar(ByVal f As ExcelReportForm) As ProgressBar
        Return f.ProgressBar1
    End Function

    Private Shared Function GetSecondProgressBar(ByVal f As ExcelReportForm) As ProgressBar
        Return f.ProgressBar2
    End Function

    Private Shared Function GetThirdProgressBar(ByVal f As ExcelReportForm) As ProgressBar
        Return f.ProgressBar3
    End Function

    ''' <summary>
    ''' The file-list pane: its group and its run button.
    ''' </summary>
    Private Shared Function GetGroupButton(ByVal f As ExcelReportForm) As GroupBox
        Return f.ML_GroupBox4
    End Function

    Private Shared Function GetEditButton(ByVal f As ExcelReportForm) As Button
        Return f.Command1
    End Function

    Private Shared Function GetMlGroupBox1(ByVal f As ExcelReportForm) As GroupBox
        Return f.ML_GroupBox1
    End Function

    Private Shared Function GetMlGroupBox3(ByVal f As ExcelReportForm) As GroupBox
        Return f.ML_GroupBox3
    End Function

    Private Shared Function GetMlOptionControl(ByVal f As ExcelReportForm) As CheckBox
        Return f.ZmlOptionCheckBox
    End Function

    ''' <summary>
    ''' The file list's "include sub-folders" box.
    ''' </summary>
    Private Shared Function GetZmlButton(ByVal f As ExcelReportForm) As CheckBox
        Return f.ZmlCheckBox
    End Function

    ''' <summary>
    ''' The job's progress, whose value the Shown hint stores.
    ''' </summary>
    Private Shared Function GetInfoControl(ByVal f As ExcelReportForm) As ProgressBar
        Return f.ProgressBar2
    End Function

    Private Shared Sub ApplyTextPair(ByVal key As String, ByVal value As Object)
        AddinGlobals.SaveSetting(key, CStr(value))
    End Sub

    Private Shared Function GetWorkbookCount(ByVal workbooks As Microsoft.Office.Interop.Excel.Workbooks) As Integer
        Return workbooks.Count
    End Function

    Private Shared Sub SetSplitColumn(ByVal window As Microsoft.Office.Interop.Excel.Window, ByVal column As Integer)
        window.SplitColumn = column
    End Sub

    Private Shared Sub SetFreezePanes(ByVal window As Microsoft.Office.Interop.Excel.Window, ByVal value As Boolean)
        window.FreezePanes = value
    End Sub

    Private Shared Sub RunFirstStep()
        AddinGlobals.ReportError()
    End Sub

    Private Shared Sub ShowMySelf(ByVal f As Form)
        f.Show()
    End Sub

    ''' <summary>
    ''' The exit buttons' step: the window closes.
    ''' </summary>
    Private Shared Sub ProcessItem(ByVal f As Form)
        f.Close()
    End Sub
End Class
End Namespace
