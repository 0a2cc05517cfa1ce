' Declares a Windows Forms dialog with WithEvents checkboxes, labels and link labels, an array of
' ConfigRecord jobs and a hint flag; the constructor runs BuildLayout and Dispose frees the
' component container.
Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MergeForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents PH_LinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents PH_Czml As System.Windows.Forms.CheckBox
    Friend WithEvents PH_cWJJ As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CqgsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PH_LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents PH_LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents PH_QXSX As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Holds Nothing until assigned, so any reader must handle the Nothing case.
    ''' </summary>
    Dim _mergeJobs As ConfigRecord()
    Dim _hintShown As Boolean = True

    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        BuildLayout()

    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only an explicit Dispose call frees the container; the check also covers a container
            ' that was never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if the container's Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
