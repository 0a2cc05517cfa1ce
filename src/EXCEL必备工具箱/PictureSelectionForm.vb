Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PictureSelectionForm
    Inherits System.Windows.Forms.Form

    Private _checkedItems As New List(Of ListEntry)

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent runs, so any setup that
    ''' touches them must come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' such as the component container must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This stays in Finally so the base form still releases its handle and child controls
            ' even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的

End Class
End Namespace
