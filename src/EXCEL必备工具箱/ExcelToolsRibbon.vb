Imports Microsoft.Office
Imports Microsoft.Office.Tools.Ribbon

Namespace EXCEL必备工具箱
Partial Class ExcelToolsRibbon
    Inherits RibbonBase

    ' The message ApplyMergedAreaFormulas shows when the selection holds no merged area; its text is lost.
    Private 文本_无重复 As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Builds the ribbon through the factory before it joins the container.
        MyClass.New()

        '必需 Windows.Forms 类组合设计器支持
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'InitializeComponent 是 Windows.Forms 类组合设计器所必需的。
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base ribbon is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
