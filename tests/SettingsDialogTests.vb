Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon
Imports Excel = Microsoft.Office.Interop.Excel

' The ribbon's SettingsDialog, opened by a click on the started add-in's ribbon button, each
' test in a new Excel as AddInTests does.
Public Class SettingsDialogTests
    Private Shared Function Started(ByRef ribbon As EXCEL必备工具箱.ExcelToolsRibbon) As Excel.Worksheet
        Dim ws = AddInTests.StartExcel()
        ribbon = AddInLoader.Ribbons.OfType(Of EXCEL必备工具箱.ExcelToolsRibbon)().Single()
        Return ws
    End Function

    Private Shared Function Opened(ribbon As EXCEL必备工具箱.ExcelToolsRibbon) As EXCEL必备工具箱.SettingsDialog
        ribbon.Button39.PerformClick()
        Return Application.OpenForms.OfType(Of EXCEL必备工具箱.SettingsDialog)().Single()
    End Function

    <Fact>
    Public Sub TickingAGroupsBoxDisablesThatRibbonGroupOnly()
        AddInTests.InNewExcel(AddressOf TickGroup)
    End Sub
    Private Shared Sub TickGroup()
        Dim ribbon As EXCEL必备工具箱.ExcelToolsRibbon = Nothing
        Started(ribbon)
        Dim form = Opened(ribbon)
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
        AddInTests.InNewExcel(AddressOf ListRibbon)
    End Sub
    Private Shared Sub ListRibbon()
        Dim ribbon As EXCEL必备工具箱.ExcelToolsRibbon = Nothing
        Dim ws = Started(ribbon)
        ws.Range("A1").Select()
        Dim form = Opened(ribbon)
        form.TabControl1.SelectedTab = form.WpsTab
        form.DataButton.PerformClick()

        Dim labels = ribbon.Tab1.Groups.SelectMany(Function(g) g.Items).SelectMany(
            Function(c) If(TypeOf c Is RibbonGallery, {c.Label}.Concat(CType(c, RibbonGallery).Buttons.Select(Function(b) b.Label)), {c.Label})).ToList()
        Assert.Equal(labels, Enumerable.Range(2, labels.Count).Select(Function(r) CStr(ws.Cells(r, 1).Value)).ToList())
        Assert.Equal(labels.Count + 1, ws.Application.ActiveCell.Row)
        form.Dispose()
    End Sub
End Class
