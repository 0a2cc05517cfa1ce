Namespace EXCEL必备工具箱
    ' The ribbon's SettingsDialog (which ribbon tab, groups and controls stay
    ' usable): its layout, which no piece holds (the designer pieces only declare the controls), placed
    ' plainly with the controls' names as texts; the check boxes for the ribbon's groups in one group box,
    ' those for GRP_HUI's controls in OtherOptionsGroup (usable while that group is); and the split-button
    ' lister RefreshGalleries calls.
    Partial Public Class SettingsDialog
        Public Sub New()
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.功能区 = New System.Windows.Forms.TabPage()
        Me.显示设置 = New System.Windows.Forms.TabPage()
        Me.注册 = New System.Windows.Forms.TabPage()
        Me.其他 = New System.Windows.Forms.TabPage()
        Me.卸载 = New System.Windows.Forms.TabPage()
        Me.快捷键 = New System.Windows.Forms.TabPage()
        Me.WpsTab = New System.Windows.Forms.TabPage()
        Me.缩放比例 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.GeneralOptionsGroup = New System.Windows.Forms.GroupBox()
        Me.OtherOptionsGroup = New System.Windows.Forms.GroupBox()
        Me.ShortcutsGroup = New System.Windows.Forms.GroupBox()
        Me.ActionButton1 = New System.Windows.Forms.Button()
        Me.CaptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.BorderCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionBox1 = New System.Windows.Forms.CheckBox()
        Me.OptionBox2 = New System.Windows.Forms.CheckBox()
        Me.OptionBox3 = New System.Windows.Forms.CheckBox()
        Me.OptionBox4 = New System.Windows.Forms.CheckBox()
        Me.OptionBox5 = New System.Windows.Forms.CheckBox()
        Me.StatusLabel1 = New System.Windows.Forms.Label()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ZCHE = New System.Windows.Forms.Button()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.chk_notClosing = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ShortcutCheck = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FontCombo = New System.Windows.Forms.ComboBox()
        Me.ShortcutCombo = New System.Windows.Forms.ComboBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.HistoryCheck = New System.Windows.Forms.CheckBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.WpsMenuCheck = New System.Windows.Forms.CheckBox()
        Me.WpsRibbonCheck = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NewestBB = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.DataButton = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ZoomCombo = New System.Windows.Forms.ComboBox()
        Me.ZoomCheck = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.StatusBarCheck = New System.Windows.Forms.CheckBox()
        Me.SF_group = New System.Windows.Forms.GroupBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ScopeSheetRadio = New System.Windows.Forms.RadioButton()
        Me.ScopeWorkbookRadio = New System.Windows.Forms.RadioButton()
        Me.ScopeRangeRadio = New System.Windows.Forms.RadioButton()
        Me.TabControl1.SuspendLayout()
        Me.功能区.SuspendLayout()
        Me.显示设置.SuspendLayout()
        Me.注册.SuspendLayout()
        Me.其他.SuspendLayout()
        Me.卸载.SuspendLayout()
        Me.快捷键.SuspendLayout()
        Me.WpsTab.SuspendLayout()
        Me.缩放比例.SuspendLayout()
        Me.GeneralOptionsGroup.SuspendLayout()
        Me.OtherOptionsGroup.SuspendLayout()
        Me.ShortcutsGroup.SuspendLayout()
        Me.SF_group.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.功能区)
        Me.TabControl1.Controls.Add(Me.显示设置)
        Me.TabControl1.Controls.Add(Me.注册)
        Me.TabControl1.Controls.Add(Me.其他)
        Me.TabControl1.Controls.Add(Me.卸载)
        Me.TabControl1.Controls.Add(Me.快捷键)
        Me.TabControl1.Controls.Add(Me.WpsTab)
        Me.TabControl1.Controls.Add(Me.缩放比例)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(560, 496)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        '
        '功能区
        '
        Me.功能区.Controls.Add(Me.Label1)
        Me.功能区.Controls.Add(Me.CheckBox1)
        Me.功能区.Controls.Add(Me.CheckBox2)
        Me.功能区.Name = "功能区"
        Me.功能区.Text = "功能区"
        Me.功能区.UseVisualStyleBackColor = True
        '
        '显示设置
        '
        Me.显示设置.Controls.Add(Me.GeneralOptionsGroup)
        Me.显示设置.Controls.Add(Me.OtherOptionsGroup)
        Me.显示设置.Controls.Add(Me.ShortcutsGroup)
        Me.显示设置.Controls.Add(Me.ActionButton1)
        Me.显示设置.Controls.Add(Me.CaptionCheckBox)
        Me.显示设置.Controls.Add(Me.Button2)
        Me.显示设置.Name = "显示设置"
        Me.显示设置.Text = "显示设置"
        Me.显示设置.UseVisualStyleBackColor = True
        '
        '注册
        '
        Me.注册.Controls.Add(Me.StatusLabel1)
        Me.注册.Controls.Add(Me.StatusLabel2)
        Me.注册.Controls.Add(Me.Label3)
        Me.注册.Controls.Add(Me.ZCHE)
        Me.注册.Name = "注册"
        Me.注册.Text = "注册"
        Me.注册.UseVisualStyleBackColor = True
        '
        '其他
        '
        Me.其他.Controls.Add(Me.CheckBox16)
        Me.其他.Controls.Add(Me.CheckBox17)
        Me.其他.Controls.Add(Me.chk_notClosing)
        Me.其他.Controls.Add(Me.Button1)
        Me.其他.Controls.Add(Me.Button3)
        Me.其他.Controls.Add(Me.Button4)
        Me.其他.Name = "其他"
        Me.其他.Text = "其他"
        Me.其他.UseVisualStyleBackColor = True
        '
        '卸载
        '
        Me.卸载.Controls.Add(Me.Label2)
        Me.卸载.Controls.Add(Me.Label4)
        Me.卸载.Controls.Add(Me.LinkLabel1)
        Me.卸载.Controls.Add(Me.ShortcutCheck)
        Me.卸载.Controls.Add(Me.Button5)
        Me.卸载.Controls.Add(Me.Button6)
        Me.卸载.Name = "卸载"
        Me.卸载.Text = "卸载"
        Me.卸载.UseVisualStyleBackColor = True
        '
        '快捷键
        '
        Me.快捷键.Controls.Add(Me.Label5)
        Me.快捷键.Controls.Add(Me.FontCombo)
        Me.快捷键.Controls.Add(Me.ShortcutCombo)
        Me.快捷键.Controls.Add(Me.CheckBox18)
        Me.快捷键.Controls.Add(Me.HistoryCheck)
        Me.快捷键.Controls.Add(Me.Button11)
        Me.快捷键.Name = "快捷键"
        Me.快捷键.Text = "快捷键"
        Me.快捷键.UseVisualStyleBackColor = True
        '
        'WpsTab
        '
        Me.WpsTab.Controls.Add(Me.WpsMenuCheck)
        Me.WpsTab.Controls.Add(Me.WpsRibbonCheck)
        Me.WpsTab.Controls.Add(Me.Label6)
        Me.WpsTab.Controls.Add(Me.NewestBB)
        Me.WpsTab.Controls.Add(Me.Label7)
        Me.WpsTab.Controls.Add(Me.TextBox1)
        Me.WpsTab.Controls.Add(Me.Label8)
        Me.WpsTab.Controls.Add(Me.Button7)
        Me.WpsTab.Controls.Add(Me.DataButton)
        Me.WpsTab.Name = "WpsTab"
        Me.WpsTab.Text = "WpsTab"
        Me.WpsTab.UseVisualStyleBackColor = True
        '
        '缩放比例
        '
        Me.缩放比例.Controls.Add(Me.Label9)
        Me.缩放比例.Controls.Add(Me.Label10)
        Me.缩放比例.Controls.Add(Me.ZoomCombo)
        Me.缩放比例.Controls.Add(Me.ZoomCheck)
        Me.缩放比例.Controls.Add(Me.Label11)
        Me.缩放比例.Controls.Add(Me.LinkLabel2)
        Me.缩放比例.Controls.Add(Me.Label12)
        Me.缩放比例.Controls.Add(Me.ComboBox2)
        Me.缩放比例.Controls.Add(Me.CheckBox19)
        Me.缩放比例.Controls.Add(Me.CheckBox20)
        Me.缩放比例.Controls.Add(Me.CheckBox21)
        Me.缩放比例.Controls.Add(Me.StatusBarCheck)
        Me.缩放比例.Controls.Add(Me.SF_group)
        Me.缩放比例.Controls.Add(Me.Button8)
        Me.缩放比例.Controls.Add(Me.Button9)
        Me.缩放比例.Controls.Add(Me.Button10)
        Me.缩放比例.Name = "缩放比例"
        Me.缩放比例.Text = "缩放比例"
        Me.缩放比例.UseVisualStyleBackColor = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 24)
        Me.Label1.Text = "Label1"
        Me.CheckBox1.Location = New System.Drawing.Point(288, 12)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox2.Location = New System.Drawing.Point(12, 40)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox2.Text = "CheckBox2"
        '
        'GeneralOptionsGroup
        '
        Me.GeneralOptionsGroup.Controls.Add(Me.CheckBox6)
        Me.GeneralOptionsGroup.Controls.Add(Me.CheckBox7)
        Me.GeneralOptionsGroup.Controls.Add(Me.CheckBox9)
        Me.GeneralOptionsGroup.Controls.Add(Me.CheckBox10)
        Me.GeneralOptionsGroup.Controls.Add(Me.CheckBox12)
        Me.GeneralOptionsGroup.Location = New System.Drawing.Point(12, 12)
        Me.GeneralOptionsGroup.Name = "GeneralOptionsGroup"
        Me.GeneralOptionsGroup.Size = New System.Drawing.Size(528, 112)
        Me.GeneralOptionsGroup.Text = "GeneralOptionsGroup"
        '
        'OtherOptionsGroup
        '
        Me.OtherOptionsGroup.Controls.Add(Me.CheckBox3)
        Me.OtherOptionsGroup.Controls.Add(Me.CheckBox5)
        Me.OtherOptionsGroup.Controls.Add(Me.CheckBox11)
        Me.OtherOptionsGroup.Controls.Add(Me.CheckBox13)
        Me.OtherOptionsGroup.Controls.Add(Me.CheckBox14)
        Me.OtherOptionsGroup.Controls.Add(Me.CheckBox15)
        Me.OtherOptionsGroup.Controls.Add(Me.CheckBox8)
        Me.OtherOptionsGroup.Controls.Add(Me.CheckBox4)
        Me.OtherOptionsGroup.Location = New System.Drawing.Point(12, 130)
        Me.OtherOptionsGroup.Name = "OtherOptionsGroup"
        Me.OtherOptionsGroup.Size = New System.Drawing.Size(528, 140)
        Me.OtherOptionsGroup.Text = "OtherOptionsGroup"
        '
        'ShortcutsGroup
        '
        Me.ShortcutsGroup.Controls.Add(Me.BorderCheckBox)
        Me.ShortcutsGroup.Controls.Add(Me.OptionBox1)
        Me.ShortcutsGroup.Controls.Add(Me.OptionBox2)
        Me.ShortcutsGroup.Controls.Add(Me.OptionBox3)
        Me.ShortcutsGroup.Controls.Add(Me.OptionBox4)
        Me.ShortcutsGroup.Controls.Add(Me.OptionBox5)
        Me.ShortcutsGroup.Location = New System.Drawing.Point(12, 276)
        Me.ShortcutsGroup.Name = "ShortcutsGroup"
        Me.ShortcutsGroup.Size = New System.Drawing.Size(528, 112)
        Me.ShortcutsGroup.Text = "ShortcutsGroup"
        Me.ActionButton1.Location = New System.Drawing.Point(12, 394)
        Me.ActionButton1.Name = "ActionButton1"
        Me.ActionButton1.Size = New System.Drawing.Size(120, 28)
        Me.ActionButton1.Text = "ActionButton1"
        Me.CaptionCheckBox.Location = New System.Drawing.Point(288, 394)
        Me.CaptionCheckBox.Name = "CaptionCheckBox"
        Me.CaptionCheckBox.Size = New System.Drawing.Size(250, 24)
        Me.CaptionCheckBox.Text = "CaptionCheckBox"
        Me.Button2.Location = New System.Drawing.Point(12, 426)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 28)
        Me.Button2.Text = "Button2"
        Me.CheckBox6.Location = New System.Drawing.Point(12, 20)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox6.Text = "CheckBox6"
        Me.CheckBox7.Location = New System.Drawing.Point(276, 20)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox7.Text = "CheckBox7"
        Me.CheckBox9.Location = New System.Drawing.Point(12, 48)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox9.Text = "CheckBox9"
        Me.CheckBox10.Location = New System.Drawing.Point(276, 48)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox10.Text = "CheckBox10"
        Me.CheckBox12.Location = New System.Drawing.Point(12, 76)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox12.Text = "CheckBox12"
        Me.CheckBox3.Location = New System.Drawing.Point(12, 20)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox3.Text = "CheckBox3"
        Me.CheckBox5.Location = New System.Drawing.Point(276, 20)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox5.Text = "CheckBox5"
        Me.CheckBox11.Location = New System.Drawing.Point(12, 48)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox11.Text = "CheckBox11"
        Me.CheckBox13.Location = New System.Drawing.Point(276, 48)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox13.Text = "CheckBox13"
        Me.CheckBox14.Location = New System.Drawing.Point(12, 76)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox14.Text = "CheckBox14"
        Me.CheckBox15.Location = New System.Drawing.Point(276, 76)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox15.Text = "CheckBox15"
        Me.CheckBox8.Location = New System.Drawing.Point(12, 104)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox8.Text = "CheckBox8"
        Me.CheckBox4.Location = New System.Drawing.Point(276, 104)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(246, 24)
        Me.CheckBox4.Text = "CheckBox4"
        Me.BorderCheckBox.Location = New System.Drawing.Point(12, 20)
        Me.BorderCheckBox.Name = "BorderCheckBox"
        Me.BorderCheckBox.Size = New System.Drawing.Size(246, 24)
        Me.BorderCheckBox.Text = "BorderCheckBox"
        Me.OptionBox1.Location = New System.Drawing.Point(276, 20)
        Me.OptionBox1.Name = "OptionBox1"
        Me.OptionBox1.Size = New System.Drawing.Size(246, 24)
        Me.OptionBox1.Text = "OptionBox1"
        Me.OptionBox2.Location = New System.Drawing.Point(12, 48)
        Me.OptionBox2.Name = "OptionBox2"
        Me.OptionBox2.Size = New System.Drawing.Size(246, 24)
        Me.OptionBox2.Text = "OptionBox2"
        Me.OptionBox3.Location = New System.Drawing.Point(276, 48)
        Me.OptionBox3.Name = "OptionBox3"
        Me.OptionBox3.Size = New System.Drawing.Size(246, 24)
        Me.OptionBox3.Text = "OptionBox3"
        Me.OptionBox4.Location = New System.Drawing.Point(12, 76)
        Me.OptionBox4.Name = "OptionBox4"
        Me.OptionBox4.Size = New System.Drawing.Size(246, 24)
        Me.OptionBox4.Text = "OptionBox4"
        Me.OptionBox5.Location = New System.Drawing.Point(276, 76)
        Me.OptionBox5.Name = "OptionBox5"
        Me.OptionBox5.Size = New System.Drawing.Size(246, 24)
        Me.OptionBox5.Text = "OptionBox5"
        Me.StatusLabel1.Location = New System.Drawing.Point(12, 12)
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Size = New System.Drawing.Size(250, 24)
        Me.StatusLabel1.Text = "StatusLabel1"
        Me.StatusLabel2.Location = New System.Drawing.Point(288, 12)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(250, 24)
        Me.StatusLabel2.Text = "StatusLabel2"
        Me.Label3.Location = New System.Drawing.Point(12, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 24)
        Me.Label3.Text = "Label3"
        Me.ZCHE.Location = New System.Drawing.Point(288, 40)
        Me.ZCHE.Name = "ZCHE"
        Me.ZCHE.Size = New System.Drawing.Size(120, 28)
        Me.ZCHE.Text = "ZCHE"
        Me.CheckBox16.Location = New System.Drawing.Point(12, 12)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox16.Text = "CheckBox16"
        Me.CheckBox17.Location = New System.Drawing.Point(288, 12)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox17.Text = "CheckBox17"
        Me.chk_notClosing.Location = New System.Drawing.Point(12, 40)
        Me.chk_notClosing.Name = "chk_notClosing"
        Me.chk_notClosing.Size = New System.Drawing.Size(250, 24)
        Me.chk_notClosing.Text = "chk_notClosing"
        Me.Button1.Location = New System.Drawing.Point(288, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 28)
        Me.Button1.Text = "Button1"
        Me.Button3.Location = New System.Drawing.Point(12, 72)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 28)
        Me.Button3.Text = "Button3"
        Me.Button4.Location = New System.Drawing.Point(288, 72)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 28)
        Me.Button4.Text = "Button4"
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 24)
        Me.Label2.Text = "Label2"
        Me.Label4.Location = New System.Drawing.Point(288, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 24)
        Me.Label4.Text = "Label4"
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 40)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel1.Text = "LinkLabel1"
        Me.ShortcutCheck.Location = New System.Drawing.Point(288, 40)
        Me.ShortcutCheck.Name = "ShortcutCheck"
        Me.ShortcutCheck.Size = New System.Drawing.Size(250, 24)
        Me.ShortcutCheck.Text = "ShortcutCheck"
        Me.Button5.Location = New System.Drawing.Point(12, 68)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 28)
        Me.Button5.Text = "Button5"
        Me.Button6.Location = New System.Drawing.Point(288, 68)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 28)
        Me.Button6.Text = "Button6"
        Me.Label5.Location = New System.Drawing.Point(12, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 24)
        Me.Label5.Text = "Label5"
        Me.FontCombo.Location = New System.Drawing.Point(288, 12)
        Me.FontCombo.Name = "FontCombo"
        Me.FontCombo.Size = New System.Drawing.Size(250, 24)
        Me.ShortcutCombo.Location = New System.Drawing.Point(12, 40)
        Me.ShortcutCombo.Name = "ShortcutCombo"
        Me.ShortcutCombo.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox18.Location = New System.Drawing.Point(288, 40)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox18.Text = "CheckBox18"
        Me.HistoryCheck.Location = New System.Drawing.Point(12, 68)
        Me.HistoryCheck.Name = "HistoryCheck"
        Me.HistoryCheck.Size = New System.Drawing.Size(250, 24)
        Me.HistoryCheck.Text = "HistoryCheck"
        Me.Button11.Location = New System.Drawing.Point(288, 68)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(120, 28)
        Me.Button11.Text = "Button11"
        Me.WpsMenuCheck.Location = New System.Drawing.Point(12, 12)
        Me.WpsMenuCheck.Name = "WpsMenuCheck"
        Me.WpsMenuCheck.Size = New System.Drawing.Size(250, 24)
        Me.WpsMenuCheck.Text = "WpsMenuCheck"
        Me.WpsRibbonCheck.Location = New System.Drawing.Point(288, 12)
        Me.WpsRibbonCheck.Name = "WpsRibbonCheck"
        Me.WpsRibbonCheck.Size = New System.Drawing.Size(250, 24)
        Me.WpsRibbonCheck.Text = "WpsRibbonCheck"
        Me.Label6.Location = New System.Drawing.Point(12, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(250, 24)
        Me.Label6.Text = "Label6"
        Me.NewestBB.Location = New System.Drawing.Point(288, 40)
        Me.NewestBB.Name = "NewestBB"
        Me.NewestBB.Size = New System.Drawing.Size(250, 24)
        Me.NewestBB.Text = "NewestBB"
        Me.Label7.Location = New System.Drawing.Point(12, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(250, 24)
        Me.Label7.Text = "Label7"
        Me.TextBox1.Location = New System.Drawing.Point(288, 68)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(250, 24)
        Me.TextBox1.Text = "TextBox1"
        Me.Label8.Location = New System.Drawing.Point(12, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(250, 24)
        Me.Label8.Text = "Label8"
        Me.Button7.Location = New System.Drawing.Point(288, 96)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 28)
        Me.Button7.Text = "Button7"
        Me.DataButton.Location = New System.Drawing.Point(12, 128)
        Me.DataButton.Name = "DataButton"
        Me.DataButton.Size = New System.Drawing.Size(120, 28)
        Me.DataButton.Text = "DataButton"
        Me.Label9.Location = New System.Drawing.Point(12, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(250, 24)
        Me.Label9.Text = "Label9"
        Me.Label10.Location = New System.Drawing.Point(288, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(250, 24)
        Me.Label10.Text = "Label10"
        Me.ZoomCombo.Location = New System.Drawing.Point(12, 40)
        Me.ZoomCombo.Name = "ZoomCombo"
        Me.ZoomCombo.Size = New System.Drawing.Size(250, 24)
        Me.ZoomCheck.Location = New System.Drawing.Point(288, 40)
        Me.ZoomCheck.Name = "ZoomCheck"
        Me.ZoomCheck.Size = New System.Drawing.Size(250, 24)
        Me.ZoomCheck.Text = "ZoomCheck"
        Me.Label11.Location = New System.Drawing.Point(12, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(250, 24)
        Me.Label11.Text = "Label11"
        Me.LinkLabel2.Location = New System.Drawing.Point(288, 68)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel2.Text = "LinkLabel2"
        Me.Label12.Location = New System.Drawing.Point(12, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(250, 24)
        Me.Label12.Text = "Label12"
        Me.ComboBox2.Location = New System.Drawing.Point(288, 96)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox19.Location = New System.Drawing.Point(12, 124)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox19.Text = "CheckBox19"
        Me.CheckBox20.Location = New System.Drawing.Point(288, 124)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox20.Text = "CheckBox20"
        Me.CheckBox21.Location = New System.Drawing.Point(12, 152)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(250, 24)
        Me.CheckBox21.Text = "CheckBox21"
        Me.StatusBarCheck.Location = New System.Drawing.Point(288, 152)
        Me.StatusBarCheck.Name = "StatusBarCheck"
        Me.StatusBarCheck.Size = New System.Drawing.Size(250, 24)
        Me.StatusBarCheck.Text = "StatusBarCheck"
        '
        'SF_group
        '
        Me.SF_group.Controls.Add(Me.Label13)
        Me.SF_group.Controls.Add(Me.ScopeSheetRadio)
        Me.SF_group.Controls.Add(Me.ScopeWorkbookRadio)
        Me.SF_group.Controls.Add(Me.ScopeRangeRadio)
        Me.SF_group.Location = New System.Drawing.Point(12, 180)
        Me.SF_group.Name = "SF_group"
        Me.SF_group.Size = New System.Drawing.Size(528, 84)
        Me.SF_group.Text = "SF_group"
        Me.Button8.Location = New System.Drawing.Point(12, 270)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(120, 28)
        Me.Button8.Text = "Button8"
        Me.Button9.Location = New System.Drawing.Point(288, 270)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(120, 28)
        Me.Button9.Text = "Button9"
        Me.Button10.Location = New System.Drawing.Point(12, 302)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(120, 28)
        Me.Button10.Text = "Button10"
        Me.Label13.Location = New System.Drawing.Point(12, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(246, 24)
        Me.Label13.Text = "Label13"
        Me.ScopeSheetRadio.Location = New System.Drawing.Point(276, 20)
        Me.ScopeSheetRadio.Name = "ScopeSheetRadio"
        Me.ScopeSheetRadio.Size = New System.Drawing.Size(246, 24)
        Me.ScopeSheetRadio.Text = "ScopeSheetRadio"
        Me.ScopeWorkbookRadio.Location = New System.Drawing.Point(12, 48)
        Me.ScopeWorkbookRadio.Name = "ScopeWorkbookRadio"
        Me.ScopeWorkbookRadio.Size = New System.Drawing.Size(246, 24)
        Me.ScopeWorkbookRadio.Text = "ScopeWorkbookRadio"
        Me.ScopeRangeRadio.Location = New System.Drawing.Point(276, 48)
        Me.ScopeRangeRadio.Name = "ScopeRangeRadio"
        Me.ScopeRangeRadio.Size = New System.Drawing.Size(246, 24)
        Me.ScopeRangeRadio.Text = "ScopeRangeRadio"
        '
        'SettingsDialog
        '
        Me.ClientSize = New System.Drawing.Size(584, 522)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "SettingsDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SettingsDialog"
        Me.SF_group.ResumeLayout(False)
        Me.ShortcutsGroup.ResumeLayout(False)
        Me.OtherOptionsGroup.ResumeLayout(False)
        Me.GeneralOptionsGroup.ResumeLayout(False)
        Me.缩放比例.ResumeLayout(False)
        Me.WpsTab.ResumeLayout(False)
        Me.快捷键.ResumeLayout(False)
        Me.卸载.ResumeLayout(False)
        Me.其他.ResumeLayout(False)
        Me.注册.ResumeLayout(False)
        Me.显示设置.ResumeLayout(False)
        Me.功能区.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        End Sub

        ' Lists a split button's item labels under the active cell, one row each, as FillGallery does a gallery's.
        Public Sub hqsubSplit(XX As Microsoft.Office.Tools.Ribbon.RibbonSplitButton)
            For Each btn As Object In XX.Items
                ExcelExport.AddinGlobals.ExcelApp.Cells(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Row + 1, 1).Select()
                ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value = btn.Label
            Next
        End Sub
    End Class
End Namespace
