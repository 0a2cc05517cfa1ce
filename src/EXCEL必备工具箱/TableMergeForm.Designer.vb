Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TableMergeForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Check4 As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CG_LinkLabel1 As LinkLabel
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents SecondNumericUpDown As NumericUpDown
    Friend WithEvents FirstNumericUpDown As NumericUpDown
    Friend WithEvents Check5 As CheckBox
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents CgCzmlCheck As CheckBox
    Friend WithEvents CgWjjCheck As CheckBox
    Friend WithEvents CgWjjsmLink As LinkLabel
    Friend WithEvents CG_ProgressBar1 As ProgressBar
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents KZ_GroupBox3 As GroupBox
    Friend WithEvents KzWjjsmLink As LinkLabel
    Friend WithEvents KzCzmlCheck As CheckBox
    Friend WithEvents KzWjjCheck As CheckBox
    Friend WithEvents KzNumberTwo As NumericUpDown
    Friend WithEvents KzNumberOne As NumericUpDown
    Friend WithEvents KZ_ProgressBar1 As ProgressBar
    Friend WithEvents Label10 As Label
    Friend WithEvents KZ_frame3 As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents KzChkWjjBox As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents KZ_LinkLabel1 As LinkLabel
    Friend WithEvents KZ_chkKH As CheckBox
    Friend WithEvents LinkLabel1 As LinkLabel

    Public SelectedCount As Integer
    Private _n2Count As Integer
    Private _n2Total As Integer
    Private _cancelled As Boolean
    Private _sourceSheet As Microsoft.Office.Interop.Excel.Worksheet
    Private _targetSheet As Microsoft.Office.Interop.Excel.Worksheet
    Private _selectedRange As Microsoft.Office.Interop.Excel.Range
    Private _openedWorkbook As Microsoft.Office.Interop.Excel.Workbook
    Private _activeWorkbook As Microsoft.Office.Interop.Excel.Workbook
    Private _filePath As String
    Private _processedCount As Integer
    Private _isCancelled As Boolean
    Private _isAdvancedMode As Boolean
    Private _isClosing As Boolean

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
