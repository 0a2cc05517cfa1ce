' The ribbon's layout (the designer piece), in the VSTO designer's style: one tab, its groups, one control per
' handler (attached by the handler's Handles clause) and the controls other code reads.
Namespace EXCEL必备工具箱
Partial Public Class ExcelToolsRibbon
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是组件设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Tab1 = Me.Factory.CreateRibbonTab
        Me.grpBG = Me.Factory.CreateRibbonGroup
        Me.GrpPL = Me.Factory.CreateRibbonGroup
        Me.grpCLGJ = Me.Factory.CreateRibbonGroup
        Me.GRP_HUI = Me.Factory.CreateRibbonGroup
        Me.grpRG = Me.Factory.CreateRibbonGroup
        Me.Button1 = Me.Factory.CreateRibbonButton
        Me.Button2 = Me.Factory.CreateRibbonButton
        Me.Button3 = Me.Factory.CreateRibbonButton
        Me.Button4 = Me.Factory.CreateRibbonButton
        Me.Button5 = Me.Factory.CreateRibbonButton
        Me.Button6 = Me.Factory.CreateRibbonButton
        Me.Button7 = Me.Factory.CreateRibbonButton
        Me.Button8 = Me.Factory.CreateRibbonButton
        Me.Button9 = Me.Factory.CreateRibbonButton
        Me.Button10 = Me.Factory.CreateRibbonButton
        Me.Button11 = Me.Factory.CreateRibbonButton
        Me.Button12 = Me.Factory.CreateRibbonButton
        Me.Button13 = Me.Factory.CreateRibbonButton
        Me.Button14 = Me.Factory.CreateRibbonButton
        Me.Button15 = Me.Factory.CreateRibbonButton
        Me.Button16 = Me.Factory.CreateRibbonButton
        Me.Button17 = Me.Factory.CreateRibbonButton
        Me.Button18 = Me.Factory.CreateRibbonButton
        Me.Button19 = Me.Factory.CreateRibbonButton
        Me.Button20 = Me.Factory.CreateRibbonButton
        Me.Button21 = Me.Factory.CreateRibbonButton
        Me.Button22 = Me.Factory.CreateRibbonButton
        Me.Button23 = Me.Factory.CreateRibbonButton
        Me.Button24 = Me.Factory.CreateRibbonButton
        Me.Button25 = Me.Factory.CreateRibbonButton
        Me.Button26 = Me.Factory.CreateRibbonButton
        Me.Button27 = Me.Factory.CreateRibbonButton
        Me.Button28 = Me.Factory.CreateRibbonButton
        Me.Button29 = Me.Factory.CreateRibbonButton
        Me.Button30 = Me.Factory.CreateRibbonButton
        Me.Button31 = Me.Factory.CreateRibbonButton
        Me.Button32 = Me.Factory.CreateRibbonButton
        Me.Button33 = Me.Factory.CreateRibbonButton
        Me.Button34 = Me.Factory.CreateRibbonButton
        Me.Button35 = Me.Factory.CreateRibbonButton
        Me.Button36 = Me.Factory.CreateRibbonButton
        Me.Button37 = Me.Factory.CreateRibbonButton
        Me.rbQYYC = Me.Factory.CreateRibbonToggleButton
        Me.DH = Me.Factory.CreateRibbonToggleButton
        Me.FZKCH = Me.Factory.CreateRibbonToggleButton
        Me.DayLight = Me.Factory.CreateRibbonToggleButton
        Me.chkTPYL = Me.Factory.CreateRibbonCheckBox
        Me.YJ = Me.Factory.CreateRibbonButton
        Me.HBD = Me.Factory.CreateRibbonButton
        Me.ZXBZ = Me.Factory.CreateRibbonButton
        Me.PJ = Me.Factory.CreateRibbonButton
        Me.MB = Me.Factory.CreateRibbonButton
        Me.ZWZS = Me.Factory.CreateRibbonGallery
        Me.Button38 = Me.Factory.CreateRibbonButton
        Me.Button39 = Me.Factory.CreateRibbonButton
        Me.Button40 = Me.Factory.CreateRibbonButton
        Me.Button41 = Me.Factory.CreateRibbonButton
        Me.Tab1.SuspendLayout()
        Me.grpBG.SuspendLayout()
        Me.GrpPL.SuspendLayout()
        Me.grpCLGJ.SuspendLayout()
        Me.GRP_HUI.SuspendLayout()
        Me.grpRG.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Groups.Add(Me.grpBG)
        Me.Tab1.Groups.Add(Me.GrpPL)
        Me.Tab1.Groups.Add(Me.grpCLGJ)
        Me.Tab1.Groups.Add(Me.GRP_HUI)
        Me.Tab1.Groups.Add(Me.grpRG)
        Me.Tab1.Label = "EXCEL必备工具箱"
        Me.Tab1.Name = "Tab1"
        '
        'grpBG
        '
        Me.grpBG.Items.Add(Me.Button1)
        Me.grpBG.Items.Add(Me.Button2)
        Me.grpBG.Items.Add(Me.Button3)
        Me.grpBG.Items.Add(Me.Button4)
        Me.grpBG.Items.Add(Me.Button5)
        Me.grpBG.Items.Add(Me.Button6)
        Me.grpBG.Label = "BG"
        Me.grpBG.Name = "grpBG"
        '
        'GrpPL
        '
        Me.GrpPL.Items.Add(Me.Button7)
        Me.GrpPL.Items.Add(Me.Button8)
        Me.GrpPL.Items.Add(Me.Button9)
        Me.GrpPL.Items.Add(Me.Button10)
        Me.GrpPL.Items.Add(Me.Button11)
        Me.GrpPL.Items.Add(Me.Button12)
        Me.GrpPL.Items.Add(Me.Button13)
        Me.GrpPL.Items.Add(Me.Button14)
        Me.GrpPL.Items.Add(Me.Button15)
        Me.GrpPL.Items.Add(Me.Button16)
        Me.GrpPL.Label = "PL"
        Me.GrpPL.Name = "GrpPL"
        '
        'grpCLGJ
        '
        Me.grpCLGJ.Items.Add(Me.Button17)
        Me.grpCLGJ.Items.Add(Me.Button18)
        Me.grpCLGJ.Items.Add(Me.Button19)
        Me.grpCLGJ.Items.Add(Me.Button20)
        Me.grpCLGJ.Items.Add(Me.Button21)
        Me.grpCLGJ.Items.Add(Me.Button22)
        Me.grpCLGJ.Items.Add(Me.Button23)
        Me.grpCLGJ.Items.Add(Me.Button24)
        Me.grpCLGJ.Items.Add(Me.Button25)
        Me.grpCLGJ.Items.Add(Me.Button26)
        Me.grpCLGJ.Items.Add(Me.Button27)
        Me.grpCLGJ.Label = "CLGJ"
        Me.grpCLGJ.Name = "grpCLGJ"
        '
        'GRP_HUI
        '
        Me.GRP_HUI.Items.Add(Me.DH)
        Me.GRP_HUI.Items.Add(Me.FZKCH)
        Me.GRP_HUI.Items.Add(Me.DayLight)
        Me.GRP_HUI.Items.Add(Me.chkTPYL)
        Me.GRP_HUI.Items.Add(Me.YJ)
        Me.GRP_HUI.Items.Add(Me.HBD)
        Me.GRP_HUI.Items.Add(Me.ZXBZ)
        Me.GRP_HUI.Items.Add(Me.PJ)
        Me.GRP_HUI.Items.Add(Me.MB)
        Me.GRP_HUI.Items.Add(Me.ZWZS)
        Me.GRP_HUI.Items.Add(Me.Button38)
        Me.GRP_HUI.Items.Add(Me.Button39)
        Me.GRP_HUI.Items.Add(Me.Button40)
        Me.GRP_HUI.Items.Add(Me.Button41)
        Me.GRP_HUI.Label = "HUI"
        Me.GRP_HUI.Name = "GRP_HUI"
        '
        'grpRG
        '
        Me.grpRG.Items.Add(Me.Button28)
        Me.grpRG.Items.Add(Me.Button29)
        Me.grpRG.Items.Add(Me.Button30)
        Me.grpRG.Items.Add(Me.Button31)
        Me.grpRG.Items.Add(Me.Button32)
        Me.grpRG.Items.Add(Me.Button33)
        Me.grpRG.Items.Add(Me.Button34)
        Me.grpRG.Items.Add(Me.Button35)
        Me.grpRG.Items.Add(Me.Button36)
        Me.grpRG.Items.Add(Me.Button37)
        Me.grpRG.Items.Add(Me.rbQYYC)
        Me.grpRG.Label = "RG"
        Me.grpRG.Name = "grpRG"
        '
        'Button1
        '
        Me.Button1.Label = "总计在上"
        Me.Button1.Name = "Button1"
        Me.Button1.ShowImage = False
        Me.Button1.Tag = Me.Button1.Label
        '
        'Button2
        '
        Me.Button2.Label = "取消合并并填充"
        Me.Button2.Name = "Button2"
        Me.Button2.ShowImage = False
        Me.Button2.Tag = Me.Button2.Label
        '
        'Button3
        '
        Me.Button3.Label = "汇总行"
        Me.Button3.Name = "Button3"
        Me.Button3.ShowImage = False
        Me.Button3.Tag = Me.Button3.Label
        '
        'Button4
        '
        Me.Button4.Label = "四舍五入"
        Me.Button4.Name = "Button4"
        Me.Button4.ShowImage = False
        Me.Button4.Tag = Me.Button4.Label
        '
        'Button5
        '
        Me.Button5.Label = "文本数值互转"
        Me.Button5.Name = "Button5"
        Me.Button5.ShowImage = False
        Me.Button5.Tag = Me.Button5.Label
        '
        'Button6
        '
        Me.Button6.Label = "按颜色区段隐藏"
        Me.Button6.Name = "Button6"
        Me.Button6.ShowImage = False
        Me.Button6.Tag = Me.Button6.Label
        '
        'Button7
        '
        Me.Button7.Label = "工资条"
        Me.Button7.Name = "Button7"
        Me.Button7.ShowImage = False
        Me.Button7.Tag = Me.Button7.Label
        '
        'Button8
        '
        Me.Button8.Label = "ZHWYDZD"
        Me.Button8.Name = "Button8"
        Me.Button8.ShowImage = False
        Me.Button8.Tag = Me.Button8.Label
        '
        'Button9
        '
        Me.Button9.Label = "liucai"
        Me.Button9.Name = "Button9"
        Me.Button9.ShowImage = False
        Me.Button9.Tag = Me.Button9.Label
        '
        'Button10
        '
        Me.Button10.Label = "doub"
        Me.Button10.Name = "Button10"
        Me.Button10.ShowImage = False
        Me.Button10.Tag = Me.Button10.Label
        '
        'Button11
        '
        Me.Button11.Label = "批量导出单元格图片"
        Me.Button11.Name = "Button11"
        Me.Button11.ShowImage = False
        Me.Button11.Tag = Me.Button11.Label
        '
        'Button12
        '
        Me.Button12.Label = "标签"
        Me.Button12.Name = "Button12"
        Me.Button12.ShowImage = False
        Me.Button12.Tag = Me.Button12.Label
        '
        'Button13
        '
        Me.Button13.Label = ResourceStrings.StringTable.GetString(142964)
        Me.Button13.Name = "Button13"
        Me.Button13.ShowImage = False
        Me.Button13.Tag = Me.Button13.Label
        '
        'Button14
        '
        Me.Button14.Label = "电子邮件联系"
        Me.Button14.Name = "Button14"
        Me.Button14.ShowImage = False
        Me.Button14.Tag = Me.Button14.Label
        '
        'Button15
        '
        Me.Button15.Label = "shuju"
        Me.Button15.Name = "Button15"
        Me.Button15.ShowImage = False
        Me.Button15.Tag = Me.Button15.Label
        '
        'Button16
        '
        Me.Button16.Label = "TagHolder"
        Me.Button16.Name = "Button16"
        Me.Button16.ShowImage = False
        Me.Button16.Tag = Me.Button16.Label
        '
        'Button17
        '
        Me.Button17.Label = ResourceStrings.StringTable.GetString(6154)
        Me.Button17.Name = "Button17"
        Me.Button17.ShowImage = False
        Me.Button17.Tag = Me.Button17.Label
        '
        'Button18
        '
        Me.Button18.Label = ResourceStrings.StringTable.GetString(6192)
        Me.Button18.Name = "Button18"
        Me.Button18.ShowImage = False
        Me.Button18.Tag = Me.Button18.Label
        '
        'Button19
        '
        Me.Button19.Label = ResourceStrings.StringTable.GetString(6256)
        Me.Button19.Name = "Button19"
        Me.Button19.ShowImage = False
        Me.Button19.Tag = Me.Button19.Label
        '
        'Button20
        '
        Me.Button20.Label = "制表【TYRQ】"
        Me.Button20.Name = "Button20"
        Me.Button20.ShowImage = False
        Me.Button20.Tag = Me.Button20.Label
        '
        'Button21
        '
        Me.Button21.Label = "InfoDialog"
        Me.Button21.Name = "Button21"
        Me.Button21.ShowImage = False
        Me.Button21.Tag = Me.Button21.Label
        '
        'Button22
        '
        Me.Button22.Label = "DataForm"
        Me.Button22.Name = "Button22"
        Me.Button22.ShowImage = False
        Me.Button22.Tag = Me.Button22.Label
        '
        'Button23
        '
        Me.Button23.Label = "WorkbookForm"
        Me.Button23.Name = "Button23"
        Me.Button23.ShowImage = False
        Me.Button23.Tag = Me.Button23.Label
        '
        'Button24
        '
        Me.Button24.Label = "StatusForm"
        Me.Button24.Name = "Button24"
        Me.Button24.ShowImage = False
        Me.Button24.Tag = Me.Button24.Label
        '
        'Button25
        '
        Me.Button25.Label = "SelectionForm"
        Me.Button25.Name = "Button25"
        Me.Button25.ShowImage = False
        Me.Button25.Tag = Me.Button25.Label
        '
        'Button26
        '
        Me.Button26.Label = "ResultForm"
        Me.Button26.Name = "Button26"
        Me.Button26.ShowImage = False
        Me.Button26.Tag = Me.Button26.Label
        '
        'Button27
        '
        Me.Button27.Label = "ToolForm"
        Me.Button27.Name = "Button27"
        Me.Button27.ShowImage = False
        Me.Button27.Tag = Me.Button27.Label
        '
        'Button28
        '
        Me.Button28.Label = "SettingsForm"
        Me.Button28.Name = "Button28"
        Me.Button28.ShowImage = False
        Me.Button28.Tag = Me.Button28.Label
        '
        'Button29
        '
        Me.Button29.Label = "RefreshTool"
        Me.Button29.Name = "Button29"
        Me.Button29.ShowImage = False
        Me.Button29.Tag = Me.Button29.Label
        '
        'Button30
        '
        Me.Button30.Label = "ApplyTool"
        Me.Button30.Name = "Button30"
        Me.Button30.ShowImage = False
        Me.Button30.Tag = Me.Button30.Label
        '
        'Button31
        '
        Me.Button31.Label = "UpdateTool"
        Me.Button31.Name = "Button31"
        Me.Button31.ShowImage = False
        Me.Button31.Tag = Me.Button31.Label
        '
        'Button32
        '
        Me.Button32.Label = "帮助"
        Me.Button32.Name = "Button32"
        Me.Button32.ShowImage = False
        Me.Button32.Tag = Me.Button32.Label
        '
        'Button33
        '
        Me.Button33.Label = "进度"
        Me.Button33.Name = "Button33"
        Me.Button33.ShowImage = False
        Me.Button33.Tag = Me.Button33.Label
        '
        'Button34
        '
        Me.Button34.Label = "LogForm"
        Me.Button34.Name = "Button34"
        Me.Button34.ShowImage = False
        Me.Button34.Tag = Me.Button34.Label
        '
        'Button35
        '
        Me.Button35.Label = "ExcelReportForm"
        Me.Button35.Name = "Button35"
        Me.Button35.ShowImage = False
        Me.Button35.Tag = Me.Button35.Label
        '
        'Button36
        '
        Me.Button36.Label = "FormatForm"
        Me.Button36.Name = "Button36"
        Me.Button36.ShowImage = False
        Me.Button36.Tag = Me.Button36.Label
        '
        'Button37
        '
        Me.Button37.Label = "PreviewForm"
        Me.Button37.Name = "Button37"
        Me.Button37.ShowImage = False
        Me.Button37.Tag = Me.Button37.Label
        '
        'rbQYYC
        '
        Me.rbQYYC.Label = ResourceStrings.StringTable.GetString(7818)
        Me.rbQYYC.Name = "rbQYYC"
        Me.rbQYYC.ShowImage = False
        Me.rbQYYC.Tag = Me.rbQYYC.Label
        '
        'DH
        '
        Me.DH.Label = "DH"
        Me.DH.Name = "DH"
        Me.DH.ShowImage = False
        Me.DH.Tag = Me.DH.Label
        '
        'FZKCH
        '
        Me.FZKCH.Label = "FZKCH"
        Me.FZKCH.Name = "FZKCH"
        Me.FZKCH.ShowImage = False
        Me.FZKCH.Tag = Me.FZKCH.Label
        '
        'DayLight
        '
        Me.DayLight.Label = "DayLight"
        Me.DayLight.Name = "DayLight"
        Me.DayLight.ShowImage = False
        Me.DayLight.Tag = Me.DayLight.Label
        '
        'chkTPYL
        '
        Me.chkTPYL.Label = "TPYL"
        Me.chkTPYL.Name = "chkTPYL"
        Me.chkTPYL.ShowImage = False
        Me.chkTPYL.Tag = Me.chkTPYL.Label
        '
        'YJ
        '
        Me.YJ.Label = "YJ"
        Me.YJ.Name = "YJ"
        Me.YJ.ShowImage = False
        Me.YJ.Tag = Me.YJ.Label
        '
        'HBD
        '
        Me.HBD.Label = "HBD"
        Me.HBD.Name = "HBD"
        Me.HBD.ShowImage = False
        Me.HBD.Tag = Me.HBD.Label
        '
        'ZXBZ
        '
        Me.ZXBZ.Label = "ZXBZ"
        Me.ZXBZ.Name = "ZXBZ"
        Me.ZXBZ.ShowImage = False
        Me.ZXBZ.Tag = Me.ZXBZ.Label
        '
        'PJ
        '
        Me.PJ.Label = "PJ"
        Me.PJ.Name = "PJ"
        Me.PJ.ShowImage = False
        Me.PJ.Tag = Me.PJ.Label
        '
        'MB
        '
        Me.MB.Label = "MB"
        Me.MB.Name = "MB"
        Me.MB.ShowImage = False
        Me.MB.Tag = Me.MB.Label
        '
        'ZWZS
        '
        Me.ZWZS.Label = "ZWZS"
        Me.ZWZS.Name = "ZWZS"
        Me.ZWZS.ShowImage = False
        Me.ZWZS.Tag = Me.ZWZS.Label
        '
        'Button38
        '
        Me.Button38.Label = "添加一级菜单"
        Me.Button38.Name = "Button38"
        Me.Button38.ShowImage = False
        Me.Button38.Tag = Me.Button38.Label
        '
        'Button39
        '
        Me.Button39.Label = "设置"
        Me.Button39.Name = "Button39"
        Me.Button39.ShowImage = False
        Me.Button39.Tag = Me.Button39.Label
        '
        'Button40
        '
        Me.Button40.Label = StringResources.StringResources.GetString(675240)
        Me.Button40.Name = "Button40"
        Me.Button40.ShowImage = False
        Me.Button40.Tag = Me.Button40.Label
        '
        'Button41
        '
        Me.Button41.Label = "帮助关于"
        Me.Button41.Name = "Button41"
        Me.Button41.ShowImage = False
        Me.Button41.Tag = Me.Button41.Label
        '
        'ExcelToolsRibbon
        '
        Me.Name = "ExcelToolsRibbon"
        Me.RibbonType = "Microsoft.Excel.Workbook"
        Me.Tabs.Add(Me.Tab1)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.grpBG.ResumeLayout(False)
        Me.grpBG.PerformLayout()
        Me.GrpPL.ResumeLayout(False)
        Me.GrpPL.PerformLayout()
        Me.grpCLGJ.ResumeLayout(False)
        Me.grpCLGJ.PerformLayout()
        Me.GRP_HUI.ResumeLayout(False)
        Me.GRP_HUI.PerformLayout()
        Me.grpRG.ResumeLayout(False)
        Me.grpRG.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents grpBG As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents GrpPL As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents grpCLGJ As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents GRP_HUI As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents grpRG As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Button1 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button2 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button3 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button4 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button5 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button6 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button7 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button8 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button9 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button10 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button11 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button12 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button13 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button14 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button15 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button16 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button17 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button18 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button19 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button20 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button21 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button22 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button23 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button24 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button25 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button26 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button27 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button28 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button29 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button30 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button31 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button32 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button33 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button34 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button35 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button36 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button37 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbQYYC As Microsoft.Office.Tools.Ribbon.RibbonToggleButton
    Friend WithEvents DH As Microsoft.Office.Tools.Ribbon.RibbonToggleButton
    Friend WithEvents FZKCH As Microsoft.Office.Tools.Ribbon.RibbonToggleButton
    Friend WithEvents DayLight As Microsoft.Office.Tools.Ribbon.RibbonToggleButton
    Friend WithEvents chkTPYL As Microsoft.Office.Tools.Ribbon.RibbonCheckBox
    Friend WithEvents YJ As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents HBD As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ZXBZ As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents PJ As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents MB As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents ZWZS As Microsoft.Office.Tools.Ribbon.RibbonGallery
    Friend WithEvents Button38 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button39 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button40 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button41 As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
End Namespace
