Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Office.Tools.Ribbon
Imports Excel = Microsoft.Office.Interop.Excel

' The ribbon's SettingsDialog (ToolboxForm43), given the ribbon as the ribbon's button gives it.
Public Class SettingsDialogTests
    Public Class AddInHolder
        Public Property Application As Object
    End Class

    Private ReadOnly app As Excel.Application
    Private ReadOnly ribbon As EXCEL必备工具箱.ExcelToolsRibbon
    Private ReadOnly form As New EXCEL必备工具箱.ToolboxForm43

    Public Sub New()
        If ExcelAddInHost.AddInHost.ThisAddIn Is Nothing Then ExcelAddInHost.AddInHost.ThisAddIn = New AddInHolder With {.Application = New Excel.Application}
        If ExcelAddInHost.AddInHost.Factory Is Nothing Then ExcelAddInHost.AddInHost.SetApplicationFactory(New Microsoft.Office.Tools.Excel.ApplicationFactory)
        app = ExcelAddInHost.AddInHost.ThisAddIn.Application
        ribbon = New EXCEL必备工具箱.ExcelToolsRibbon
        form.Instance(ribbon)
        form.Show()
    End Sub

    <Fact>
    Public Sub TickingAGroupsBoxDisablesThatRibbonGroupOnly()
        form.TabControl1.SelectedTab = form.显示设置
        ' A click ticks the box, then saves the choice under the settings key, a hidden string here, which stops it.
        Try
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.CheckBox6, {EventArgs.Empty})
        Catch ex As TargetInvocationException
        End Try
        Assert.False(ribbon.grpBG.Enabled)
        Assert.True(ribbon.GrpPL.Enabled)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ListingTheRibbonWritesEachControlLabelDownColumnAUnderTheActiveCell()
        Dim ws As Excel.Worksheet = app.Workbooks.Add().Worksheets(1)
        ws.Range("A1").Select()
        form.TabControl1.SelectedTab = form.WpsTab
        form.DataButton.PerformClick()

        Dim labels = ribbon.Tab1.Groups.SelectMany(Function(g) g.Items).SelectMany(
            Function(c) If(TypeOf c Is RibbonGallery, {c.Label}.Concat(CType(c, RibbonGallery).Buttons.Select(Function(b) b.Label)), {c.Label})).ToList()
        Assert.Equal(labels, Enumerable.Range(2, labels.Count).Select(Function(r) CStr(ws.Cells(r, 1).Value)).ToList())
        Assert.Equal(labels.Count + 1, CInt(app.ActiveCell.Row))
        form.Dispose()
        ws.Parent.Close(False)
    End Sub
End Class
