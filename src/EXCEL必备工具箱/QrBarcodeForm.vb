' Windows Forms form class whose fields are the form's controls, plus state that holds two Excel
' interop ranges, a selection index and ready/closing flags. The constructor runs
' InitializeComponent to build the controls, and Dispose releases the component container before
' the base form cleans up.
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class QrBarcodeForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' </summary>
    Friend WithEvents Button9 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents txmButton4 As Button
    Friend WithEvents txmPictureBox1 As PictureBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents txmLX As ComboBox
    Friend WithEvents txmRadioButton2 As RadioButton
    Friend WithEvents txmButton5 As Button
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents txmComboBox3 As ComboBox
    Friend WithEvents txmComboBox1 As ComboBox
    Friend WithEvents txmComboBox2 As ComboBox
    Friend WithEvents txmRadioButton1 As RadioButton
    Friend WithEvents txmTextBox1 As TextBox
    Friend WithEvents JJ As Label
    Friend WithEvents txmCheckBox1 As CheckBox
    Friend WithEvents chkXSNR As CheckBox
    Friend WithEvents 批量识别二维码 As TabPage
    Friend WithEvents PL_exit As Button
    Friend WithEvents PL_help As Button
    Friend WithEvents PLR1 As RadioButton
    Friend WithEvents PLlistbox1 As ListBox
    Friend WithEvents PLR2 As RadioButton
    Friend WithEvents PLGroupBox1 As GroupBox
    Friend WithEvents PLcom As ComboBox
    Friend WithEvents PLtqy As TextBox
    Friend WithEvents PLbqy As Button
    Friend WithEvents PLtJGQY As TextBox
    Friend WithEvents PLbJGQY As Button
    Friend WithEvents CreateQrButton As Button
    Friend WithEvents ProgressBar1 As ProgressBar

    ''' <summary>
    ''' Starts True, so the form begins in the ready state.
    ''' </summary>
    Private _isReady As Boolean = True
    ''' <summary>
    ''' Both Excel ranges start as Nothing, so any use must first check that they have been
    ''' assigned.
    ''' </summary>
    Private _selectionRange As Microsoft.Office.Interop.Excel.Range = Nothing
    Private _targetRange As Microsoft.Office.Interop.Excel.Range = Nothing
    ''' <summary>
    ''' Starts at -1, below any valid zero-based index.
    ''' </summary>
    Private _selectedIndex As Integer = -1
    Private _isClosing As Boolean = False

    ''' <summary>
    ''' Shared, so one reference serves the whole application, and it is not assigned here.
    ''' </summary>
    Friend Shared DefaultInstance As QrBarcodeForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure that the base Dispose still runs even if disposing the
        ' components throws.
        Try
            ' The container is released only on an explicit Dispose, not during finalization, and
            ' only if it exists.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
