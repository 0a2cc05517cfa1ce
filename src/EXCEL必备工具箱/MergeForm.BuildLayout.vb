' Builds the complete control tree of a dialog with two tab pages, 常规合并 and 拼合式合并, each holding
' its own option groups, check boxes and command buttons. BuildLayout first constructs every
' control, then suspends layout on each container and defers initialisation of the two numeric
' boxes. It then assigns positions, sizes, defaults and captions and attaches children to parents,
' and finally resumes layout on the containers before the form itself. Every Name, Text and
' tooltip string is fetched by numeric key from ResourceStrings.StringTable.GetString or
' GetResourceText, so the captions shown depend entirely on those lookups. The radio buttons fall
' into three independent groups by parent container, and several options on the two tabs reuse the
' same caption keys.
Namespace EXCEL必备工具箱
Partial Class MergeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DebuggerStepThrough tells the debugger to step over BuildLayout rather than into it, so
    ''' stepping through the form's construction does not descend into this long run of property
    ''' assignments.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub BuildLayout()
        ' _components is handed to the ToolTip constructor below; a component built with a
        ' container adds itself to it, so disposing _components also disposes ToolTip1. It
        ' therefore has to exist before ToolTip1 is created.
        Me._components = New System.ComponentModel.Container()
        ' Every control is constructed before any property is set, because later steps such as
        ' Frame2.Controls.Add(Option5) or ToolTip1.SetToolTip(PH_BCSZ, ...) refer to controls that
        ' must already exist regardless of the order in which their blocks appear.
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option6 = New System.Windows.Forms.RadioButton()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.HeaderMergeCheck = New System.Windows.Forms.CheckBox()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.VScroll1 = New System.Windows.Forms.VScrollBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        ' Only the tooltip receives the container; the visible controls are owned through their
        ' parents' Controls collections instead and go away with the form.
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.PH_BCSZ = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.常规合并 = New System.Windows.Forms.TabPage()
        Me.CqgsCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.CzmlCheckBox = New System.Windows.Forms.CheckBox()
        Me.CwjjCheckBox = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.拼合式合并 = New System.Windows.Forms.TabPage()
        Me.PH_LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.PH_QXSX = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PH_FW2combo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PH_N2 = New System.Windows.Forms.NumericUpDown()
        Me.PH_N1 = New System.Windows.Forms.NumericUpDown()
        Me.PH_FW2 = New System.Windows.Forms.RadioButton()
        Me.PH_FW1 = New System.Windows.Forms.RadioButton()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PH_Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Fw2StatusLabel = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PH_LinkLabel = New System.Windows.Forms.LinkLabel()
        Me.PH_Czml = New System.Windows.Forms.CheckBox()
        Me.PH_cWJJ = New System.Windows.Forms.CheckBox()
        Me.PH_Check5 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.执行追加合并 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PH_Check4 = New System.Windows.Forms.CheckBox()
        Me.PH_CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.PH_LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.PlaceholderQzfzCheck = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PH_Noformat = New System.Windows.Forms.CheckBox()
        Me.PH_NoFormula = New System.Windows.Forms.CheckBox()
        Me.PH_AllStyle = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        ' Layout is suspended on every container that receives children, so the many Location,
        ' Size and Controls.Add assignments below do not each trigger a layout pass; each
        ' SuspendLayout here is matched by a ResumeLayout near the end of the method.
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.常规合并.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.拼合式合并.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        ' BeginInit on the two NumericUpDown controls defers checking Value against Minimum and
        ' Maximum until EndInit, so the order in which those three properties are assigned below
        ' cannot raise an out-of-range error part-way through.
        CType(Me.PH_N2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PH_N1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        ' The form itself is suspended last and, at the end, resumed last, after all of its nested
        ' containers.
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        ' Option5 and Option6 share Frame2 as their parent, which makes them one radio group:
        ' checking one clears the other without touching Option1 to Option4 in Frame1 or PH_FW1
        ' and PH_FW2 in GroupBox1.
        Me.Frame2.Controls.Add(Me.Option5)
        Me.Frame2.Controls.Add(Me.Option6)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        ' Frame2 sits below GroupBox6 on the 常规合并 page: GroupBox6 ends at y = 356 + 80 = 436 and
        ' Frame2 starts at 460, leaving a 24-pixel gap; Frame2 ends at 460 + 86 = 546, above
        ' CheckBox1 and CqgsCheckBox at y = 564.
        Me.Frame2.Location = New System.Drawing.Point(4, 460)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        ' Names come from the string table rather than literals; the field Me.Frame2 holds the
        ' control whatever its Name is, but anything that searches controls by Name, such as
        ' Controls.Find, sees only the looked-up value.
        Me.Frame2.Name = ResourceStrings.StringTable.GetString(10976)
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(968, 86)
        Me.Frame2.TabIndex = 7
        Me.Frame2.TabStop = False
        ' GetResourceText is wrapped in CStr because Text needs a String, while the
        ' StringTable.GetString calls elsewhere are assigned without conversion; both routes are
        ' mixed freely across this method.
        Me.Frame2.Text = CStr(GetResourceText(659556))
        '
        'Option5
        '
        Me.Option5.AutoSize = True
        Me.Option5.BackColor = System.Drawing.SystemColors.Control
        ' Option5 starts checked, so Frame2's group has a selection before the user touches it;
        ' Option6 starts cleared.
        Me.Option5.Checked = True
        Me.Option5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option5.Location = New System.Drawing.Point(84, 42)
        Me.Option5.Margin = New System.Windows.Forms.Padding(4)
        Me.Option5.Name = CStr(GetResourceText(10670))
        Me.Option5.RightToLeft = System.Windows.Forms.RightToLeft.No
        ' With AutoSize True the stored Size is only a starting value: layout recomputes it from
        ' the looked-up caption, so the real width of Option5 and of the other AutoSize controls
        ' depends on the text returned.
        Me.Option5.Size = New System.Drawing.Size(137, 28)
        Me.Option5.TabIndex = 17
        Me.Option5.TabStop = True
        Me.Option5.Text = CStr(GetResourceText(659586))
        Me.Option5.UseVisualStyleBackColor = False
        '
        'Option6
        '
        Me.Option6.AutoSize = True
        Me.Option6.BackColor = System.Drawing.SystemColors.Control
        Me.Option6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option6.Location = New System.Drawing.Point(358, 40)
        Me.Option6.Margin = New System.Windows.Forms.Padding(4)
        Me.Option6.Name = CStr(GetResourceText(10634))
        Me.Option6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option6.Size = New System.Drawing.Size(137, 28)
        Me.Option6.TabIndex = 16
        Me.Option6.TabStop = True
        Me.Option6.Text = CStr(GetResourceText(659598))
        Me.Option6.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        ' With DialogResult set to Cancel, clicking Command2 on a form shown with ShowDialog sets
        ' the form's DialogResult and closes it without needing a click handler; the form also
        ' names Command2 as its CancelButton, so Esc does the same.
        Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        ' The three bottom buttons of 常规合并 line up at y = 612 with equal size 164 x 54: Command1
        ' at x = 34, Button1 at 400 and Command2 at 712; their bottom edge at 612 + 54 = 666 stays
        ' inside the page height of 683.
        Me.Command2.Location = New System.Drawing.Point(712, 612)
        Me.Command2.Margin = New System.Windows.Forms.Padding(4)
        Me.Command2.Name = ResourceStrings.StringTable.GetString(87060)
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(164, 54)
        Me.Command2.TabIndex = 6
        Me.Command2.Text = ResourceStrings.StringTable.GetString(86376)
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        ' Command1 has no DialogResult, so clicking it leaves the form open; it shares its caption
        ' key with 执行追加合并 on the second tab.
        Me.Command1.Location = New System.Drawing.Point(34, 612)
        Me.Command1.Margin = New System.Windows.Forms.Padding(4)
        Me.Command1.Name = ResourceStrings.StringTable.GetString(87080)
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(164, 54)
        Me.Command1.TabIndex = 5
        Me.Command1.Text = ResourceStrings.StringTable.GetString(8620)
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        ' Frame1 holds eleven children; Option1 to Option4 form one radio group here, while Text1
        ' and VScroll1 are placed side by side as an entry box with its scroll arrows. Controls
        ' added earlier are drawn above later ones wherever they overlap.
        Me.Frame1.Controls.Add(Me.HeaderMergeCheck)
        Me.Frame1.Controls.Add(Me.Option4)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.Option3)
        Me.Frame1.Controls.Add(Me.VScroll1)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        ' Frame1 spans y = 54 to 54 + 284 = 338 on its page, just below Label2 and above
        ' GroupBox6, which starts at y = 356.
        Me.Frame1.Location = New System.Drawing.Point(4, 54)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = ResourceStrings.StringTable.GetString(10698)
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(970, 284)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = CStr(GetResourceText(659610))
        '
        'HeaderMergeCheck
        '
        Me.HeaderMergeCheck.AutoSize = True
        Me.HeaderMergeCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderMergeCheck.Location = New System.Drawing.Point(368, 182)
        Me.HeaderMergeCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.HeaderMergeCheck.Name = CStr(GetResourceText(15256))
        Me.HeaderMergeCheck.Size = New System.Drawing.Size(138, 28)
        Me.HeaderMergeCheck.TabIndex = 29
        Me.HeaderMergeCheck.Text = ResourceStrings.StringTable.GetString(265790)
        ' The tooltip is attached although HeaderMergeCheck starts hidden; it can only appear once
        ' the check box is made visible.
        Me.ToolTip1.SetToolTip(Me.HeaderMergeCheck, ResourceStrings.StringTable.GetString(265802))
        Me.HeaderMergeCheck.UseVisualStyleBackColor = True
        ' HeaderMergeCheck starts hidden, as do Text2, Check1 and Check2 in this frame, so on
        ' first display Frame1 shows only the four options, Text1, VScroll1 and Label1.
        Me.HeaderMergeCheck.Visible = False
        '
        'Option4
        '
        Me.Option4.AutoSize = True
        Me.Option4.BackColor = System.Drawing.SystemColors.Control
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(14, 236)
        Me.Option4.Margin = New System.Windows.Forms.Padding(4)
        Me.Option4.Name = ResourceStrings.StringTable.GetString(10948)
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(425, 28)
        Me.Option4.TabIndex = 30
        Me.Option4.TabStop = True
        Me.Option4.Text = ResourceStrings.StringTable.GetString(659624)
        Me.Option4.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        ' Text1 spans x = 302 to 302 + 52 = 354 while VScroll1 starts at x = 350, so the scroll
        ' bar sits flush against the right side of the box.
        Me.Text1.Location = New System.Drawing.Point(302, 76)
        Me.Text1.Margin = New System.Windows.Forms.Padding(4)
        ' For a TextBox, MaxLength 0 lifts the character limit rather than allowing zero
        ' characters.
        Me.Text1.MaxLength = 0
        Me.Text1.Name = ResourceStrings.StringTable.GetString(95546)
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(52, 35)
        Me.Text1.TabIndex = 21
        Me.Text1.Text = ResourceStrings.StringTable.GetString(64858)
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(14, 80)
        Me.Option2.Margin = New System.Windows.Forms.Padding(4)
        Me.Option2.Name = ResourceStrings.StringTable.GetString(10778)
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(281, 28)
        Me.Option2.TabIndex = 27
        Me.Option2.TabStop = True
        Me.Option2.Text = ResourceStrings.StringTable.GetString(659660)
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        ' Option1 is the default of Frame1's group; Option2 to Option4 start cleared, and because
        ' all four share Frame1, checking any of them clears the rest.
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(14, 38)
        Me.Option1.Margin = New System.Windows.Forms.Padding(4)
        Me.Option1.Name = ResourceStrings.StringTable.GetString(10744)
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(413, 28)
        Me.Option1.TabIndex = 28
        Me.Option1.TabStop = True
        Me.Option1.Text = CStr(GetResourceText(659684))
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(14, 132)
        Me.Option3.Margin = New System.Windows.Forms.Padding(4)
        Me.Option3.Name = CStr(GetResourceText(10930))
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(449, 28)
        Me.Option3.TabIndex = 26
        Me.Option3.TabStop = True
        Me.Option3.Text = ResourceStrings.StringTable.GetString(659724)
        Me.Option3.UseVisualStyleBackColor = False
        '
        'VScroll1
        '
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Hand
        ' With LargeChange 1 the highest value a user can reach by scrolling is Maximum -
        ' LargeChange + 1 = 256 - 1 + 1 = 256, so the whole range 1 to 256 is reachable; each
        ' arrow click moves by SmallChange, which keeps its default of 1.
        Me.VScroll1.LargeChange = 1
        Me.VScroll1.Location = New System.Drawing.Point(350, 78)
        ' Maximum and Minimum are assigned before Value, so Value = 1 already lies inside 1 to
        ' 256; a scroll bar throws ArgumentOutOfRangeException for a Value outside its current
        ' range, and VScroll1 has no BeginInit to defer that check.
        Me.VScroll1.Maximum = 256
        Me.VScroll1.Minimum = 1
        Me.VScroll1.Name = ResourceStrings.StringTable.GetString(452186)
        Me.VScroll1.Size = New System.Drawing.Size(18, 34)
        Me.VScroll1.TabIndex = 20
        Me.VScroll1.TabStop = True
        Me.VScroll1.Value = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(392, 84)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = CStr(GetResourceText(4030))
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(106, 24)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = CStr(GetResourceText(268052))
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(44, 176)
        Me.Text2.Margin = New System.Windows.Forms.Padding(4)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = ResourceStrings.StringTable.GetString(95518)
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(314, 35)
        Me.Text2.TabIndex = 18
        ' Text2 is built hidden and spans x = 44 to 358, ending just left of HeaderMergeCheck at x
        ' = 368 on roughly the same row.
        Me.Text2.Visible = False
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(532, 80)
        Me.Check1.Margin = New System.Windows.Forms.Padding(4)
        Me.Check1.Name = ResourceStrings.StringTable.GetString(132350)
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(306, 28)
        Me.Check1.TabIndex = 17
        Me.Check1.Text = CStr(GetResourceText(659762))
        Me.Check1.UseVisualStyleBackColor = False
        ' Check1 and Check2 share one caption key but sit on different rows, y = 80 and y = 180,
        ' and both start hidden.
        Me.Check1.Visible = False
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(532, 180)
        Me.Check2.Margin = New System.Windows.Forms.Padding(4)
        Me.Check2.Name = CStr(GetResourceText(243550))
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(306, 28)
        Me.Check2.TabIndex = 25
        Me.Check2.Text = ResourceStrings.StringTable.GetString(659762)
        Me.Check2.UseVisualStyleBackColor = False
        Me.Check2.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 500
        ' These settings apply to every tip ToolTip1 shows: each is drawn as a balloon with the
        ' Info icon and the same looked-up title, whatever control it belongs to.
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = ResourceStrings.StringTable.GetString(380)
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.Location = New System.Drawing.Point(28, 564)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = CStr(GetResourceText(8696))
        Me.CheckBox1.Size = New System.Drawing.Size(414, 28)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = CStr(GetResourceText(659788))
        ' CheckBox1 shares the row at y = 564 with CqgsCheckBox, at x = 28 and x = 580
        ' respectively.
        Me.ToolTip1.SetToolTip(Me.CheckBox1, CStr(GetResourceText(659824)))
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'PH_BCSZ
        '
        Me.PH_BCSZ.Cursor = System.Windows.Forms.Cursors.Default
        ' PH_BCSZ is built among the first-tab controls but is parented to GroupBox1 on the 拼合式合并
        ' page, where it sits at (22, 179) below PH_N1; it starts hidden and already carries its
        ' tooltip.
        Me.PH_BCSZ.Location = New System.Drawing.Point(22, 179)
        Me.PH_BCSZ.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_BCSZ.Name = ResourceStrings.StringTable.GetString(659938)
        Me.PH_BCSZ.Size = New System.Drawing.Size(220, 46)
        Me.PH_BCSZ.TabIndex = 30
        Me.PH_BCSZ.Text = ResourceStrings.StringTable.GetString(659956)
        Me.ToolTip1.SetToolTip(Me.PH_BCSZ, ResourceStrings.StringTable.GetString(659982))
        Me.PH_BCSZ.UseVisualStyleBackColor = True
        Me.PH_BCSZ.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.常规合并)
        Me.TabControl1.Controls.Add(Me.拼合式合并)
        ' TabControl1 at (4, 4) with size 998 x 730 reaches exactly the client edges: 4 + 998 =
        ' 1002 and 4 + 730 = 734, the ClientSize set at the end. No Anchor or Dock is set, so
        ' resizing the form does not resize the tab control.
        Me.TabControl1.Location = New System.Drawing.Point(4, 4)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = CStr(GetResourceText(11088))
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(998, 730)
        Me.TabControl1.TabIndex = 9
        '
        '常规合并
        '
        Me.常规合并.BackColor = System.Drawing.Color.White
        Me.常规合并.Controls.Add(Me.CqgsCheckBox)
        Me.常规合并.Controls.Add(Me.GroupBox6)
        Me.常规合并.Controls.Add(Me.Button1)
        Me.常规合并.Controls.Add(Me.Label2)
        Me.常规合并.Controls.Add(Me.Frame1)
        Me.常规合并.Controls.Add(Me.CheckBox1)
        Me.常规合并.Controls.Add(Me.Command1)
        Me.常规合并.Controls.Add(Me.Frame2)
        Me.常规合并.Controls.Add(Me.Command2)
        Me.常规合并.Location = New System.Drawing.Point(8, 39)
        Me.常规合并.Margin = New System.Windows.Forms.Padding(4)
        Me.常规合并.Name = ResourceStrings.StringTable.GetString(635754)
        Me.常规合并.Padding = New System.Windows.Forms.Padding(4)
        Me.常规合并.Size = New System.Drawing.Size(982, 683)
        Me.常规合并.TabIndex = 0
        Me.常规合并.Text = ResourceStrings.StringTable.GetString(660038)
        '
        'CqgsCheckBox
        '
        Me.CqgsCheckBox.AutoSize = True
        Me.CqgsCheckBox.Location = New System.Drawing.Point(580, 564)
        Me.CqgsCheckBox.Margin = New System.Windows.Forms.Padding(6)
        Me.CqgsCheckBox.Name = ResourceStrings.StringTable.GetString(660058)
        Me.CqgsCheckBox.Size = New System.Drawing.Size(138, 28)
        Me.CqgsCheckBox.TabIndex = 21
        Me.CqgsCheckBox.Text = CStr(GetResourceText(142606))
        Me.CqgsCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.LinkLabel3)
        Me.GroupBox6.Controls.Add(Me.CzmlCheckBox)
        Me.GroupBox6.Controls.Add(Me.CwjjCheckBox)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 356)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Name = CStr(GetResourceText(11418))
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox6.Size = New System.Drawing.Size(960, 80)
        Me.GroupBox6.TabIndex = 20
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = CStr(GetResourceText(660072))
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(620, 36)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel3.Name = CStr(GetResourceText(1100))
        Me.LinkLabel3.Size = New System.Drawing.Size(58, 24)
        Me.LinkLabel3.TabIndex = 3
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = CStr(GetResourceText(11460))
        '
        'CzmlCheckBox
        '
        Me.CzmlCheckBox.AutoSize = True
        ' CzmlCheckBox starts disabled, as does PH_Czml on the second tab, so the user cannot
        ' toggle either until its Enabled property is set to True.
        Me.CzmlCheckBox.Enabled = False
        Me.CzmlCheckBox.Location = New System.Drawing.Point(350, 34)
        Me.CzmlCheckBox.Margin = New System.Windows.Forms.Padding(6)
        Me.CzmlCheckBox.Name = ResourceStrings.StringTable.GetString(23046)
        Me.CzmlCheckBox.Size = New System.Drawing.Size(162, 28)
        Me.CzmlCheckBox.TabIndex = 1
        Me.CzmlCheckBox.Text = ResourceStrings.StringTable.GetString(11486)
        Me.CzmlCheckBox.UseVisualStyleBackColor = True
        '
        'CwjjCheckBox
        '
        Me.CwjjCheckBox.AutoSize = True
        Me.CwjjCheckBox.Location = New System.Drawing.Point(18, 34)
        Me.CwjjCheckBox.Margin = New System.Windows.Forms.Padding(6)
        Me.CwjjCheckBox.Name = CStr(GetResourceText(356166))
        Me.CwjjCheckBox.Size = New System.Drawing.Size(282, 28)
        Me.CwjjCheckBox.TabIndex = 0
        Me.CwjjCheckBox.Text = ResourceStrings.StringTable.GetString(11518)
        Me.CwjjCheckBox.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        ' Button1 also closes a modal form with Cancel, like Command2, but it is not the form's
        ' CancelButton, so Esc does not trigger it.
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(400, 612)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = ResourceStrings.StringTable.GetString(1710)
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(164, 54)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = ResourceStrings.StringTable.GetString(5988)
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        ' The font is built from a looked-up family name at 9 points measured in
        ' GraphicsUnit.Point; the last argument is the GDI character set byte, and the same
        ' arguments recur for Label6, Label5 and Label3.
        Me.Label2.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        ' Label2 occupies the top strip of the first page, from y = 16 to 16 + 24 = 40, above
        ' Frame1 at y = 54.
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = CStr(GetResourceText(2176))
        Me.Label2.Size = New System.Drawing.Size(682, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = ResourceStrings.StringTable.GetString(660090)
        '
        '拼合式合并
        '
        Me.拼合式合并.BackColor = System.Drawing.Color.White
        ' The second page stacks, top to bottom: Label3 (y = 12 to 84), GroupBox1 (from 100),
        ' GroupBox2 (from 334), Frame4 (410 to 486), check boxes at y = 498, 538 and 574, then the
        ' buttons at y = 610 to 612.
        Me.拼合式合并.Controls.Add(Me.PH_LinkLabel3)
        Me.拼合式合并.Controls.Add(Me.PH_QXSX)
        Me.拼合式合并.Controls.Add(Me.GroupBox1)
        Me.拼合式合并.Controls.Add(Me.GroupBox2)
        Me.拼合式合并.Controls.Add(Me.PH_Check5)
        Me.拼合式合并.Controls.Add(Me.Button3)
        Me.拼合式合并.Controls.Add(Me.执行追加合并)
        Me.拼合式合并.Controls.Add(Me.Button2)
        Me.拼合式合并.Controls.Add(Me.PH_Check4)
        Me.拼合式合并.Controls.Add(Me.PH_CheckBox3)
        Me.拼合式合并.Controls.Add(Me.Frame4)
        Me.拼合式合并.Controls.Add(Me.Label3)
        Me.拼合式合并.Location = New System.Drawing.Point(8, 39)
        Me.拼合式合并.Margin = New System.Windows.Forms.Padding(4)
        Me.拼合式合并.Name = ResourceStrings.StringTable.GetString(660150)
        Me.拼合式合并.Padding = New System.Windows.Forms.Padding(4)
        Me.拼合式合并.Size = New System.Drawing.Size(982, 683)
        Me.拼合式合并.TabIndex = 1
        Me.拼合式合并.Text = CStr(GetResourceText(660164))
        '
        'PH_LinkLabel3
        '
        Me.PH_LinkLabel3.AutoSize = True
        Me.PH_LinkLabel3.Location = New System.Drawing.Point(817, 575)
        Me.PH_LinkLabel3.Name = ResourceStrings.StringTable.GetString(660212)
        Me.PH_LinkLabel3.Size = New System.Drawing.Size(58, 24)
        Me.PH_LinkLabel3.TabIndex = 45
        Me.PH_LinkLabel3.TabStop = True
        Me.PH_LinkLabel3.Text = CStr(GetResourceText(11460))
        '
        'PH_QXSX
        '
        Me.PH_QXSX.AutoSize = True
        Me.PH_QXSX.Cursor = System.Windows.Forms.Cursors.Default
        ' PH_QXSX spans x = 28 to 28 + 666 = 694, leaving room for PH_LinkLabel3 at x = 817 on the
        ' same row.
        Me.PH_QXSX.Location = New System.Drawing.Point(28, 574)
        Me.PH_QXSX.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_QXSX.Name = CStr(GetResourceText(660242))
        Me.PH_QXSX.Size = New System.Drawing.Size(666, 28)
        Me.PH_QXSX.TabIndex = 44
        Me.PH_QXSX.Text = CStr(GetResourceText(244048))
        Me.PH_QXSX.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        ' GroupBox1 holds fifteen children, including PH_FW1 and PH_FW2 as its own radio group and
        ' PH_BCSZ, which lives here although it was created among the first-tab controls.
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.PH_FW2combo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.PH_BCSZ)
        Me.GroupBox1.Controls.Add(Me.PH_N2)
        Me.GroupBox1.Controls.Add(Me.PH_N1)
        Me.GroupBox1.Controls.Add(Me.PH_FW2)
        Me.GroupBox1.Controls.Add(Me.PH_FW1)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.PH_Combo1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Fw2StatusLabel)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(4, 100)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = CStr(GetResourceText(1812))
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(974, 244)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ResourceStrings.StringTable.GetString(243950)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        ' The row near y = 126 to 138 reads left to right as Label4 (x = 18), PH_N1 (70), Label9
        ' (170), PH_Combo1 (308), Label10 (416), PH_N2 (460), Label11 (558) and Label5 (606), so
        ' the combo box sits between the two numeric boxes.
        Me.Label11.Location = New System.Drawing.Point(558, 138)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = ResourceStrings.StringTable.GetString(3172)
        Me.Label11.Size = New System.Drawing.Size(34, 24)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = CStr(GetResourceText(17328))
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(416, 138)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = ResourceStrings.StringTable.GetString(3202)
        Me.Label10.Size = New System.Drawing.Size(34, 24)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = ResourceStrings.StringTable.GetString(13256)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(170, 136)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = ResourceStrings.StringTable.GetString(3236)
        Me.Label9.Size = New System.Drawing.Size(130, 24)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = ResourceStrings.StringTable.GetString(243970)
        '
        'PH_FW2combo
        '
        Me.PH_FW2combo.Cursor = System.Windows.Forms.Cursors.Default
        ' DropDownList lets the user choose only among existing items, never type free text;
        ' PH_FW2combo receives no items in this method and starts hidden.
        Me.PH_FW2combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PH_FW2combo.FormattingEnabled = True
        Me.PH_FW2combo.Location = New System.Drawing.Point(154, 78)
        Me.PH_FW2combo.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_FW2combo.Name = ResourceStrings.StringTable.GetString(660260)
        Me.PH_FW2combo.Size = New System.Drawing.Size(346, 32)
        Me.PH_FW2combo.TabIndex = 26
        Me.PH_FW2combo.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(254, 189)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = CStr(GetResourceText(3866))
        Me.Label6.Size = New System.Drawing.Size(610, 24)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = ResourceStrings.StringTable.GetString(660286)
        ' Label6 starts hidden and, unlike the red Label5 on the row above, is drawn in blue.
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(606, 136)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = ResourceStrings.StringTable.GetString(1990)
        Me.Label5.Size = New System.Drawing.Size(370, 24)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = CStr(GetResourceText(660340))
        '
        'PH_N2
        '
        Me.PH_N2.Location = New System.Drawing.Point(460, 130)
        Me.PH_N2.Margin = New System.Windows.Forms.Padding(4)
        ' New Decimal(New Integer() {lo, mid, hi, flags}) builds a decimal from its raw parts;
        ' here lo = 65536 with zero scale and sign, so Maximum is 65536, and the same form gives
        ' Minimum 1. DecimalPlaces keeps its default of 0, so only whole numbers are shown.
        Me.PH_N2.Maximum = New Decimal(New Integer() {65536, 0, 0, 0})
        Me.PH_N2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PH_N2.Name = CStr(GetResourceText(660376))
        Me.PH_N2.Size = New System.Drawing.Size(90, 35)
        Me.PH_N2.TabIndex = 29
        Me.PH_N2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ' PH_N2 defaults to its minimum of 1, while PH_N1 below defaults to 2. Text typed outside
        ' 1 to 65536 is clamped to the nearer bound when the control validates it; for example,
        ' 70000 becomes 65536.
        Me.PH_N2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PH_N1
        '
        Me.PH_N1.Location = New System.Drawing.Point(70, 126)
        Me.PH_N1.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_N1.Maximum = New Decimal(New Integer() {65536, 0, 0, 0})
        Me.PH_N1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PH_N1.Name = ResourceStrings.StringTable.GetString(660390)
        Me.PH_N1.Size = New System.Drawing.Size(90, 35)
        Me.PH_N1.TabIndex = 28
        Me.PH_N1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PH_N1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'PH_FW2
        '
        Me.PH_FW2.AutoSize = True
        Me.PH_FW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PH_FW2.Location = New System.Drawing.Point(288, 34)
        Me.PH_FW2.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_FW2.Name = CStr(GetResourceText(660404))
        Me.PH_FW2.Size = New System.Drawing.Size(209, 28)
        Me.PH_FW2.TabIndex = 25
        Me.PH_FW2.Text = ResourceStrings.StringTable.GetString(660420)
        Me.PH_FW2.UseVisualStyleBackColor = True
        '
        'PH_FW1
        '
        Me.PH_FW1.AutoSize = True
        ' PH_FW1 is the default of GroupBox1's radio group; PH_FW2 starts cleared, and checking it
        ' clears PH_FW1.
        Me.PH_FW1.Checked = True
        Me.PH_FW1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PH_FW1.Location = New System.Drawing.Point(14, 36)
        Me.PH_FW1.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_FW1.Name = CStr(GetResourceText(660438))
        Me.PH_FW1.Size = New System.Drawing.Size(185, 28)
        Me.PH_FW1.TabIndex = 24
        Me.PH_FW1.TabStop = True
        Me.PH_FW1.Text = ResourceStrings.StringTable.GetString(660454)
        Me.PH_FW1.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkLabel1.Location = New System.Drawing.Point(558, 38)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = ResourceStrings.StringTable.GetString(1188)
        Me.LinkLabel1.Size = New System.Drawing.Size(166, 24)
        Me.LinkLabel1.TabIndex = 23
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = CStr(GetResourceText(423674))
        '
        'PH_Combo1
        '
        Me.PH_Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.PH_Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PH_Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PH_Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        ' Both items are added as Object: the first comes straight from GetResourceText without
        ' CStr, so the list shows whatever its ToString yields, while the second is a String. No
        ' SelectedIndex is set, so the list starts with nothing selected (index -1).
        Me.PH_Combo1.Items.AddRange(New Object() {GetResourceText(243700), ResourceStrings.StringTable.GetString(243708)})
        Me.PH_Combo1.Location = New System.Drawing.Point(308, 130)
        Me.PH_Combo1.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_Combo1.Name = ResourceStrings.StringTable.GetString(660470)
        Me.PH_Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PH_Combo1.Size = New System.Drawing.Size(92, 32)
        Me.PH_Combo1.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(18, 136)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = CStr(GetResourceText(2106))
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(58, 24)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = CStr(GetResourceText(192982))
        '
        'Fw2StatusLabel
        '
        Me.Fw2StatusLabel.AutoSize = True
        ' Fw2StatusLabel starts hidden at (18, 86), on the same row as PH_FW2combo, which is also
        ' hidden.
        Me.Fw2StatusLabel.Location = New System.Drawing.Point(18, 86)
        Me.Fw2StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Fw2StatusLabel.Name = CStr(GetResourceText(660492))
        Me.Fw2StatusLabel.Size = New System.Drawing.Size(154, 24)
        Me.Fw2StatusLabel.TabIndex = 27
        Me.Fw2StatusLabel.Text = ResourceStrings.StringTable.GetString(355888)
        Me.Fw2StatusLabel.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.PH_LinkLabel)
        Me.GroupBox2.Controls.Add(Me.PH_Czml)
        Me.GroupBox2.Controls.Add(Me.PH_cWJJ)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 334)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Name = CStr(GetResourceText(1942))
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBox2.Size = New System.Drawing.Size(978, 80)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 34)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = ResourceStrings.StringTable.GetString(3380)
        Me.Label7.Size = New System.Drawing.Size(178, 24)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = CStr(GetResourceText(93398))
        '
        'PH_LinkLabel
        '
        Me.PH_LinkLabel.AutoSize = True
        Me.PH_LinkLabel.Location = New System.Drawing.Point(822, 36)
        Me.PH_LinkLabel.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.PH_LinkLabel.Name = ResourceStrings.StringTable.GetString(660506)
        Me.PH_LinkLabel.Size = New System.Drawing.Size(58, 24)
        Me.PH_LinkLabel.TabIndex = 3
        Me.PH_LinkLabel.TabStop = True
        Me.PH_LinkLabel.Text = ResourceStrings.StringTable.GetString(11460)
        '
        'PH_Czml
        '
        Me.PH_Czml.AutoSize = True
        Me.PH_Czml.Enabled = False
        Me.PH_Czml.Location = New System.Drawing.Point(608, 32)
        Me.PH_Czml.Margin = New System.Windows.Forms.Padding(6)
        Me.PH_Czml.Name = ResourceStrings.StringTable.GetString(660534)
        Me.PH_Czml.Size = New System.Drawing.Size(162, 28)
        Me.PH_Czml.TabIndex = 1
        Me.PH_Czml.Text = ResourceStrings.StringTable.GetString(11486)
        Me.PH_Czml.UseVisualStyleBackColor = True
        '
        'PH_cWJJ
        '
        Me.PH_cWJJ.AutoSize = True
        Me.PH_cWJJ.Location = New System.Drawing.Point(238, 32)
        Me.PH_cWJJ.Margin = New System.Windows.Forms.Padding(6)
        Me.PH_cWJJ.Name = CStr(GetResourceText(660552))
        Me.PH_cWJJ.Size = New System.Drawing.Size(282, 28)
        Me.PH_cWJJ.TabIndex = 0
        Me.PH_cWJJ.Text = ResourceStrings.StringTable.GetString(11518)
        Me.PH_cWJJ.UseVisualStyleBackColor = True
        '
        'PH_Check5
        '
        Me.PH_Check5.AutoSize = True
        Me.PH_Check5.Cursor = System.Windows.Forms.Cursors.Default
        Me.PH_Check5.Location = New System.Drawing.Point(28, 538)
        Me.PH_Check5.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_Check5.Name = ResourceStrings.StringTable.GetString(660570)
        Me.PH_Check5.Size = New System.Drawing.Size(534, 28)
        Me.PH_Check5.TabIndex = 42
        Me.PH_Check5.Text = CStr(GetResourceText(244122))
        Me.PH_Check5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
        ' Button3 and Button2 both close a modal form with Cancel, as Command2 and Button1 do on
        ' the first tab; Button3 also shares Button1's caption key.
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(344, 610)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = CStr(GetResourceText(1778))
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(154, 56)
        Me.Button3.TabIndex = 34
        Me.Button3.Text = ResourceStrings.StringTable.GetString(5988)
        Me.Button3.UseVisualStyleBackColor = False
        '
        '执行追加合并
        '
        Me.执行追加合并.BackColor = System.Drawing.SystemColors.Control
        Me.执行追加合并.Cursor = System.Windows.Forms.Cursors.Default
        Me.执行追加合并.ForeColor = System.Drawing.SystemColors.ControlText
        ' 执行追加合并 has no DialogResult, so like Command1 it does not close the form by itself; the
        ' three buttons on this page sit at x = 74, 344 and 594.
        Me.执行追加合并.Location = New System.Drawing.Point(74, 612)
        Me.执行追加合并.Margin = New System.Windows.Forms.Padding(4)
        Me.执行追加合并.Name = ResourceStrings.StringTable.GetString(660592)
        Me.执行追加合并.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.执行追加合并.Size = New System.Drawing.Size(152, 54)
        Me.执行追加合并.TabIndex = 32
        Me.执行追加合并.Text = CStr(GetResourceText(8620))
        Me.执行追加合并.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(594, 610)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = CStr(GetResourceText(1744))
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(152, 54)
        Me.Button2.TabIndex = 33
        Me.Button2.Text = CStr(GetResourceText(6566))
        Me.Button2.UseVisualStyleBackColor = False
        '
        'PH_Check4
        '
        Me.PH_Check4.AutoSize = True
        Me.PH_Check4.Cursor = System.Windows.Forms.Cursors.Default
        ' PH_Check4 shares the row at y = 498 with PH_CheckBox3 at x = 28, starting at x = 438
        ' just past PH_CheckBox3's width of 378.
        Me.PH_Check4.Location = New System.Drawing.Point(438, 498)
        Me.PH_Check4.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_Check4.Name = ResourceStrings.StringTable.GetString(660608)
        Me.PH_Check4.Size = New System.Drawing.Size(354, 28)
        Me.PH_Check4.TabIndex = 31
        Me.PH_Check4.Text = ResourceStrings.StringTable.GetString(660630)
        Me.PH_Check4.UseVisualStyleBackColor = True
        '
        'PH_CheckBox3
        '
        Me.PH_CheckBox3.AutoSize = True
        Me.PH_CheckBox3.BackColor = System.Drawing.SystemColors.Control
        ' Checked and CheckState are set together and agree: for a two-state box,
        ' CheckState.Checked is the same state as Checked = True, so PH_CheckBox3 starts ticked.
        Me.PH_CheckBox3.Checked = True
        Me.PH_CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PH_CheckBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PH_CheckBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PH_CheckBox3.Location = New System.Drawing.Point(28, 498)
        Me.PH_CheckBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_CheckBox3.Name = ResourceStrings.StringTable.GetString(660660)
        Me.PH_CheckBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PH_CheckBox3.Size = New System.Drawing.Size(378, 28)
        Me.PH_CheckBox3.TabIndex = 30
        Me.PH_CheckBox3.Text = CStr(GetResourceText(660688))
        Me.PH_CheckBox3.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        ' Frame4 holds one row near y = 28 to 34: Label8 (x = 20), PH_AllStyle (158), PH_Noformat
        ' (312), PH_NoFormula (470), PlaceholderQzfzCheck (622) and PH_LinkLabel2 (818). These are
        ' check boxes, not radio buttons, so any combination can be ticked at once.
        Me.Frame4.Controls.Add(Me.PH_LinkLabel2)
        Me.Frame4.Controls.Add(Me.PlaceholderQzfzCheck)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.PH_Noformat)
        Me.Frame4.Controls.Add(Me.PH_NoFormula)
        Me.Frame4.Controls.Add(Me.PH_AllStyle)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(4, 410)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = ResourceStrings.StringTable.GetString(243520)
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(974, 76)
        Me.Frame4.TabIndex = 28
        Me.Frame4.TabStop = False
        '
        'PH_LinkLabel2
        '
        Me.PH_LinkLabel2.AutoSize = True
        Me.PH_LinkLabel2.Location = New System.Drawing.Point(818, 30)
        Me.PH_LinkLabel2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.PH_LinkLabel2.Name = CStr(GetResourceText(660720))
        Me.PH_LinkLabel2.Size = New System.Drawing.Size(58, 24)
        Me.PH_LinkLabel2.TabIndex = 23
        Me.PH_LinkLabel2.TabStop = True
        Me.PH_LinkLabel2.Text = ResourceStrings.StringTable.GetString(11460)
        '
        'PlaceholderQzfzCheck
        '
        Me.PlaceholderQzfzCheck.AutoSize = True
        Me.PlaceholderQzfzCheck.BackColor = System.Drawing.SystemColors.Control
        Me.PlaceholderQzfzCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.PlaceholderQzfzCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PlaceholderQzfzCheck.Location = New System.Drawing.Point(622, 28)
        Me.PlaceholderQzfzCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.PlaceholderQzfzCheck.Name = ResourceStrings.StringTable.GetString(660750)
        Me.PlaceholderQzfzCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PlaceholderQzfzCheck.Size = New System.Drawing.Size(162, 28)
        Me.PlaceholderQzfzCheck.TabIndex = 22
        Me.PlaceholderQzfzCheck.Text = CStr(GetResourceText(660768))
        Me.PlaceholderQzfzCheck.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 34)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = CStr(GetResourceText(3318))
        Me.Label8.Size = New System.Drawing.Size(130, 24)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = ResourceStrings.StringTable.GetString(93234)
        '
        'PH_Noformat
        '
        Me.PH_Noformat.AutoSize = True
        Me.PH_Noformat.BackColor = System.Drawing.SystemColors.Control
        Me.PH_Noformat.Cursor = System.Windows.Forms.Cursors.Default
        Me.PH_Noformat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PH_Noformat.Location = New System.Drawing.Point(312, 30)
        Me.PH_Noformat.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_Noformat.Name = ResourceStrings.StringTable.GetString(660782)
        Me.PH_Noformat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PH_Noformat.Size = New System.Drawing.Size(138, 28)
        Me.PH_Noformat.TabIndex = 20
        Me.PH_Noformat.Text = ResourceStrings.StringTable.GetString(142646)
        Me.PH_Noformat.UseVisualStyleBackColor = False
        '
        'PH_NoFormula
        '
        Me.PH_NoFormula.AutoSize = True
        Me.PH_NoFormula.BackColor = System.Drawing.SystemColors.Control
        ' PH_NoFormula is the only box in Frame4 that starts ticked; it shares its caption key
        ' with CqgsCheckBox on the first tab.
        Me.PH_NoFormula.Checked = True
        Me.PH_NoFormula.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PH_NoFormula.Cursor = System.Windows.Forms.Cursors.Default
        Me.PH_NoFormula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PH_NoFormula.Location = New System.Drawing.Point(470, 30)
        Me.PH_NoFormula.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_NoFormula.Name = ResourceStrings.StringTable.GetString(660808)
        Me.PH_NoFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PH_NoFormula.Size = New System.Drawing.Size(138, 28)
        Me.PH_NoFormula.TabIndex = 19
        Me.PH_NoFormula.Text = ResourceStrings.StringTable.GetString(142606)
        Me.PH_NoFormula.UseVisualStyleBackColor = False
        '
        'PH_AllStyle
        '
        Me.PH_AllStyle.AutoSize = True
        Me.PH_AllStyle.BackColor = System.Drawing.SystemColors.Control
        Me.PH_AllStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.PH_AllStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PH_AllStyle.Location = New System.Drawing.Point(158, 30)
        Me.PH_AllStyle.Margin = New System.Windows.Forms.Padding(4)
        Me.PH_AllStyle.Name = ResourceStrings.StringTable.GetString(660836)
        Me.PH_AllStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PH_AllStyle.Size = New System.Drawing.Size(138, 28)
        Me.PH_AllStyle.TabIndex = 18
        Me.PH_AllStyle.Text = CStr(GetResourceText(243582))
        Me.PH_AllStyle.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(5902), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(8, 12)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = ResourceStrings.StringTable.GetString(2142)
        ' Label3 is 72 pixels tall, three times the 24-pixel height of the single-line labels, and
        ' its bottom at 12 + 72 = 84 stays above GroupBox1 at y = 100.
        Me.Label3.Size = New System.Drawing.Size(658, 72)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = ResourceStrings.StringTable.GetString(660862)
        '
        'MergeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' Command2 as CancelButton makes Esc click it; no AcceptButton is set, so Enter is not
        ' routed to Command1 or 执行追加合并.
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(1002, 734)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Margin = New System.Windows.Forms.Padding(6)
        ' With both boxes off, the caption bar offers only the close button; FormBorderStyle is
        ' left unchanged, so the user can still resize the form by its border.
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = CStr(GetResourceText(557730))
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.StringTable.GetString(438176)
        ' ResumeLayout(False) re-enables layout without running it immediately, and the
        ' PerformLayout that follows lays out the container's AutoSize children in one pass; every
        ' container is resumed before the form itself.
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.常规合并.ResumeLayout(False)
        Me.常规合并.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.拼合式合并.ResumeLayout(False)
        Me.拼合式合并.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        ' EndInit closes the initialisation opened by BeginInit and checks Value against Minimum
        ' and Maximum only now; each BeginInit needs its matching EndInit, or that control stays
        ' in initialisation mode.
        CType(Me.PH_N2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PH_N1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        ' The form's own layout resumes last, once every container and both NumericUpDown controls
        ' are finished.
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
