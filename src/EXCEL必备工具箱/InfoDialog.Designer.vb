Namespace EXCEL必备工具箱
Partial Class InfoDialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabel1 As LinkLabel
    Public WithEvents Label38 As Label
    Friend WithEvents lowerAmountTab As TabPage
    Public WithEvents Label39 As Label
    Friend WithEvents colorSumTab As TabPage
    Public WithEvents Label40 As Label
    Public WithEvents Label41 As Label
    Friend WithEvents regexTab As TabPage
    Public WithEvents Label44 As Label
    Public WithEvents Label42 As Label
    Public WithEvents Label43 As Label
    Public WithEvents Label46 As Label
    Public WithEvents Label45 As Label
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents companyNameTab As TabPage
    Friend WithEvents LinkLabel4 As LinkLabel
    Public WithEvents Label47 As Label
    Public WithEvents Label48 As Label
    Public WithEvents Label49 As Label
    Public WithEvents Label50 As Label
    Public WithEvents Label52 As Label
    Public WithEvents Label53 As Label
    Public WithEvents Label54 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label13 As Label
    Friend WithEvents Label55 As Label
    Public WithEvents Label59 As Label
    Public WithEvents Label58 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents LinkLabel8 As LinkLabel
    Friend WithEvents LinkLabel7 As LinkLabel
    Friend WithEvents LinkLabel9 As LinkLabel
    Public WithEvents Label18 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents LinkLabel11 As LinkLabel
    Friend WithEvents Label62 As Label
    Friend WithEvents dateDiffTab As TabPage
End Class
End Namespace
