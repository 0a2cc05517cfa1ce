Namespace EXCEL必备工具箱
    Partial Class CompareRangesForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Two-tab dialog. WithEvents on every control field lets handlers in other parts of this
        ''' partial class bind through Handles clauses.
        ''' </summary>
        Private _components As System.ComponentModel.IContainer
        Friend WithEvents Command6 As System.Windows.Forms.Button
        Friend WithEvents List1 As System.Windows.Forms.ListBox
        Friend WithEvents List2 As System.Windows.Forms.ListBox
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents tYS As System.Windows.Forms.Label
        Friend WithEvents Command7 As System.Windows.Forms.Button
        Friend WithEvents Command1 As System.Windows.Forms.Button
        Friend WithEvents Command2 As System.Windows.Forms.Button
        Friend WithEvents Command3 As System.Windows.Forms.Button
        Friend WithEvents Command4 As System.Windows.Forms.Button
        Friend WithEvents Command5 As System.Windows.Forms.Button
        Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents FirstButton As System.Windows.Forms.Button
        Friend WithEvents SecondButton As System.Windows.Forms.Button
        ''' <summary>
        ''' A component, not a control: it is never added to any Controls collection and takes no
        ''' place in the layout.
        ''' </summary>
        Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
        Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
        Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
        Friend WithEvents SlButton As System.Windows.Forms.Button
        Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
        Friend WithEvents HL_group1 As System.Windows.Forms.GroupBox
        Friend WithEvents Label16 As System.Windows.Forms.Label
        Friend WithEvents SecondNumeric As System.Windows.Forms.NumericUpDown
        Friend WithEvents Label17 As System.Windows.Forms.Label
        Friend WithEvents Label15 As System.Windows.Forms.Label
        Friend WithEvents FirstNumeric As System.Windows.Forms.NumericUpDown
        Friend WithEvents Label12 As System.Windows.Forms.Label
        Friend WithEvents Label13 As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents Label18 As System.Windows.Forms.Label
        Friend WithEvents HL_Exit As System.Windows.Forms.Button
        Friend WithEvents HL_Help As System.Windows.Forms.Button
        Friend WithEvents BtxButton As System.Windows.Forms.Button
        Friend WithEvents XtxButton As System.Windows.Forms.Button

        ''' <summary>
        ''' Creates every control, sets its bounds and table captions, then parents it. The debugger
        ''' steps over this method. All coordinates are pixels at the design scale set by
        ''' AutoScaleDimensions and are rescaled at run time.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub BuildControls()
            ' The container has to exist before ToolTip1 is constructed with it.
            Me._components = New System.ComponentModel.Container
            Me.Command6 = New System.Windows.Forms.Button
            Me.List1 = New System.Windows.Forms.ListBox
            Me.List2 = New System.Windows.Forms.ListBox
            Me.Label5 = New System.Windows.Forms.Label
            Me.Label4 = New System.Windows.Forms.Label
            Me.Label3 = New System.Windows.Forms.Label
            Me.Label2 = New System.Windows.Forms.Label
            Me.Label1 = New System.Windows.Forms.Label
            Me.tYS = New System.Windows.Forms.Label
            Me.Command7 = New System.Windows.Forms.Button
            Me.Command1 = New System.Windows.Forms.Button
            Me.Command2 = New System.Windows.Forms.Button
            Me.Command3 = New System.Windows.Forms.Button
            Me.Command4 = New System.Windows.Forms.Button
            Me.Command5 = New System.Windows.Forms.Button
            Me.Frame2 = New System.Windows.Forms.GroupBox
            ' Passing _components registers the tooltip in that container, so disposing the
            ' container also disposes the tooltip. ColorDialog1 below is created without it.
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
            Me.FirstButton = New System.Windows.Forms.Button
            Me.SecondButton = New System.Windows.Forms.Button
            Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
            Me.Button1 = New System.Windows.Forms.Button
            Me.Label6 = New System.Windows.Forms.Label
            Me.GroupBox1 = New System.Windows.Forms.GroupBox
            Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
            Me.Label8 = New System.Windows.Forms.Label
            Me.Label9 = New System.Windows.Forms.Label
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
            Me.TabControl1 = New System.Windows.Forms.TabControl
            Me.TabPage1 = New System.Windows.Forms.TabPage
            Me.TabPage2 = New System.Windows.Forms.TabPage
            Me.SlButton = New System.Windows.Forms.Button
            Me.GroupBox3 = New System.Windows.Forms.GroupBox
            Me.Label22 = New System.Windows.Forms.Label
            Me.Label21 = New System.Windows.Forms.Label
            Me.Label19 = New System.Windows.Forms.Label
            Me.Label20 = New System.Windows.Forms.Label
            Me.HL_group1 = New System.Windows.Forms.GroupBox
            Me.Label16 = New System.Windows.Forms.Label
            Me.SecondNumeric = New System.Windows.Forms.NumericUpDown
            Me.Label17 = New System.Windows.Forms.Label
            Me.Label15 = New System.Windows.Forms.Label
            Me.FirstNumeric = New System.Windows.Forms.NumericUpDown
            Me.Label12 = New System.Windows.Forms.Label
            Me.Label13 = New System.Windows.Forms.Label
            Me.SecondLabel = New System.Windows.Forms.Label
            Me.Label7 = New System.Windows.Forms.Label
            Me.FirstLabel = New System.Windows.Forms.Label
            Me.GroupBox2 = New System.Windows.Forms.GroupBox
            Me.Label18 = New System.Windows.Forms.Label
            Me.TysLabel = New System.Windows.Forms.Label
            Me.HL_BJSbutton = New System.Windows.Forms.Button
            Me.HL_Exit = New System.Windows.Forms.Button
            Me.HL_Help = New System.Windows.Forms.Button
            Me.BtxButton = New System.Windows.Forms.Button
            Me.XtxButton = New System.Windows.Forms.Button
            ' Layout is suspended on each container before its children and bounds are set, so the
            ' many Location and Size assignments below don't each start a layout pass. Every
            ' SuspendLayout here is paired with a ResumeLayout at the end; dropping one leaves
            ' that container's layout suspended.
            Me.Frame2.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            Me.TabPage2.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.HL_group1.SuspendLayout()
            ' BeginInit puts the NumericUpDown into initialization mode, so Value can be set
            ' before or after Minimum without a range check failing halfway through. The check
            ' happens at the matching EndInit near the end, and every BeginInit here needs one.
            CType(Me.SecondNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.FirstNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupBox2.SuspendLayout()
            Me.SuspendLayout()
            '
            'Command6
            '
            Me.Command6.BackColor = System.Drawing.SystemColors.Control
            Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
            ' DialogResult Cancel makes a click close the form with Cancel when it is shown with
            ' ShowDialog, without any Click handler. The form's CancelButton also points here, so
            ' Esc does the same.
            Me.Command6.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Command6.Location = New System.Drawing.Point(854, 442)
            ' Margin only matters to layout containers and designer snaplines; with absolute
            ' Locations it does not move anything.
            Me.Command6.Margin = New System.Windows.Forms.Padding(4)
            ' Names come from the string table rather than the field names, so any lookup of a
            ' control by Name depends on that table entry.
            Me.Command6.Name = StringResources.StringResources.GetString(490806)
            Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command6.Size = New System.Drawing.Size(142, 62)
            Me.Command6.TabIndex = 22
            ' Entry 6566 is also the caption of HL_Exit. The second tab reuses several first-tab
            ' captions in the same way, so editing one entry changes both buttons.
            Me.Command6.Text = StringResources.StringResources.GetString(6566)
            Me.Command6.UseVisualStyleBackColor = False
            '
            'List2
            '
            Me.List2.BackColor = System.Drawing.SystemColors.Window
            Me.List2.Cursor = System.Windows.Forms.Cursors.Default
            Me.List2.ForeColor = System.Drawing.SystemColors.WindowText
            ' ItemHeight 24 with the default IntegralHeight makes the list snap to whole rows.
            ' Sixteen rows take 16 x 24 = 384 pixels, and the 388-pixel height leaves the rest for
            ' the border.
            Me.List2.ItemHeight = 24
            Me.List2.Location = New System.Drawing.Point(342, 110)
            Me.List2.Margin = New System.Windows.Forms.Padding(4)
            Me.List2.Name = StringResources.StringResources.GetString(610526)
            Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.List2.Size = New System.Drawing.Size(342, 388)
            Me.List2.TabIndex = 19
            '
            'List1
            '
            Me.List1.BackColor = System.Drawing.SystemColors.Window
            Me.List1.Cursor = System.Windows.Forms.Cursors.Default
            Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
            Me.List1.ItemHeight = 24
            ' List1 (x 16, width 314) sits under Label1 (x 16, width 318), and List2 (x 342, width
            ' 342) sits under Label3 (x 350, width 338). Moving a list without its heading label
            ' breaks that pairing.
            Me.List1.Location = New System.Drawing.Point(16, 110)
            Me.List1.Margin = New System.Windows.Forms.Padding(4)
            Me.List1.Name = StringResources.StringResources.GetString(91178)
            Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.List1.Size = New System.Drawing.Size(314, 388)
            ' List1 has TabIndex 16, the lowest on TabPage1, so it takes focus first on that page.
            ' Then come List2 (19), Command6 (22), Frame2 (23), Command5 to Command1 (25 to 29),
            ' Button1 (31) and GroupBox1 (33). The button column is therefore walked bottom to
            ' top.
            Me.List1.TabIndex = 16
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.BackColor = System.Drawing.SystemColors.Control
            ' The Hand cursor is only a visual cue; it does not let the label take focus.
            Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label5.Location = New System.Drawing.Point(12, 520)
            Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label5.Name = StringResources.StringResources.GetString(1990)
            Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label5.Size = New System.Drawing.Size(754, 24)
            Me.Label5.TabIndex = 24
            Me.Label5.Text = StringResources.StringResources.GetString(610540)
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.BackColor = System.Drawing.SystemColors.Control
            Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label4.Location = New System.Drawing.Point(378, 74)
            Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label4.Name = StringResources.StringResources.GetString(2106)
            Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label4.Size = New System.Drawing.Size(82, 24)
            Me.Label4.TabIndex = 21
            Me.Label4.Text = StringResources.StringResources.GetString(610610)
            '
            'Label3
            '
            Me.Label3.BackColor = System.Drawing.SystemColors.Control
            ' Not AutoSize, so the text is centered in a fixed 338 x 44 sunken box and long text
            ' cannot widen it.
            Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
            Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.Location = New System.Drawing.Point(350, 16)
            Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label3.Name = StringResources.StringResources.GetString(2142)
            Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label3.Size = New System.Drawing.Size(338, 44)
            Me.Label3.TabIndex = 20
            Me.Label3.Text = StringResources.StringResources.GetString(610620)
            Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.BackColor = System.Drawing.SystemColors.Control
            Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label2.Location = New System.Drawing.Point(82, 74)
            Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label2.Name = StringResources.StringResources.GetString(2176)
            Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label2.Size = New System.Drawing.Size(82, 24)
            Me.Label2.TabIndex = 18
            Me.Label2.Text = StringResources.StringResources.GetString(610642)
            '
            'Label1
            '
            Me.Label1.BackColor = System.Drawing.SystemColors.Control
            Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
            Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label1.Location = New System.Drawing.Point(16, 16)
            Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label1.Name = StringResources.StringResources.GetString(4030)
            Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label1.Size = New System.Drawing.Size(318, 44)
            Me.Label1.TabIndex = 17
            Me.Label1.Text = StringResources.StringResources.GetString(610652)
            Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'tYS
            '
            Me.tYS.BackColor = System.Drawing.Color.Red
            Me.tYS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.tYS.Cursor = System.Windows.Forms.Cursors.Hand
            Me.tYS.ForeColor = System.Drawing.SystemColors.WindowText
            ' At x 190 with width 102 it ends at 292, inside Frame2's width of 300.
            Me.tYS.Location = New System.Drawing.Point(190, 36)
            Me.tYS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.tYS.Name = StringResources.StringResources.GetString(54198)
            Me.tYS.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.tYS.Size = New System.Drawing.Size(102, 48)
            Me.tYS.TabIndex = 8
            '
            'Command7
            '
            Me.Command7.BackColor = System.Drawing.SystemColors.Control
            Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Command7.Location = New System.Drawing.Point(12, 32)
            Me.Command7.Margin = New System.Windows.Forms.Padding(4)
            Me.Command7.Name = StringResources.StringResources.GetString(471228)
            Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command7.Size = New System.Drawing.Size(170, 58)
            Me.Command7.TabIndex = 30
            Me.Command7.Text = StringResources.StringResources.GetString(610674)
            Me.Command7.UseVisualStyleBackColor = False
            '
            'Command1
            '
            Me.Command1.BackColor = System.Drawing.SystemColors.Control
            Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
            ' Command1 to Command5 form one column at x 702 (700 for Command3), each 294 wide.
            ' Their right edges meet Command6's at 854 + 142 = 996 (994 for Command3).
            Me.Command1.Location = New System.Drawing.Point(702, 122)
            Me.Command1.Margin = New System.Windows.Forms.Padding(4)
            Me.Command1.Name = StringResources.StringResources.GetString(87080)
            Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command1.Size = New System.Drawing.Size(294, 62)
            Me.Command1.TabIndex = 29
            Me.Command1.Text = StringResources.StringResources.GetString(610694)
            Me.Command1.UseVisualStyleBackColor = False
            '
            'Command2
            '
            Me.Command2.BackColor = System.Drawing.SystemColors.Control
            Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Command2.Location = New System.Drawing.Point(702, 186)
            Me.Command2.Margin = New System.Windows.Forms.Padding(4)
            Me.Command2.Name = StringResources.StringResources.GetString(87060)
            Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command2.Size = New System.Drawing.Size(294, 62)
            Me.Command2.TabIndex = 28
            Me.Command2.Text = StringResources.StringResources.GetString(610724)
            Me.Command2.UseVisualStyleBackColor = False
            '
            'Command3
            '
            Me.Command3.BackColor = System.Drawing.SystemColors.Control
            Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Command3.Location = New System.Drawing.Point(700, 256)
            Me.Command3.Margin = New System.Windows.Forms.Padding(4)
            Me.Command3.Name = StringResources.StringResources.GetString(40964)
            Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command3.Size = New System.Drawing.Size(294, 62)
            Me.Command3.TabIndex = 27
            Me.Command3.Text = StringResources.StringResources.GetString(610746)
            Me.Command3.UseVisualStyleBackColor = False
            '
            'Command4
            '
            Me.Command4.BackColor = System.Drawing.SystemColors.Control
            Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Command4.Location = New System.Drawing.Point(702, 314)
            Me.Command4.Margin = New System.Windows.Forms.Padding(4)
            Me.Command4.Name = StringResources.StringResources.GetString(91110)
            Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command4.Size = New System.Drawing.Size(294, 62)
            Me.Command4.TabIndex = 26
            Me.Command4.Text = StringResources.StringResources.GetString(610768)
            Me.Command4.UseVisualStyleBackColor = False
            '
            'Command5
            '
            Me.Command5.BackColor = System.Drawing.SystemColors.Control
            Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Command5.Location = New System.Drawing.Point(702, 378)
            Me.Command5.Margin = New System.Windows.Forms.Padding(4)
            Me.Command5.Name = StringResources.StringResources.GetString(490844)
            Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command5.Size = New System.Drawing.Size(294, 62)
            Me.Command5.TabIndex = 25
            Me.Command5.Text = StringResources.StringResources.GetString(610790)
            Me.Command5.UseVisualStyleBackColor = False
            '
            'Frame2
            '
            Me.Frame2.BackColor = System.Drawing.SystemColors.Control
            ' Locations of tYS and Command7 are relative to Frame2, not to the tab page.
            Me.Frame2.Controls.Add(Me.tYS)
            Me.Frame2.Controls.Add(Me.Command7)
            Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Frame2.Location = New System.Drawing.Point(696, 12)
            Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
            Me.Frame2.Name = StringResources.StringResources.GetString(10976)
            Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
            Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Frame2.Size = New System.Drawing.Size(300, 100)
            Me.Frame2.TabIndex = 23
            Me.Frame2.TabStop = False
            Me.Frame2.Text = StringResources.StringResources.GetString(610812)
            '
            'FirstButton
            '
            Me.FirstButton.Location = New System.Drawing.Point(362, 50)
            Me.FirstButton.Margin = New System.Windows.Forms.Padding(4)
            Me.FirstButton.Name = StringResources.StringResources.GetString(610828)
            Me.FirstButton.Size = New System.Drawing.Size(40, 44)
            Me.FirstButton.TabIndex = 28
            Me.FirstButton.Text = StringResources.StringResources.GetString(39300)
            ' FirstButton and SecondButton share caption 39300 and tooltip 365286, so one table
            ' edit changes both.
            Me.ToolTip1.SetToolTip(Me.FirstButton, StringResources.StringResources.GetString(365286))
            Me.FirstButton.UseVisualStyleBackColor = True
            '
            'SecondButton
            '
            Me.SecondButton.Location = New System.Drawing.Point(818, 52)
            Me.SecondButton.Margin = New System.Windows.Forms.Padding(4)
            Me.SecondButton.Name = StringResources.StringResources.GetString(610842)
            Me.SecondButton.Size = New System.Drawing.Size(40, 44)
            Me.SecondButton.TabIndex = 31
            Me.SecondButton.Text = StringResources.StringResources.GetString(39300)
            Me.ToolTip1.SetToolTip(Me.SecondButton, StringResources.StringResources.GetString(365286))
            Me.SecondButton.UseVisualStyleBackColor = True
            '
            'Button1
            '
            Me.Button1.BackColor = System.Drawing.SystemColors.Control
            Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
            ' This button carries the same DialogResult Cancel as Command6, so clicking it also
            ' closes a modal dialog with Cancel. It is not the form's CancelButton, so Esc does
            ' not reach it.
            Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
            ' At x 700 with width 152 it ends at 852, two pixels left of Command6.
            Me.Button1.Location = New System.Drawing.Point(700, 442)
            Me.Button1.Margin = New System.Windows.Forms.Padding(4)
            Me.Button1.Name = StringResources.StringResources.GetString(1710)
            Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Button1.Size = New System.Drawing.Size(152, 62)
            Me.Button1.TabIndex = 31
            Me.Button1.Text = StringResources.StringResources.GetString(5988)
            Me.Button1.UseVisualStyleBackColor = False
            '
            'Label6
            '
            Me.Label6.BackColor = System.Drawing.SystemColors.Control
            Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
            ' Bold 9-point font whose family name comes from entry 5902; the final argument is the
            ' GDI character set. If that family is not installed, a default font is used and the
            ' 62-pixel height may no longer fit the text.
            Me.Label6.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label6.ForeColor = System.Drawing.Color.Blue
            Me.Label6.Location = New System.Drawing.Point(28, 30)
            Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label6.Name = StringResources.StringResources.GetString(3866)
            Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label6.Size = New System.Drawing.Size(950, 62)
            Me.Label6.TabIndex = 32
            Me.Label6.Text = StringResources.StringResources.GetString(610856)
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.LinkLabel2)
            Me.GroupBox1.Controls.Add(Me.Label6)
            Me.GroupBox1.Controls.Add(Me.Label8)
            Me.GroupBox1.Controls.Add(Me.Label9)
            Me.GroupBox1.Controls.Add(Me.LinkLabel1)
            ' From y 550 with height 184 the box ends at 734, inside the 767-pixel page. Label5
            ' above it ends at 520 + 24 = 544.
            Me.GroupBox1.Location = New System.Drawing.Point(6, 550)
            Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox1.Name = StringResources.StringResources.GetString(1812)
            Me.GroupBox1.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox1.Size = New System.Drawing.Size(990, 184)
            Me.GroupBox1.TabIndex = 33
            Me.GroupBox1.TabStop = False
            '
            'LinkLabel2
            '
            Me.LinkLabel2.AutoSize = True
            Me.LinkLabel2.Location = New System.Drawing.Point(844, 88)
            Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.LinkLabel2.Name = StringResources.StringResources.GetString(1136)
            Me.LinkLabel2.Size = New System.Drawing.Size(130, 24)
            Me.LinkLabel2.TabIndex = 30
            Me.LinkLabel2.TabStop = True
            Me.LinkLabel2.Text = StringResources.StringResources.GetString(472264)
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.ForeColor = System.Drawing.Color.Red
            Me.Label8.Location = New System.Drawing.Point(20, 90)
            Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label8.Name = StringResources.StringResources.GetString(3318)
            Me.Label8.Size = New System.Drawing.Size(826, 24)
            Me.Label8.TabIndex = 29
            Me.Label8.Text = StringResources.StringResources.GetString(610976)
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(20, 134)
            Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label9.Name = StringResources.StringResources.GetString(3236)
            Me.Label9.Size = New System.Drawing.Size(610, 24)
            Me.Label9.TabIndex = 27
            Me.Label9.Text = StringResources.StringResources.GetString(611048)
            '
            'LinkLabel1
            '
            Me.LinkLabel1.AutoSize = True
            Me.LinkLabel1.Location = New System.Drawing.Point(652, 136)
            Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.LinkLabel1.Name = StringResources.StringResources.GetString(1188)
            Me.LinkLabel1.Size = New System.Drawing.Size(106, 24)
            Me.LinkLabel1.TabIndex = 28
            Me.LinkLabel1.TabStop = True
            Me.LinkLabel1.Text = StringResources.StringResources.GetString(438242)
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.TabControl1.Controls.Add(Me.TabPage2)
            ' Tab headers are 60 x 25 at design scale. The pages start at y 33 to leave room for
            ' that header row.
            Me.TabControl1.ItemSize = New System.Drawing.Size(60, 25)
            Me.TabControl1.Location = New System.Drawing.Point(10, 10)
            Me.TabControl1.Margin = New System.Windows.Forms.Padding(6)
            Me.TabControl1.Name = StringResources.StringResources.GetString(11088)
            ' Index 0 opens the dialog on TabPage1.
            Me.TabControl1.SelectedIndex = 0
            ' From (10, 10) with size 1020 x 808 the control ends at 1030 x 818. That stays inside
            ' the 1032 x 822 client area with 2 pixels spare on the right and 4 below.
            Me.TabControl1.Size = New System.Drawing.Size(1020, 808)
            Me.TabControl1.TabIndex = 34
            '
            'TabPage1
            '
            Me.TabPage1.BackColor = System.Drawing.Color.White
            ' Controls.Add order sets the z-order: a control added earlier sits in front of later
            ' ones wherever they overlap.
            Me.TabPage1.Controls.Add(Me.Label1)
            Me.TabPage1.Controls.Add(Me.Label5)
            Me.TabPage1.Controls.Add(Me.Frame2)
            Me.TabPage1.Controls.Add(Me.GroupBox1)
            Me.TabPage1.Controls.Add(Me.Command5)
            Me.TabPage1.Controls.Add(Me.Button1)
            Me.TabPage1.Controls.Add(Me.Command4)
            Me.TabPage1.Controls.Add(Me.Command6)
            Me.TabPage1.Controls.Add(Me.Command3)
            Me.TabPage1.Controls.Add(Me.List2)
            Me.TabPage1.Controls.Add(Me.Command2)
            Me.TabPage1.Controls.Add(Me.List1)
            Me.TabPage1.Controls.Add(Me.Command1)
            Me.TabPage1.Controls.Add(Me.Label4)
            Me.TabPage1.Controls.Add(Me.Label2)
            Me.TabPage1.Controls.Add(Me.Label3)
            Me.TabPage1.Location = New System.Drawing.Point(8, 33)
            Me.TabPage1.Margin = New System.Windows.Forms.Padding(6)
            Me.TabPage1.Name = StringResources.StringResources.GetString(11114)
            Me.TabPage1.Padding = New System.Windows.Forms.Padding(6)
            ' Both pages measure 1004 x 767 at (8, 33), so 8 + 1004 = 1012 and 33 + 767 = 800 fit
            ' inside the 1020 x 808 tab control.
            Me.TabPage1.Size = New System.Drawing.Size(1004, 767)
            Me.TabPage1.TabIndex = 0
            Me.TabPage1.Text = StringResources.StringResources.GetString(182474)
            '
            'TabPage2
            '
            Me.TabPage2.BackColor = System.Drawing.Color.White
            ' Tab order on this page reaches XtxButton (1), BtxButton (2), HL_Help (3) and HL_Exit
            ' (4) first. After them come GroupBox2 (24), HL_group1 (27), GroupBox3 (28) and
            ' SlButton (29). TabIndex only orders siblings inside the same container.
            Me.TabPage2.Controls.Add(Me.SlButton)
            Me.TabPage2.Controls.Add(Me.GroupBox3)
            Me.TabPage2.Controls.Add(Me.HL_group1)
            Me.TabPage2.Controls.Add(Me.GroupBox2)
            Me.TabPage2.Controls.Add(Me.HL_Exit)
            Me.TabPage2.Controls.Add(Me.HL_Help)
            Me.TabPage2.Controls.Add(Me.BtxButton)
            Me.TabPage2.Controls.Add(Me.XtxButton)
            Me.TabPage2.Location = New System.Drawing.Point(8, 33)
            Me.TabPage2.Margin = New System.Windows.Forms.Padding(6)
            Me.TabPage2.Name = StringResources.StringResources.GetString(11150)
            Me.TabPage2.Padding = New System.Windows.Forms.Padding(6)
            Me.TabPage2.Size = New System.Drawing.Size(1004, 767)
            Me.TabPage2.TabIndex = 1
            Me.TabPage2.Text = StringResources.StringResources.GetString(611102)
            '
            'SlButton
            '
            Me.SlButton.BackColor = System.Drawing.SystemColors.ButtonFace
            Me.SlButton.Font = New System.Drawing.Font(StringResources.StringResources.GetString(5902), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            ' ForeColor is RGB (0, 0, 192). With UseVisualStyleBackColor False, the ButtonFace
            ' BackColor is drawn instead of the visual-style background.
            Me.SlButton.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
            Me.SlButton.Location = New System.Drawing.Point(28, 650)
            Me.SlButton.Margin = New System.Windows.Forms.Padding(6)
            Me.SlButton.Name = StringResources.StringResources.GetString(611130)
            Me.SlButton.Size = New System.Drawing.Size(160, 70)
            Me.SlButton.TabIndex = 29
            Me.SlButton.Text = StringResources.StringResources.GetString(17244)
            Me.SlButton.UseVisualStyleBackColor = False
            '
            'GroupBox3
            '
            Me.GroupBox3.Controls.Add(Me.Label22)
            Me.GroupBox3.Controls.Add(Me.Label21)
            Me.GroupBox3.Controls.Add(Me.Label19)
            Me.GroupBox3.Controls.Add(Me.Label20)
            ' From y 402 to 638 the box sits between GroupBox2 (270 to 390) and the bottom button
            ' row at 650.
            Me.GroupBox3.Location = New System.Drawing.Point(14, 402)
            Me.GroupBox3.Margin = New System.Windows.Forms.Padding(6)
            Me.GroupBox3.Name = StringResources.StringResources.GetString(15588)
            Me.GroupBox3.Padding = New System.Windows.Forms.Padding(6)
            Me.GroupBox3.Size = New System.Drawing.Size(976, 236)
            Me.GroupBox3.TabIndex = 28
            Me.GroupBox3.TabStop = False
            Me.GroupBox3.Text = StringResources.StringResources.GetString(45160)
            '
            'Label22
            '
            Me.Label22.AutoSize = True
            Me.Label22.BackColor = System.Drawing.SystemColors.Control
            Me.Label22.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
            ' The four labels sit in rows at y 34, 86, 138 and 190, 52 pixels apart.
            Me.Label22.Location = New System.Drawing.Point(22, 190)
            Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label22.Name = StringResources.StringResources.GetString(193322)
            Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label22.Size = New System.Drawing.Size(826, 24)
            Me.Label22.TabIndex = 37
            Me.Label22.Text = StringResources.StringResources.GetString(611144)
            '
            'Label21
            '
            Me.Label21.AutoSize = True
            Me.Label21.BackColor = System.Drawing.SystemColors.Control
            Me.Label21.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label21.Location = New System.Drawing.Point(22, 138)
            Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label21.Name = StringResources.StringResources.GetString(220178)
            Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label21.Size = New System.Drawing.Size(850, 24)
            Me.Label21.TabIndex = 36
            Me.Label21.Text = StringResources.StringResources.GetString(611218)
            '
            'Label19
            '
            Me.Label19.AutoSize = True
            Me.Label19.BackColor = System.Drawing.SystemColors.Control
            Me.Label19.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label19.Location = New System.Drawing.Point(20, 86)
            Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label19.Name = StringResources.StringResources.GetString(116398)
            Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label19.Size = New System.Drawing.Size(826, 24)
            Me.Label19.TabIndex = 35
            Me.Label19.Text = StringResources.StringResources.GetString(611292)
            '
            'Label20
            '
            Me.Label20.AutoSize = True
            Me.Label20.BackColor = System.Drawing.SystemColors.Control
            Me.Label20.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label20.Location = New System.Drawing.Point(22, 34)
            Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label20.Name = StringResources.StringResources.GetString(136686)
            Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Label20.Size = New System.Drawing.Size(898, 24)
            Me.Label20.TabIndex = 34
            Me.Label20.Text = StringResources.StringResources.GetString(611364)
            '
            'HL_group1
            '
            Me.HL_group1.Controls.Add(Me.Label16)
            Me.HL_group1.Controls.Add(Me.SecondNumeric)
            Me.HL_group1.Controls.Add(Me.Label17)
            Me.HL_group1.Controls.Add(Me.Label15)
            Me.HL_group1.Controls.Add(Me.FirstNumeric)
            Me.HL_group1.Controls.Add(Me.Label12)
            Me.HL_group1.Controls.Add(Me.SecondButton)
            Me.HL_group1.Controls.Add(Me.Label13)
            Me.HL_group1.Controls.Add(Me.SecondLabel)
            Me.HL_group1.Controls.Add(Me.FirstButton)
            Me.HL_group1.Controls.Add(Me.Label7)
            Me.HL_group1.Controls.Add(Me.FirstLabel)
            Me.HL_group1.Location = New System.Drawing.Point(12, 38)
            Me.HL_group1.Margin = New System.Windows.Forms.Padding(6)
            Me.HL_group1.Name = StringResources.StringResources.GetString(611448)
            Me.HL_group1.Padding = New System.Windows.Forms.Padding(6)
            Me.HL_group1.Size = New System.Drawing.Size(978, 208)
            Me.HL_group1.TabIndex = 27
            Me.HL_group1.TabStop = False
            Me.HL_group1.Text = StringResources.StringResources.GetString(611470)
            '
            'Label16
            '
            Me.Label16.AutoSize = True
            Me.Label16.Location = New System.Drawing.Point(826, 150)
            Me.Label16.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label16.Name = StringResources.StringResources.GetString(11782)
            Me.Label16.Size = New System.Drawing.Size(34, 24)
            Me.Label16.TabIndex = 37
            Me.Label16.Text = StringResources.StringResources.GetString(10820)
            '
            'SecondNumeric
            '
            Me.SecondNumeric.Location = New System.Drawing.Point(706, 144)
            Me.SecondNumeric.Margin = New System.Windows.Forms.Padding(6)
            ' New Decimal(New Integer() {1, 0, 0, 0}) takes the low, middle and high 32 bits of a
            ' 96-bit integer plus a flags word holding the sign and scale. Here low = 1, the rest
            ' are 0 and the scale is 0, so the value is exactly 1. Only Minimum is set, so the
            ' range runs from 1 to the default Maximum of 100.
            Me.SecondNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            Me.SecondNumeric.Name = StringResources.StringResources.GetString(611522)
            Me.SecondNumeric.Size = New System.Drawing.Size(102, 35)
            Me.SecondNumeric.TabIndex = 36
            Me.SecondNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            ' Value starts at the lower bound. After EndInit, assigning a Value outside
            ' Minimum..Maximum throws ArgumentOutOfRangeException, while text the user types is
            ' clamped into the range.
            Me.SecondNumeric.Value = New Decimal(New Integer() {1, 0, 0, 0})
            '
            'Label17
            '
            Me.Label17.AutoSize = True
            Me.Label17.Location = New System.Drawing.Point(468, 150)
            Me.Label17.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label17.Name = StringResources.StringResources.GetString(101846)
            Me.Label17.Size = New System.Drawing.Size(250, 24)
            Me.Label17.TabIndex = 35
            Me.Label17.Text = StringResources.StringResources.GetString(611536)
            '
            'Label15
            '
            Me.Label15.AutoSize = True
            Me.Label15.Location = New System.Drawing.Point(368, 150)
            Me.Label15.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label15.Name = StringResources.StringResources.GetString(11272)
            Me.Label15.Size = New System.Drawing.Size(34, 24)
            Me.Label15.TabIndex = 34
            Me.Label15.Text = StringResources.StringResources.GetString(17328)
            '
            'FirstNumeric
            '
            Me.FirstNumeric.Location = New System.Drawing.Point(248, 144)
            Me.FirstNumeric.Margin = New System.Windows.Forms.Padding(6)
            ' Same range as SecondNumeric, 1 to 100, starting at 1, so zero can never be picked.
            Me.FirstNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            Me.FirstNumeric.Name = StringResources.StringResources.GetString(611560)
            Me.FirstNumeric.Size = New System.Drawing.Size(102, 35)
            Me.FirstNumeric.TabIndex = 33
            Me.FirstNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.FirstNumeric.Value = New Decimal(New Integer() {1, 0, 0, 0})
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Location = New System.Drawing.Point(32, 150)
            Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label12.Name = StringResources.StringResources.GetString(4202)
            Me.Label12.Size = New System.Drawing.Size(226, 24)
            Me.Label12.TabIndex = 32
            Me.Label12.Text = StringResources.StringResources.GetString(611574)
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.Location = New System.Drawing.Point(468, 60)
            Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label13.Name = StringResources.StringResources.GetString(11662)
            Me.Label13.Size = New System.Drawing.Size(70, 24)
            Me.Label13.TabIndex = 30
            Me.Label13.Text = StringResources.StringResources.GetString(611596)
            '
            'SecondLabel
            '
            Me.SecondLabel.BackColor = System.Drawing.SystemColors.Control
            Me.SecondLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.SecondLabel.Cursor = System.Windows.Forms.Cursors.Default
            Me.SecondLabel.ForeColor = System.Drawing.SystemColors.ControlText
            Me.SecondLabel.Location = New System.Drawing.Point(548, 52)
            Me.SecondLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.SecondLabel.Name = StringResources.StringResources.GetString(611606)
            Me.SecondLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.SecondLabel.Size = New System.Drawing.Size(260, 44)
            Me.SecondLabel.TabIndex = 29
            Me.SecondLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(32, 58)
            Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label7.Name = StringResources.StringResources.GetString(3380)
            Me.Label7.Size = New System.Drawing.Size(70, 24)
            Me.Label7.TabIndex = 27
            Me.Label7.Text = StringResources.StringResources.GetString(611620)
            '
            'FirstLabel
            '
            Me.FirstLabel.BackColor = System.Drawing.SystemColors.Control
            Me.FirstLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.FirstLabel.Cursor = System.Windows.Forms.Cursors.Default
            Me.FirstLabel.ForeColor = System.Drawing.SystemColors.ControlText
            ' FirstLabel (x 112, width 238) ends at 350, leaving 12 pixels before FirstButton at
            ' 362. SecondLabel (x 548, width 260) ends at 808, leaving 10 before SecondButton at
            ' 818.
            Me.FirstLabel.Location = New System.Drawing.Point(112, 50)
            Me.FirstLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.FirstLabel.Name = StringResources.StringResources.GetString(611630)
            Me.FirstLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.FirstLabel.Size = New System.Drawing.Size(238, 44)
            Me.FirstLabel.TabIndex = 25
            Me.FirstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'GroupBox2
            '
            Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
            Me.GroupBox2.Controls.Add(Me.Label18)
            Me.GroupBox2.Controls.Add(Me.TysLabel)
            Me.GroupBox2.Controls.Add(Me.HL_BJSbutton)
            Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.GroupBox2.Location = New System.Drawing.Point(12, 270)
            Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
            Me.GroupBox2.Name = StringResources.StringResources.GetString(1942)
            Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
            Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.GroupBox2.Size = New System.Drawing.Size(978, 120)
            Me.GroupBox2.TabIndex = 24
            Me.GroupBox2.TabStop = False
            '
            'Label18
            '
            Me.Label18.AutoSize = True
            Me.Label18.Location = New System.Drawing.Point(12, 50)
            Me.Label18.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
            Me.Label18.Name = StringResources.StringResources.GetString(102288)
            Me.Label18.Size = New System.Drawing.Size(202, 24)
            Me.Label18.TabIndex = 36
            Me.Label18.Text = StringResources.StringResources.GetString(611644)
            '
            'TysLabel
            '
            Me.TysLabel.BackColor = System.Drawing.Color.Red
            Me.TysLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.TysLabel.Cursor = System.Windows.Forms.Cursors.Hand
            Me.TysLabel.ForeColor = System.Drawing.SystemColors.WindowText
            Me.TysLabel.Location = New System.Drawing.Point(548, 44)
            Me.TysLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.TysLabel.Name = StringResources.StringResources.GetString(611664)
            Me.TysLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.TysLabel.Size = New System.Drawing.Size(310, 48)
            Me.TysLabel.TabIndex = 8
            '
            'HL_BJSbutton
            '
            Me.HL_BJSbutton.BackColor = System.Drawing.SystemColors.Control
            Me.HL_BJSbutton.Cursor = System.Windows.Forms.Cursors.Default
            Me.HL_BJSbutton.ForeColor = System.Drawing.SystemColors.ControlText
            Me.HL_BJSbutton.Location = New System.Drawing.Point(248, 36)
            Me.HL_BJSbutton.Margin = New System.Windows.Forms.Padding(4)
            Me.HL_BJSbutton.Name = StringResources.StringResources.GetString(611680)
            Me.HL_BJSbutton.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.HL_BJSbutton.Size = New System.Drawing.Size(284, 58)
            Me.HL_BJSbutton.TabIndex = 30
            ' This caption reuses Command7's entry 610674.
            Me.HL_BJSbutton.Text = StringResources.StringResources.GetString(610674)
            Me.HL_BJSbutton.UseVisualStyleBackColor = False
            '
            'HL_Exit
            '
            Me.HL_Exit.Location = New System.Drawing.Point(832, 650)
            Me.HL_Exit.Margin = New System.Windows.Forms.Padding(6)
            Me.HL_Exit.Name = StringResources.StringResources.GetString(611708)
            Me.HL_Exit.Size = New System.Drawing.Size(160, 70)
            Me.HL_Exit.TabIndex = 4
            Me.HL_Exit.Text = StringResources.StringResources.GetString(6566)
            ' HL_Exit has no DialogResult and is not the CancelButton, so a click on it closes
            ' nothing by itself.
            Me.HL_Exit.UseVisualStyleBackColor = True
            '
            'HL_Help
            '
            Me.HL_Help.Location = New System.Drawing.Point(660, 650)
            Me.HL_Help.Margin = New System.Windows.Forms.Padding(6)
            Me.HL_Help.Name = StringResources.StringResources.GetString(611726)
            Me.HL_Help.Size = New System.Drawing.Size(160, 70)
            Me.HL_Help.TabIndex = 3
            Me.HL_Help.Text = StringResources.StringResources.GetString(5988)
            Me.HL_Help.UseVisualStyleBackColor = True
            '
            'BtxButton
            '
            Me.BtxButton.Location = New System.Drawing.Point(436, 650)
            Me.BtxButton.Margin = New System.Windows.Forms.Padding(6)
            Me.BtxButton.Name = StringResources.StringResources.GetString(611744)
            Me.BtxButton.Size = New System.Drawing.Size(212, 70)
            Me.BtxButton.TabIndex = 2
            ' BtxButton and XtxButton reuse the captions of Command5 and Command4, and HL_Help
            ' reuses Button1's.
            Me.BtxButton.Text = StringResources.StringResources.GetString(610790)
            Me.BtxButton.UseVisualStyleBackColor = True
            '
            'XtxButton
            '
            Me.XtxButton.Location = New System.Drawing.Point(212, 650)
            Me.XtxButton.Margin = New System.Windows.Forms.Padding(6)
            Me.XtxButton.Name = StringResources.StringResources.GetString(611760)
            Me.XtxButton.Size = New System.Drawing.Size(212, 70)
            Me.XtxButton.TabIndex = 1
            Me.XtxButton.Text = StringResources.StringResources.GetString(610768)
            Me.XtxButton.UseVisualStyleBackColor = True
            '
            'CompareRangesForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            ' Esc clicks Command6. Since Command6 carries DialogResult Cancel, a modal dialog then
            ' closes with Cancel.
            Me.CancelButton = Me.Command6
            Me.ClientSize = New System.Drawing.Size(1032, 822)
            ' TabControl1 is the form's only direct child; every other control is reached through
            ' one of its pages.
            Me.Controls.Add(Me.TabControl1)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Margin = New System.Windows.Forms.Padding(6)
            ' FormBorderStyle keeps its default, so the border can still be dragged. No control
            ' sets Anchor or Dock, so nothing follows a new size.
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = StringResources.StringResources.GetString(611776)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = StringResources.StringResources.GetString(611786)
            ' ResumeLayout(False) lifts the suspension without an immediate pass. The containers
            ' that hold AutoSize labels then call PerformLayout so those labels are measured. The
            ' form itself lays out when it is shown.
            Me.Frame2.ResumeLayout(False)
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.TabControl1.ResumeLayout(False)
            Me.TabPage1.ResumeLayout(False)
            Me.TabPage1.PerformLayout()
            Me.TabPage2.ResumeLayout(False)
            Me.GroupBox3.ResumeLayout(False)
            Me.GroupBox3.PerformLayout()
            Me.HL_group1.ResumeLayout(False)
            Me.HL_group1.PerformLayout()
            ' EndInit runs only after Minimum and Value are both set. Moving it above them brings
            ' back the order-dependent range check.
            CType(Me.SecondNumeric, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.FirstNumeric, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
