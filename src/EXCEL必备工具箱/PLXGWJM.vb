' Declares the controls of a Windows Forms dialog as WithEvents fields of a partial form class.
' WithEvents lets Handles clauses in the class attach to these controls' events, and assigning a
' new control to a field moves those handlers to it. Public fields can be reached from other
' assemblies, while Friend fields can only be reached within this one.
Namespace EXCEL必备工具箱
Partial Public Class PLXGWJM
    Inherits System.Windows.Forms.Form

    Friend WithEvents SSTab1 As TabControl
    Public WithEvents _SSTab1_TabPage0 As TabPage
    Public WithEvents Label2 As Label
    Public WithEvents Picture2 As Panel
    Public WithEvents Azx As TextBox
    Public WithEvents Ajx As RadioButton
    Public WithEvents Asx As RadioButton
    Public WithEvents Label6 As Label
    Public WithEvents Picture1 As Panel
    Public WithEvents Azf As TextBox
    Public WithEvents Aqd As RadioButton
    Public WithEvents Ahz As RadioButton
    Public WithEvents Label1 As Label
    Public WithEvents Achk As CheckBox
    Public WithEvents _SSTab1_TabPage1 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Public WithEvents Label21 As Label
    Public WithEvents rSCLJ1 As RadioButton
    Public WithEvents Label19 As Label
    Public WithEvents rSCLJ2 As RadioButton
    Public WithEvents tSJLJ As TextBox
    Public WithEvents Label18 As Label
    Friend WithEvents TabPage2 As TabPage
    Public WithEvents Label25 As Label
    Public WithEvents Label24 As Label
    Public WithEvents Label23 As Label
    Public WithEvents DZBqy As TextBox
    Public WithEvents Label22 As Label
    Public WithEvents Button1 As Button
    Friend WithEvents TabControl1 As TabControl
    ''' <summary>
    ''' Visual Basic accepts Unicode letters in identifiers, so these two tab pages are ordinary
    ''' fields like the rest.
    ''' </summary>
    Friend WithEvents 按所选文件改名 As TabPage
    Friend WithEvents 按所选文件夹改名 As TabPage
    Public WithEvents Button2 As Button
    Public WithEvents Button3 As Button
    Friend WithEvents XZML As Button
    Friend WithEvents chkZML As CheckBox
    Friend WithEvents tML As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Public WithEvents Button4 As Button
End Class
End Namespace
