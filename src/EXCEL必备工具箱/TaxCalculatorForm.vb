Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents Button8 As Button
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents TabPage0 As TabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Button12 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents tLWSDE As TextBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents SourceTextBox As TextBox
    Friend WithEvents TargetTextBox As TextBox
    Friend WithEvents ResultTextBox As TextBox
    Friend WithEvents QNText2 As TextBox
    Friend WithEvents QNlabel2 As Label
    Friend WithEvents QNr2 As RadioButton
    Friend WithEvents QNr1 As RadioButton

    ''' <summary>
    ''' A Boolean field starts as False, so every new form instance begins as not loaded until code
    ''' sets it.
    ''' </summary>
    Private _isLoaded As Boolean

    ''' <summary>
    ''' Shared means one slot for the whole class, not one per form. The form stored here stays
    ''' reachable until the field is overwritten or set to Nothing, even after it has been closed
    ''' and disposed, so reuse must check IsDisposed first.
    ''' </summary>
    Private Shared _instance As TaxCalculatorForm
End Class
End Namespace
