Namespace EXCEL必备工具箱
    ' The info page the ribbon's InfoDialog opens: its layout, which no
    ' piece holds (the designer pieces only declare the controls), placed plainly with the controls'
    ' names as texts; and the check its Load runs before laying out the controls.
    Partial Public Class InfoDialog
        Public Sub New()
            InitializeComponent()
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.lowerAmountTab = New System.Windows.Forms.TabPage()
        Me.colorSumTab = New System.Windows.Forms.TabPage()
        Me.regexTab = New System.Windows.Forms.TabPage()
        Me.companyNameTab = New System.Windows.Forms.TabPage()
        Me.dateDiffTab = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.lowerAmountTab)
        Me.TabControl1.Controls.Add(Me.colorSumTab)
        Me.TabControl1.Controls.Add(Me.regexTab)
        Me.TabControl1.Controls.Add(Me.companyNameTab)
        Me.TabControl1.Controls.Add(Me.dateDiffTab)
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(696, 420)
        '
        'lowerAmountTab
        '
        Me.lowerAmountTab.Controls.Add(Me.Label1)
        Me.lowerAmountTab.Controls.Add(Me.Label2)
        Me.lowerAmountTab.Controls.Add(Me.Label3)
        Me.lowerAmountTab.Controls.Add(Me.Label4)
        Me.lowerAmountTab.Controls.Add(Me.Label5)
        Me.lowerAmountTab.Controls.Add(Me.Label6)
        Me.lowerAmountTab.Controls.Add(Me.Label7)
        Me.lowerAmountTab.Controls.Add(Me.Label8)
        Me.lowerAmountTab.Controls.Add(Me.Label9)
        Me.lowerAmountTab.Controls.Add(Me.Label10)
        Me.lowerAmountTab.Controls.Add(Me.Label11)
        Me.lowerAmountTab.Controls.Add(Me.Label12)
        Me.lowerAmountTab.Controls.Add(Me.Label13)
        Me.lowerAmountTab.Controls.Add(Me.Label14)
        Me.lowerAmountTab.Controls.Add(Me.Label15)
        Me.lowerAmountTab.Controls.Add(Me.Label16)
        Me.lowerAmountTab.Controls.Add(Me.Label17)
        Me.lowerAmountTab.Name = "lowerAmountTab"
        Me.lowerAmountTab.Text = "lowerAmountTab"
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(324, 22)
        Me.Label1.Text = "Label1"
        Me.Label2.Location = New System.Drawing.Point(348, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(324, 22)
        Me.Label2.Text = "Label2"
        Me.Label3.Location = New System.Drawing.Point(12, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(324, 22)
        Me.Label3.Text = "Label3"
        Me.Label4.Location = New System.Drawing.Point(348, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(324, 22)
        Me.Label4.Text = "Label4"
        Me.Label5.Location = New System.Drawing.Point(12, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(324, 22)
        Me.Label5.Text = "Label5"
        Me.Label6.Location = New System.Drawing.Point(348, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(324, 22)
        Me.Label6.Text = "Label6"
        Me.Label7.Location = New System.Drawing.Point(12, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(324, 22)
        Me.Label7.Text = "Label7"
        Me.Label8.Location = New System.Drawing.Point(348, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(324, 22)
        Me.Label8.Text = "Label8"
        Me.Label9.Location = New System.Drawing.Point(12, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(324, 22)
        Me.Label9.Text = "Label9"
        Me.Label10.Location = New System.Drawing.Point(348, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(324, 22)
        Me.Label10.Text = "Label10"
        Me.Label11.Location = New System.Drawing.Point(12, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(324, 22)
        Me.Label11.Text = "Label11"
        Me.Label12.Location = New System.Drawing.Point(348, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(324, 22)
        Me.Label12.Text = "Label12"
        Me.Label13.Location = New System.Drawing.Point(12, 168)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(324, 22)
        Me.Label13.Text = "Label13"
        Me.Label14.Location = New System.Drawing.Point(348, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(324, 22)
        Me.Label14.Text = "Label14"
        Me.Label15.Location = New System.Drawing.Point(12, 194)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(324, 22)
        Me.Label15.Text = "Label15"
        Me.Label16.Location = New System.Drawing.Point(348, 194)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(324, 22)
        Me.Label16.Text = "Label16"
        Me.Label17.Location = New System.Drawing.Point(12, 220)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(324, 22)
        Me.Label17.Text = "Label17"
        '
        'colorSumTab
        '
        Me.colorSumTab.Controls.Add(Me.Label18)
        Me.colorSumTab.Controls.Add(Me.Label19)
        Me.colorSumTab.Controls.Add(Me.Label20)
        Me.colorSumTab.Controls.Add(Me.Label22)
        Me.colorSumTab.Controls.Add(Me.Label23)
        Me.colorSumTab.Controls.Add(Me.Label24)
        Me.colorSumTab.Controls.Add(Me.Label25)
        Me.colorSumTab.Controls.Add(Me.Label26)
        Me.colorSumTab.Controls.Add(Me.Label27)
        Me.colorSumTab.Controls.Add(Me.Label28)
        Me.colorSumTab.Controls.Add(Me.Label29)
        Me.colorSumTab.Controls.Add(Me.Label30)
        Me.colorSumTab.Controls.Add(Me.Label31)
        Me.colorSumTab.Controls.Add(Me.Label32)
        Me.colorSumTab.Controls.Add(Me.Label34)
        Me.colorSumTab.Controls.Add(Me.Label35)
        Me.colorSumTab.Controls.Add(Me.Label36)
        Me.colorSumTab.Name = "colorSumTab"
        Me.colorSumTab.Text = "colorSumTab"
        Me.Label18.Location = New System.Drawing.Point(12, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(324, 22)
        Me.Label18.Text = "Label18"
        Me.Label19.Location = New System.Drawing.Point(348, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(324, 22)
        Me.Label19.Text = "Label19"
        Me.Label20.Location = New System.Drawing.Point(12, 38)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(324, 22)
        Me.Label20.Text = "Label20"
        Me.Label22.Location = New System.Drawing.Point(348, 38)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(324, 22)
        Me.Label22.Text = "Label22"
        Me.Label23.Location = New System.Drawing.Point(12, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(324, 22)
        Me.Label23.Text = "Label23"
        Me.Label24.Location = New System.Drawing.Point(348, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(324, 22)
        Me.Label24.Text = "Label24"
        Me.Label25.Location = New System.Drawing.Point(12, 90)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(324, 22)
        Me.Label25.Text = "Label25"
        Me.Label26.Location = New System.Drawing.Point(348, 90)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(324, 22)
        Me.Label26.Text = "Label26"
        Me.Label27.Location = New System.Drawing.Point(12, 116)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(324, 22)
        Me.Label27.Text = "Label27"
        Me.Label28.Location = New System.Drawing.Point(348, 116)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(324, 22)
        Me.Label28.Text = "Label28"
        Me.Label29.Location = New System.Drawing.Point(12, 142)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(324, 22)
        Me.Label29.Text = "Label29"
        Me.Label30.Location = New System.Drawing.Point(348, 142)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(324, 22)
        Me.Label30.Text = "Label30"
        Me.Label31.Location = New System.Drawing.Point(12, 168)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(324, 22)
        Me.Label31.Text = "Label31"
        Me.Label32.Location = New System.Drawing.Point(348, 168)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(324, 22)
        Me.Label32.Text = "Label32"
        Me.Label34.Location = New System.Drawing.Point(12, 194)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(324, 22)
        Me.Label34.Text = "Label34"
        Me.Label35.Location = New System.Drawing.Point(348, 194)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(324, 22)
        Me.Label35.Text = "Label35"
        Me.Label36.Location = New System.Drawing.Point(12, 220)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(324, 22)
        Me.Label36.Text = "Label36"
        '
        'regexTab
        '
        Me.regexTab.Controls.Add(Me.Label37)
        Me.regexTab.Controls.Add(Me.Label38)
        Me.regexTab.Controls.Add(Me.Label39)
        Me.regexTab.Controls.Add(Me.Label40)
        Me.regexTab.Controls.Add(Me.Label41)
        Me.regexTab.Controls.Add(Me.Label42)
        Me.regexTab.Controls.Add(Me.Label43)
        Me.regexTab.Controls.Add(Me.Label44)
        Me.regexTab.Controls.Add(Me.Label45)
        Me.regexTab.Controls.Add(Me.Label46)
        Me.regexTab.Controls.Add(Me.Label47)
        Me.regexTab.Controls.Add(Me.Label48)
        Me.regexTab.Controls.Add(Me.Label49)
        Me.regexTab.Controls.Add(Me.Label50)
        Me.regexTab.Controls.Add(Me.Label51)
        Me.regexTab.Controls.Add(Me.Label52)
        Me.regexTab.Controls.Add(Me.Label53)
        Me.regexTab.Name = "regexTab"
        Me.regexTab.Text = "regexTab"
        Me.Label37.Location = New System.Drawing.Point(12, 12)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(324, 22)
        Me.Label37.Text = "Label37"
        Me.Label38.Location = New System.Drawing.Point(348, 12)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(324, 22)
        Me.Label38.Text = "Label38"
        Me.Label39.Location = New System.Drawing.Point(12, 38)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(324, 22)
        Me.Label39.Text = "Label39"
        Me.Label40.Location = New System.Drawing.Point(348, 38)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(324, 22)
        Me.Label40.Text = "Label40"
        Me.Label41.Location = New System.Drawing.Point(12, 64)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(324, 22)
        Me.Label41.Text = "Label41"
        Me.Label42.Location = New System.Drawing.Point(348, 64)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(324, 22)
        Me.Label42.Text = "Label42"
        Me.Label43.Location = New System.Drawing.Point(12, 90)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(324, 22)
        Me.Label43.Text = "Label43"
        Me.Label44.Location = New System.Drawing.Point(348, 90)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(324, 22)
        Me.Label44.Text = "Label44"
        Me.Label45.Location = New System.Drawing.Point(12, 116)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(324, 22)
        Me.Label45.Text = "Label45"
        Me.Label46.Location = New System.Drawing.Point(348, 116)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(324, 22)
        Me.Label46.Text = "Label46"
        Me.Label47.Location = New System.Drawing.Point(12, 142)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(324, 22)
        Me.Label47.Text = "Label47"
        Me.Label48.Location = New System.Drawing.Point(348, 142)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(324, 22)
        Me.Label48.Text = "Label48"
        Me.Label49.Location = New System.Drawing.Point(12, 168)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(324, 22)
        Me.Label49.Text = "Label49"
        Me.Label50.Location = New System.Drawing.Point(348, 168)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(324, 22)
        Me.Label50.Text = "Label50"
        Me.Label51.Location = New System.Drawing.Point(12, 194)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(324, 22)
        Me.Label51.Text = "Label51"
        Me.Label52.Location = New System.Drawing.Point(348, 194)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(324, 22)
        Me.Label52.Text = "Label52"
        Me.Label53.Location = New System.Drawing.Point(12, 220)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(324, 22)
        Me.Label53.Text = "Label53"
        '
        'companyNameTab
        '
        Me.companyNameTab.Controls.Add(Me.Label54)
        Me.companyNameTab.Controls.Add(Me.Label55)
        Me.companyNameTab.Controls.Add(Me.Label56)
        Me.companyNameTab.Controls.Add(Me.Label57)
        Me.companyNameTab.Controls.Add(Me.Label58)
        Me.companyNameTab.Controls.Add(Me.Label59)
        Me.companyNameTab.Controls.Add(Me.Label60)
        Me.companyNameTab.Controls.Add(Me.Label61)
        Me.companyNameTab.Controls.Add(Me.Label62)
        Me.companyNameTab.Controls.Add(Me.Label63)
        Me.companyNameTab.Controls.Add(Me.Label64)
        Me.companyNameTab.Controls.Add(Me.Label65)
        Me.companyNameTab.Controls.Add(Me.Label66)
        Me.companyNameTab.Controls.Add(Me.Label67)
        Me.companyNameTab.Controls.Add(Me.Label68)
        Me.companyNameTab.Controls.Add(Me.Label69)
        Me.companyNameTab.Controls.Add(Me.Label70)
        Me.companyNameTab.Name = "companyNameTab"
        Me.companyNameTab.Text = "companyNameTab"
        Me.Label54.Location = New System.Drawing.Point(12, 12)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(324, 22)
        Me.Label54.Text = "Label54"
        Me.Label55.Location = New System.Drawing.Point(348, 12)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(324, 22)
        Me.Label55.Text = "Label55"
        Me.Label56.Location = New System.Drawing.Point(12, 38)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(324, 22)
        Me.Label56.Text = "Label56"
        Me.Label57.Location = New System.Drawing.Point(348, 38)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(324, 22)
        Me.Label57.Text = "Label57"
        Me.Label58.Location = New System.Drawing.Point(12, 64)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(324, 22)
        Me.Label58.Text = "Label58"
        Me.Label59.Location = New System.Drawing.Point(348, 64)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(324, 22)
        Me.Label59.Text = "Label59"
        Me.Label60.Location = New System.Drawing.Point(12, 90)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(324, 22)
        Me.Label60.Text = "Label60"
        Me.Label61.Location = New System.Drawing.Point(348, 90)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(324, 22)
        Me.Label61.Text = "Label61"
        Me.Label62.Location = New System.Drawing.Point(12, 116)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(324, 22)
        Me.Label62.Text = "Label62"
        Me.Label63.Location = New System.Drawing.Point(348, 116)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(324, 22)
        Me.Label63.Text = "Label63"
        Me.Label64.Location = New System.Drawing.Point(12, 142)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(324, 22)
        Me.Label64.Text = "Label64"
        Me.Label65.Location = New System.Drawing.Point(348, 142)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(324, 22)
        Me.Label65.Text = "Label65"
        Me.Label66.Location = New System.Drawing.Point(12, 168)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(324, 22)
        Me.Label66.Text = "Label66"
        Me.Label67.Location = New System.Drawing.Point(348, 168)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(324, 22)
        Me.Label67.Text = "Label67"
        Me.Label68.Location = New System.Drawing.Point(12, 194)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(324, 22)
        Me.Label68.Text = "Label68"
        Me.Label69.Location = New System.Drawing.Point(348, 194)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(324, 22)
        Me.Label69.Text = "Label69"
        Me.Label70.Location = New System.Drawing.Point(12, 220)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(324, 22)
        Me.Label70.Text = "Label70"
        '
        'dateDiffTab
        '
        Me.dateDiffTab.Controls.Add(Me.Label71)
        Me.dateDiffTab.Controls.Add(Me.Label72)
        Me.dateDiffTab.Controls.Add(Me.Label73)
        Me.dateDiffTab.Controls.Add(Me.Label74)
        Me.dateDiffTab.Controls.Add(Me.Label75)
        Me.dateDiffTab.Controls.Add(Me.Label76)
        Me.dateDiffTab.Controls.Add(Me.Label77)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel1)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel2)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel3)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel4)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel7)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel8)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel9)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel10)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel11)
        Me.dateDiffTab.Controls.Add(Me.LinkLabel12)
        Me.dateDiffTab.Name = "dateDiffTab"
        Me.dateDiffTab.Text = "dateDiffTab"
        Me.Label71.Location = New System.Drawing.Point(12, 12)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(324, 22)
        Me.Label71.Text = "Label71"
        Me.Label72.Location = New System.Drawing.Point(348, 12)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(324, 22)
        Me.Label72.Text = "Label72"
        Me.Label73.Location = New System.Drawing.Point(12, 38)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(324, 22)
        Me.Label73.Text = "Label73"
        Me.Label74.Location = New System.Drawing.Point(348, 38)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(324, 22)
        Me.Label74.Text = "Label74"
        Me.Label75.Location = New System.Drawing.Point(12, 64)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(324, 22)
        Me.Label75.Text = "Label75"
        Me.Label76.Location = New System.Drawing.Point(348, 64)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(324, 22)
        Me.Label76.Text = "Label76"
        Me.Label77.Location = New System.Drawing.Point(12, 90)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(324, 22)
        Me.Label77.Text = "Label77"
        Me.LinkLabel1.Location = New System.Drawing.Point(348, 90)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        Me.LinkLabel2.Location = New System.Drawing.Point(12, 116)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "LinkLabel2"
        Me.LinkLabel3.Location = New System.Drawing.Point(348, 116)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "LinkLabel3"
        Me.LinkLabel4.Location = New System.Drawing.Point(12, 142)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "LinkLabel4"
        Me.LinkLabel7.Location = New System.Drawing.Point(348, 142)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "LinkLabel7"
        Me.LinkLabel8.Location = New System.Drawing.Point(12, 168)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "LinkLabel8"
        Me.LinkLabel9.Location = New System.Drawing.Point(348, 168)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "LinkLabel9"
        Me.LinkLabel10.Location = New System.Drawing.Point(12, 194)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "LinkLabel10"
        Me.LinkLabel11.Location = New System.Drawing.Point(348, 194)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "LinkLabel11"
        Me.LinkLabel12.Location = New System.Drawing.Point(12, 220)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(324, 22)
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "LinkLabel12"
        Me.Command2.Location = New System.Drawing.Point(372, 444)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(100, 30)
        Me.Command2.Text = "Command2"
        Me.Command1.Location = New System.Drawing.Point(484, 444)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(100, 30)
        Me.Command1.Text = "Command1"
        Me.Button1.Location = New System.Drawing.Point(596, 444)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 30)
        Me.Button1.Text = "Button1"
        '
        'InfoDialog
        '
        Me.ClientSize = New System.Drawing.Size(720, 486)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "InfoDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "InfoDialog"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        End Sub

        ' True when the named item (a file path) exists.
        Private Function IsValidInput(path As Object) As Boolean
            Return IO.File.Exists(CStr(path))
        End Function
    End Class
End Namespace
