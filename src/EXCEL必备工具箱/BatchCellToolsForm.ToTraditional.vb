Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Button10 As Button
    Public WithEvents Button11 As Button
    Public WithEvents Button12 As Button
    Public WithEvents Button13 As Button
    Public WithEvents Button14 As Button
    Public WithEvents Button15 As Button
    Public WithEvents Command47 As Button
    Public WithEvents Button16 As Button
    Public WithEvents Button17 As Button
    Public WithEvents Button18 As Button
    Public WithEvents Button20 As Button
    Public WithEvents Button21 As Button

    ''' <summary>
    ''' Tab header painting is delegated to the shared helper, which receives this form and
    ''' TabControl1, so all tabs are drawn the same way.
    ''' </summary>
    Private Sub DrawTabControlItem(sender As Object, e As DrawItemEventArgs)
       ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
       End Sub
    ''' <summary>
    ''' Converts Simplified to Traditional Chinese characters. S is passed ByRef but never
    ''' reassigned here, so the caller's string stays unchanged.
    ''' </summary>
    Public Function ToTraditional(ByRef S As String) As String
        Return StrConv(S, VbStrConv.TraditionalChinese)
    End Function
End Class
End Namespace
