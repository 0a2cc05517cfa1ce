' Declares the designer-placed controls and the state fields of a Windows Forms dialog, and
' releases its component container when the form is disposed.
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MergeCellsForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents Label36 As Label
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents SheetsButton As Button
    Friend WithEvents WorkbooksButton As Button
    Friend WithEvents CZ_ProgressBar1 As ProgressBar
    Friend WithEvents ExcludeHiddenCheckBox As CheckBox
    Friend WithEvents SkipBlankCheckBox As CheckBox
    Private _components2 As Object
    Private _selectedRange As Microsoft.Office.Interop.Excel.Range
    Private stop_flag As Boolean
    ''' <summary>
    ''' Shared, so one MergeCellsForm reference is held per class rather than per instance.
    ''' </summary>
    Private Shared _defaultInstance As MergeCellsForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the container
        ' throws.
        Try
            ' The container is released only on explicit disposal, not during finalization, and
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
