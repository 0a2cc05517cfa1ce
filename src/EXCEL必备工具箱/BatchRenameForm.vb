Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class BatchRenameForm
        Inherits System.Windows.Forms.Form

        'Required by the Windows Form Designer
        Private _components As System.ComponentModel.IContainer

        Friend WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Picture2 As System.Windows.Forms.Panel
        Friend WithEvents Azx As System.Windows.Forms.TextBox
        Friend WithEvents Ajx As System.Windows.Forms.RadioButton
        Friend WithEvents Asx As System.Windows.Forms.RadioButton
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Azf As System.Windows.Forms.TextBox
        Friend WithEvents Aqd As System.Windows.Forms.RadioButton
        Friend WithEvents Ahz As System.Windows.Forms.RadioButton
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
        Friend WithEvents Label21 As System.Windows.Forms.Label
        Friend WithEvents rSCLJ1 As System.Windows.Forms.RadioButton
        Friend WithEvents Label19 As System.Windows.Forms.Label
        Friend WithEvents rSCLJ2 As System.Windows.Forms.RadioButton
        Friend WithEvents tSJLJ As System.Windows.Forms.TextBox
        Friend WithEvents Label18 As System.Windows.Forms.Label
        Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
        Friend WithEvents Label25 As System.Windows.Forms.Label
        Friend WithEvents Label24 As System.Windows.Forms.Label
        Friend WithEvents Label23 As System.Windows.Forms.Label
        Friend WithEvents DZBqy As System.Windows.Forms.TextBox
        Friend WithEvents Label22 As System.Windows.Forms.Label
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
        ''' <summary>
        ''' These two TabPage fields have non-ASCII names, which VB allows. Any code or Handles
        ''' clause that refers to them must use exactly the same characters.
        ''' </summary>
        Friend WithEvents 按所选文件改名 As System.Windows.Forms.TabPage
        Friend WithEvents 按所选文件夹改名 As System.Windows.Forms.TabPage
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents ButtonConvert As System.Windows.Forms.Button
        Friend WithEvents chkZML As System.Windows.Forms.CheckBox
        Friend WithEvents LabelStatus As System.Windows.Forms.TextBox
        Friend WithEvents Label26 As System.Windows.Forms.Label
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents Button4 As System.Windows.Forms.Button
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Label75 As System.Windows.Forms.Label
        Friend WithEvents WJJbeforeSL As System.Windows.Forms.NumericUpDown
        Friend WithEvents Label32 As System.Windows.Forms.Label
        Friend WithEvents WJJafterSL As System.Windows.Forms.NumericUpDown

        ''' <summary>
        ''' This holds a COM reference to an Excel worksheet. As long as the field is set, the
        ''' runtime proxy stays alive, and so does the worksheet it points to. Clear the field once
        ''' the sheet is no longer needed. The field starts as Nothing, so code must not reach for
        ''' the worksheet before it is assigned.
        ''' </summary>
        Private _worksheet As Excel.Worksheet
        ''' <summary>
        ''' This starts as Nothing, not an empty string. A check for a missing path has to treat
        ''' both Nothing and "" as empty, for example with String.IsNullOrEmpty.
        ''' </summary>
        Private _currentPath As String
        ''' <summary>
        ''' Because this is typed Object, members used on it are resolved only at run time. A wrong
        ''' member name fails while the program runs, not when it is compiled. The field is Nothing
        ''' until something assigns it.
        ''' </summary>
        Private _state As Object
        ''' <summary>
        ''' This field is Shared, so it is a single slot for the whole class, not one per form.
        ''' Whatever it references stays reachable after that form closes, until the field is set
        ''' back to Nothing. Code that reuses it must not assume it points to a form that is still
        ''' open.
        ''' </summary>
        Shared _defaultInstance As BatchRenameForm
    End Class
End Namespace
