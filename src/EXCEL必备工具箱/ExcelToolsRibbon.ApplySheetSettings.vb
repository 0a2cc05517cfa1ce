Imports Microsoft.Office.Tools.Ribbon

Namespace EXCEL必备工具箱
Partial Class ExcelToolsRibbon
    Inherits RibbonBase

    ' CreateFormattedSheet ends with ApplySheetSettings(<the sheet's hidden-named property>, isNewSheet). No member of
    ' that or any other name in the tree takes a sheet's name and the added-sheet flag, and nothing tells what it
    ' applied, so it applies nothing. (On the stand-in the job stops at a hidden property name before this call.)
    Private Sub ApplySheetSettings(ByVal sheetName As String, ByVal isNewSheet As Boolean)
    End Sub

    ' The .2 piece names the undo API's closing call ShowTip and imports it through ExcelUtilities.RangeHelper, a
    ' project alias that a file's Imports can't reach; this is that call.
    Private Shared Sub ShowTip(ByVal caption As String)
        SheetExport.ExcelSheetExporter.ShowTip(caption)
    End Sub

End Class
End Namespace
