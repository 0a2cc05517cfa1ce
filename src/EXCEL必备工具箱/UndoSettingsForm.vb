Namespace EXCEL必备工具箱
Partial Class UndoSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The debugger steps over this method, so breakpoints set inside it are skipped when stepping
    ''' in from the constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub BuildLayout()
        ' ToolTip1 is created with this container, which ties the tooltip's lifetime to the form's
        ' components.
        components = New System.ComponentModel.Container()
        bExit = New System.Windows.Forms.Button()
        Label2 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        List1 = New System.Windows.Forms.ListBox()
        Label3 = New System.Windows.Forms.Label()
        Command1 = New System.Windows.Forms.Button()
        Option2 = New System.Windows.Forms.RadioButton()
        Option1 = New System.Windows.Forms.RadioButton()
        Frame1 = New System.Windows.Forms.GroupBox()
        Frame4 = New System.Windows.Forms.GroupBox()
        CheckZX = New System.Windows.Forms.CheckBox()
        Label9 = New System.Windows.Forms.Label()
        Panel1 = New System.Windows.Forms.Panel()
        cCOL = New System.Windows.Forms.ComboBox()
        Label7 = New System.Windows.Forms.Label()
        LinkLabel1 = New System.Windows.Forms.LinkLabel()
        cHBT = New System.Windows.Forms.CheckBox()
        cROW = New System.Windows.Forms.NumericUpDown()
        Label8 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        cLBT = New System.Windows.Forms.CheckBox()
        Check1 = New System.Windows.Forms.CheckBox()
        Option5 = New System.Windows.Forms.RadioButton()
        Option6 = New System.Windows.Forms.RadioButton()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Frame3 = New System.Windows.Forms.GroupBox()
        LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Option4 = New System.Windows.Forms.RadioButton()
        Option3 = New System.Windows.Forms.RadioButton()
        Button1 = New System.Windows.Forms.Button()
        ' Layout is suspended on every container before properties are set. Without this, each
        ' Location or Size assignment would trigger a relayout of a half-built tree.
        Frame1.SuspendLayout()
        Frame4.SuspendLayout()
        Panel1.SuspendLayout()
        ' BeginInit lets cROW take Minimum, Maximum and Value in any order without clamping in
        ' between. It must be paired with the EndInit near the end of this method.
        CType(cROW, System.ComponentModel.ISupportInitialize).BeginInit()
        Frame3.SuspendLayout()
        SuspendLayout()
        ' 
        ' bExit
        ' 
        bExit.BackColor = System.Drawing.SystemColors.Control
        bExit.Cursor = System.Windows.Forms.Cursors.Default
        ' With DialogResult Cancel, a click closes a modal ShowDialog and returns Cancel. Any
        ' Click handler still runs before the form closes.
        bExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        bExit.ForeColor = System.Drawing.SystemColors.ControlText
        ' The three bottom buttons share y 784 and height 60, so they end at 844, inside the
        ' 854-high client area.
        bExit.Location = New System.Drawing.Point(708, 784)
        bExit.Margin = New System.Windows.Forms.Padding(4)
        bExit.Name = "bExit"
        bExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        bExit.Size = New System.Drawing.Size(168, 60)
        bExit.TabIndex = 12
        bExit.Text = "退出(不再再建一个新的工具系统)"
        bExit.UseVisualStyleBackColor = False
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = System.Drawing.SystemColors.Control
        Label2.Cursor = System.Windows.Forms.Cursors.Default
        Label2.Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Label2.Location = New System.Drawing.Point(14, 380)
        Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        ' AutoSize is True, so the size comes from the text and font. This 970x24 is overwritten
        ' at layout.
        Label2.Size = New System.Drawing.Size(970, 24)
        Label2.TabIndex = 14
        Label2.Text = "  不生成任何菜单:"
        ' 
        ' Label1
        ' 
        Label1.BackColor = System.Drawing.SystemColors.Control
        Label1.Cursor = System.Windows.Forms.Cursors.Default
        Label1.Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Label1.ForeColor = System.Drawing.Color.Blue
        Label1.Location = New System.Drawing.Point(236, 86)
        Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        ' AutoSize is off here, so the long text wraps inside a fixed 706x56 box. Anything that
        ' does not fit is clipped rather than growing the label.
        Label1.Size = New System.Drawing.Size(706, 56)
        Label1.TabIndex = 4
        Label1.Text = "说明：生成一个专门的HleBox XEB .SO. 控制菜单系统，与原来的工具系统各自独立，可同时并行使用，以避免冲突。互不影响的控制菜单以及工具系统系统可节省摸索学习时间，本系统迎接最先感受到压力生活的人。"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.BackColor = System.Drawing.SystemColors.Control
        Label4.Cursor = System.Windows.Forms.Cursors.Default
        Label4.Font = New System.Drawing.Font(CStr(GetResourceString(5902)), 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Label4.ForeColor = System.Drawing.Color.Blue
        Label4.Location = New System.Drawing.Point(236, 38)
        Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label4.Name = "Label4"
        Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label4.Size = New System.Drawing.Size(682, 24)
        Label4.TabIndex = 3
        Label4.Text = "对应工作表名"
        ' 
        ' List1
        ' 
        List1.BackColor = System.Drawing.SystemColors.Window
        List1.Cursor = System.Windows.Forms.Cursors.Default
        ' This uses the same resource entry, 5902, for the family name as the labels, but reads it
        ' through a different call. Both must keep yielding the same font name for the list to
        ' match the labels.
        List1.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        List1.ForeColor = System.Drawing.SystemColors.WindowText
        List1.ItemHeight = 24
        List1.Location = New System.Drawing.Point(4, 74)
        List1.Margin = New System.Windows.Forms.Padding(4)
        List1.Name = "List1"
        List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        List1.Size = New System.Drawing.Size(956, 220)
        List1.TabIndex = 8
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.BackColor = System.Drawing.SystemColors.Control
        Label3.Cursor = System.Windows.Forms.Cursors.Default
        Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Label3.Location = New System.Drawing.Point(36, 38)
        Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label3.Size = New System.Drawing.Size(226, 24)
        Label3.TabIndex = 7
        Label3.Text = "(角色图标于文件图标经常类似)"
        ' 
        ' Command1
        ' 
        Command1.BackColor = System.Drawing.SystemColors.Control
        Command1.Cursor = System.Windows.Forms.Cursors.Default
        Command1.ForeColor = System.Drawing.SystemColors.ControlText
        ' No DialogResult is set, so this button never closes the dialog by itself. Its effect
        ' depends entirely on its Click handler.
        Command1.Location = New System.Drawing.Point(108, 784)
        Command1.Margin = New System.Windows.Forms.Padding(4)
        Command1.Name = "Command1"
        Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Command1.Size = New System.Drawing.Size(168, 60)
        Command1.TabIndex = 11
        Command1.Text = ResourceStrings.StringTable.GetString(8620)
        Command1.UseVisualStyleBackColor = False
        ' 
        ' Option2
        ' 
        Option2.AutoSize = True
        Option2.BackColor = System.Drawing.SystemColors.Control
        ' Radio buttons are exclusive only within their parent container. Option2 is the default
        ' of the Frame1 pair, Option1/Option2.
        Option2.Checked = True
        Option2.Cursor = System.Windows.Forms.Cursors.Default
        Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Option2.Location = New System.Drawing.Point(446, 306)
        Option2.Margin = New System.Windows.Forms.Padding(4)
        Option2.Name = "Option2"
        Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option2.Size = New System.Drawing.Size(209, 28)
        Option2.TabIndex = 22
        Option2.TabStop = True
        Option2.Text = "直接生成一个总菜单"
        Option2.UseVisualStyleBackColor = False
        ' 
        ' Option1
        ' 
        Option1.AutoSize = True
        Option1.BackColor = System.Drawing.SystemColors.Control
        Option1.Cursor = System.Windows.Forms.Cursors.Default
        Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Option1.Location = New System.Drawing.Point(52, 306)
        Option1.Margin = New System.Windows.Forms.Padding(4)
        Option1.Name = "Option1"
        Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option1.Size = New System.Drawing.Size(209, 28)
        Option1.TabIndex = 21
        Option1.TabStop = True
        Option1.Text = "模式1：用新菜单方式"
        Option1.UseVisualStyleBackColor = False
        ' 
        ' Frame1
        ' 
        Frame1.BackColor = System.Drawing.SystemColors.Control
        ' Moving a radio button to another container moves it into that container's exclusive
        ' group.
        Frame1.Controls.Add(Option2)
        Frame1.Controls.Add(List1)
        Frame1.Controls.Add(Option1)
        Frame1.Controls.Add(Label3)
        Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        ' The frames stack vertically without overlap. Frame3 spans y 2–172, Frame4 180–364,
        ' Label2 starts at 380, and Frame1 spans 420–770. Changing any height means shifting
        ' everything below it.
        Frame1.Location = New System.Drawing.Point(10, 420)
        Frame1.Margin = New System.Windows.Forms.Padding(4)
        Frame1.Name = "Frame1"
        Frame1.Padding = New System.Windows.Forms.Padding(0)
        Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame1.Size = New System.Drawing.Size(974, 350)
        Frame1.TabIndex = 15
        Frame1.TabStop = False
        Frame1.Text = CStr(GetResourceString(628498))
        ' 
        ' Frame4
        ' 
        Frame4.BackColor = System.Drawing.SystemColors.Control
        Frame4.Controls.Add(CheckZX)
        Frame4.Controls.Add(Label9)
        Frame4.Controls.Add(Panel1)
        Frame4.Controls.Add(Check1)
        Frame4.Controls.Add(Option5)
        Frame4.Controls.Add(Option6)
        Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Frame4.Location = New System.Drawing.Point(4, 180)
        Frame4.Margin = New System.Windows.Forms.Padding(4)
        Frame4.Name = "Frame4"
        Frame4.Padding = New System.Windows.Forms.Padding(0)
        Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame4.Size = New System.Drawing.Size(980, 184)
        Frame4.TabIndex = 16
        Frame4.TabStop = False
        Frame4.Text = "3、控制台启动  取消 原框架："
        ' 
        ' CheckZX
        ' 
        CheckZX.AutoSize = True
        CheckZX.Location = New System.Drawing.Point(634, 78)
        CheckZX.Name = "CheckZX"
        CheckZX.Size = New System.Drawing.Size(138, 28)
        CheckZX.TabIndex = 23
        CheckZX.Text = "复制的新工作表中，仅保留转置公式。"
        CheckZX.UseVisualStyleBackColor = True
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.SystemColors.Control
        Label9.Cursor = System.Windows.Forms.Cursors.Default
        Label9.ForeColor = System.Drawing.SystemColors.HotTrack
        Label9.Location = New System.Drawing.Point(282, 42)
        Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label9.Name = "Label9"
        Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label9.Size = New System.Drawing.Size(574, 24)
        Label9.TabIndex = 22
        Label9.Text = "其中6-16-4-9-2-18-10.是改变、关闭或移调位置过的菜单，第5个控制最大，删除所有控制菜单:"
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(cCOL)
        Panel1.Controls.Add(Label7)
        Panel1.Controls.Add(LinkLabel1)
        Panel1.Controls.Add(cHBT)
        Panel1.Controls.Add(cROW)
        Panel1.Controls.Add(Label8)
        Panel1.Controls.Add(Label5)
        Panel1.Controls.Add(Label6)
        Panel1.Controls.Add(cLBT)
        Panel1.Location = New System.Drawing.Point(46, 116)
        Panel1.Margin = New System.Windows.Forms.Padding(6)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(928, 56)
        Panel1.TabIndex = 21
        ' Panel1 starts hidden. Its children cannot be seen or focused until it is shown, whatever
        ' their own Visible values are.
        Panel1.Visible = False
        ' 
        ' cCOL
        ' 
        cCOL.Cursor = System.Windows.Forms.Cursors.Default
        ' DropDownList allows only listed items and no typed text. With no items filled in,
        ' SelectedIndex stays -1.
        cCOL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ' cCOL and cROW start disabled even inside the hidden panel. Showing Panel1 alone does not
        ' make them usable.
        cCOL.Enabled = False
        cCOL.FormattingEnabled = True
        cCOL.Location = New System.Drawing.Point(272, 8)
        cCOL.Margin = New System.Windows.Forms.Padding(6)
        cCOL.MaxDropDownItems = 12
        cCOL.Name = "cCOL"
        cCOL.Size = New System.Drawing.Size(96, 32)
        cCOL.TabIndex = 27
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.BackColor = System.Drawing.SystemColors.Control
        Label7.Cursor = System.Windows.Forms.Cursors.Default
        Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Label7.Location = New System.Drawing.Point(188, 16)
        Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label7.Name = "Label7"
        Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label7.Size = New System.Drawing.Size(82, 24)
        Label7.TabIndex = 29
        Label7.Text = CStr(GetResourceString(628616))
        ' 
        ' LinkLabel1
        ' 
        LinkLabel1.AutoSize = True
        LinkLabel1.Location = New System.Drawing.Point(860, 18)
        LinkLabel1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        LinkLabel1.Name = "LinkLabel1"
        LinkLabel1.Size = New System.Drawing.Size(58, 24)
        LinkLabel1.TabIndex = 33
        LinkLabel1.TabStop = True
        LinkLabel1.Text = "直接生成控制面板"
        ' 
        ' cHBT
        ' 
        cHBT.AutoSize = True
        cHBT.Location = New System.Drawing.Point(12, 14)
        cHBT.Margin = New System.Windows.Forms.Padding(6)
        cHBT.Name = "cHBT"
        cHBT.Size = New System.Drawing.Size(186, 28)
        cHBT.TabIndex = 21
        cHBT.Text = "生成标题"
        cHBT.UseVisualStyleBackColor = True
        ' 
        ' cROW
        ' 
        cROW.Enabled = False
        cROW.Location = New System.Drawing.Point(686, 8)
        cROW.Margin = New System.Windows.Forms.Padding(6)
        ' The Decimal array is {low, mid, high, flags}. {1048576, 0, 0, 0} is the whole number
        ' 1048576 with scale 0.
        cROW.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        cROW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        cROW.Name = "cROW"
        cROW.Size = New System.Drawing.Size(140, 35)
        cROW.TabIndex = 24
        cROW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ' Value must lie between Minimum and Maximum once EndInit runs, or the control throws.
        ' Keep it at or above 1 if either bound changes.
        cROW.Value = New Decimal(New Integer() {1, 0, 0, 0})
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.BackColor = System.Drawing.SystemColors.Control
        Label8.Cursor = System.Windows.Forms.Cursors.Default
        Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Label8.Location = New System.Drawing.Point(828, 16)
        Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label8.Name = "Label8"
        Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label8.Size = New System.Drawing.Size(34, 24)
        Label8.TabIndex = 32
        Label8.Text = "打盹"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.BackColor = System.Drawing.SystemColors.Control
        Label5.Cursor = System.Windows.Forms.Cursors.Default
        Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Label5.Location = New System.Drawing.Point(374, 16)
        Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label5.Name = "Label5"
        Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label5.Size = New System.Drawing.Size(34, 24)
        Label5.TabIndex = 28
        Label5.Text = "可行性"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.SystemColors.Control
        Label6.Cursor = System.Windows.Forms.Cursors.Default
        Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Label6.Location = New System.Drawing.Point(604, 16)
        Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label6.Name = "Label6"
        Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label6.Size = New System.Drawing.Size(82, 24)
        Label6.TabIndex = 31
        Label6.Text = CStr(GetResourceString(628616))
        ' 
        ' cLBT
        ' 
        cLBT.AutoSize = True
        cLBT.Location = New System.Drawing.Point(426, 12)
        cLBT.Margin = New System.Windows.Forms.Padding(6)
        cLBT.Name = "cLBT"
        cLBT.Size = New System.Drawing.Size(186, 28)
        cLBT.TabIndex = 30
        cLBT.Text = "生成列表框 >>"
        cLBT.UseVisualStyleBackColor = True
        ' 
        ' Check1
        ' 
        Check1.AutoSize = True
        Check1.BackColor = System.Drawing.SystemColors.Control
        ' Check1 is hidden but starts checked. Code reading it sees Checked = True even though the
        ' user can never change it while it stays hidden.
        Check1.Checked = True
        Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Check1.Cursor = System.Windows.Forms.Cursors.Default
        Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Check1.Location = New System.Drawing.Point(286, 78)
        Check1.Margin = New System.Windows.Forms.Padding(4)
        Check1.Name = "Check1"
        Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Check1.Size = New System.Drawing.Size(258, 28)
        Check1.TabIndex = 18
        Check1.Text = "本行是自定义项目区，可任一修改名称"
        Check1.UseVisualStyleBackColor = False
        Check1.Visible = False
        ' 
        ' Option5
        ' 
        Option5.AutoSize = True
        Option5.BackColor = System.Drawing.SystemColors.Control
        ' This is the default of the Frame4 pair, Option5/Option6.
        Option5.Checked = True
        Option5.Cursor = System.Windows.Forms.Cursors.Default
        Option5.ForeColor = System.Drawing.SystemColors.ControlText
        Option5.Location = New System.Drawing.Point(18, 36)
        Option5.Margin = New System.Windows.Forms.Padding(4)
        Option5.Name = "Option5"
        Option5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option5.Size = New System.Drawing.Size(209, 28)
        Option5.TabIndex = 20
        Option5.TabStop = True
        Option5.Text = "模式5： 生成一个控制菜单"
        Option5.UseVisualStyleBackColor = False
        ' 
        ' Option6
        ' 
        Option6.AutoSize = True
        Option6.BackColor = System.Drawing.SystemColors.Control
        Option6.Cursor = System.Windows.Forms.Cursors.Default
        Option6.ForeColor = System.Drawing.SystemColors.ControlText
        Option6.Location = New System.Drawing.Point(16, 76)
        Option6.Margin = New System.Windows.Forms.Padding(4)
        Option6.Name = "Option6"
        Option6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option6.Size = New System.Drawing.Size(221, 28)
        Option6.TabIndex = 19
        Option6.TabStop = True
        Option6.Text = "模式6 ：省略 不再生成新的工具"
        Option6.UseVisualStyleBackColor = False
        ' 
        ' Frame3
        ' 
        Frame3.BackColor = System.Drawing.SystemColors.Control
        Frame3.Controls.Add(LinkLabel2)
        Frame3.Controls.Add(Label1)
        Frame3.Controls.Add(Option4)
        Frame3.Controls.Add(Label4)
        Frame3.Controls.Add(Option3)
        Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Frame3.Location = New System.Drawing.Point(10, 2)
        Frame3.Margin = New System.Windows.Forms.Padding(4)
        Frame3.Name = "Frame3"
        Frame3.Padding = New System.Windows.Forms.Padding(0)
        Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame3.Size = New System.Drawing.Size(974, 170)
        Frame3.TabIndex = 13
        Frame3.TabStop = False
        Frame3.Text = "9、被取消项:   一律不再重建控制菜单。"
        ' 
        ' LinkLabel2
        ' 
        LinkLabel2.AutoSize = True
        LinkLabel2.Location = New System.Drawing.Point(624, 118)
        LinkLabel2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        LinkLabel2.Name = "LinkLabel2"
        LinkLabel2.Size = New System.Drawing.Size(202, 24)
        LinkLabel2.TabIndex = 17
        LinkLabel2.TabStop = True
        LinkLabel2.Text = "关于图标问题"
        ' 
        ' Option4
        ' 
        Option4.AutoSize = True
        Option4.BackColor = System.Drawing.SystemColors.Control
        Option4.Cursor = System.Windows.Forms.Cursors.Default
        Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Option4.Location = New System.Drawing.Point(10, 92)
        Option4.Margin = New System.Windows.Forms.Padding(4)
        Option4.Name = "Option4"
        Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option4.Size = New System.Drawing.Size(185, 28)
        Option4.TabIndex = 15
        Option4.TabStop = True
        Option4.Text = ResourceStrings.StringTable.GetString(628498)
        Option4.UseVisualStyleBackColor = False
        ' 
        ' Option3
        ' 
        Option3.AutoSize = True
        Option3.BackColor = System.Drawing.SystemColors.Control
        ' This is the default of the Frame3 pair, Option3/Option4. Each frame always has exactly
        ' one of its pair selected at start.
        Option3.Checked = True
        Option3.Cursor = System.Windows.Forms.Cursors.Default
        Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Option3.Location = New System.Drawing.Point(8, 34)
        Option3.Margin = New System.Windows.Forms.Padding(4)
        Option3.Name = "Option3"
        Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Option3.Size = New System.Drawing.Size(185, 28)
        Option3.TabIndex = 16
        Option3.TabStop = True
        Option3.Text = "模式3：直接产生一个新菜单"
        Option3.UseVisualStyleBackColor = False
        ' 
        ' Button1
        ' 
        Button1.BackColor = System.Drawing.SystemColors.Control
        Button1.Cursor = System.Windows.Forms.Cursors.Default
        ' Like bExit, this button closes a modal ShowDialog with Cancel. The returned DialogResult
        ' is the same for both buttons.
        Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Button1.Location = New System.Drawing.Point(334, 784)
        Button1.Margin = New System.Windows.Forms.Padding(4)
        Button1.Name = "Button1"
        Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button1.Size = New System.Drawing.Size(168, 60)
        Button1.TabIndex = 17
        Button1.Text = "在本机上再建一个工具系统"
        Button1.UseVisualStyleBackColor = False
        ' 
        ' UndoSettingsForm
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(12.0F, 24.0F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' Pressing Esc clicks bExit, which closes the dialog with Cancel.
        CancelButton = bExit
        ClientSize = New System.Drawing.Size(992, 854)
        ' Controls added first sit on top in z-order. Button1 is drawn above the other top-level
        ' controls where they overlap.
        Controls.Add(Button1)
        Controls.Add(bExit)
        Controls.Add(Label2)
        Controls.Add(Command1)
        Controls.Add(Frame1)
        Controls.Add(Frame4)
        Controls.Add(Frame3)
        Cursor = System.Windows.Forms.Cursors.Default
        Margin = New System.Windows.Forms.Padding(6)
        MaximizeBox = False
        MinimizeBox = False
        Name = "ToolboxForm3"
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "生成一个Excel新控制台"
        ' Each container resumes without an immediate layout, then PerformLayout applies the
        ' pending layout once. Children are finished before the form so their sizes are final when
        ' the form lays out.
        Frame1.ResumeLayout(False)
        Frame1.PerformLayout()
        Frame4.ResumeLayout(False)
        Frame4.PerformLayout()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        ' This closes the BeginInit on cROW. Range checks on Value apply from here on.
        CType(cROW, System.ComponentModel.ISupportInitialize).EndInit()
        Frame3.ResumeLayout(False)
        Frame3.PerformLayout()
        ' The form resumes last so it lays out against its children's settled sizes.
        ResumeLayout(False)
        PerformLayout()
    End Sub
End Class
End Namespace
