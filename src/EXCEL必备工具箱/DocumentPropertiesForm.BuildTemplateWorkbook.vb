' Builds a new workbook holding one formatted sample sheet, in one of two layouts chosen by which
' tab of the form is selected. One link-click handler does all the work against the shared Excel
' application object, so it needs no other state of the form. Cell addresses, texts, formulas and
' late-bound property names all come from the string table by number. The handler sets up the
' sheet, writes headers, writes four data blocks and a block of formulas, formats it, and then
' fixes the window panes. Any exception is passed to the add-in's shared error reporter.
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class DocumentPropertiesForm
    Inherits Form

    ''' <summary>
    ''' Runs in a fixed order: sheet-wide formats first, then per-range values and formats, then
    ''' window settings. A later setting overrides an earlier one on the same cells. Nothing returns
    ''' a value; the only output is the new workbook that is left active in Excel.
    ''' </summary>
    Private Sub HandleLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            ' Turns off screen redraw while the many single-cell writes run, so each write does
            ' not repaint the window; it is turned back on as the last step of the Try block.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            ' Taken once and reused by all three layout branches further down, so header text, the
            ' row-3 setting and the extra formatting all follow the same choice. A selected index
            ' of 0 gives True, and any other index, including -1, gives False.
            Dim isFirstTab As Boolean = CBool(IIf(TabControl1.SelectedIndex = 0, True, False))
            ' Adding a workbook makes it the active one, which is why ActiveSheet and ActiveWindow
            ' below refer to the new workbook and not to whatever was open before.
            ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            Dim g As Excel.Worksheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            g.Name = ResourceStrings.StringTable.GetString(78036)
            ' Sets one height for every row of the sheet; the row-specific settings that follow
            ' run later, so they take precedence on the rows they touch.
            g.Rows.RowHeight = 24
            ' A property of row 1, named by a table string, is set late-bound to 30. It comes
            ' after the sheet-wide row setting, so row 1 keeps this value.
            CallByName(g.Rows(1), ResourceStrings.StringTable.GetString(12486), CallType.Let, 30)
            g.Cells.Font.Size = 10
            ' Two-step late binding: it first reads a property of cell 1 to get an object, then
            ' sets a property of that object to 20. It runs after the sheet-wide font size of 10,
            ' so it is not overwritten.
            CallByName(CallByName(g.Cells(1), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(78046), CallType.Let, 20)
            ' Gives every cell a default local number format before any values are written; the
            ' single range on the next line is then given its own format.
            g.Cells.NumberFormatLocal = ResourceStrings.StringTable.GetString(78058)
            ' This is the same range address that later receives Today, so the date is shown in
            ' this format, not the sheet-wide one.
            g.Range(ResourceStrings.StringTable.GetString(78082)).NumberFormatLocal = ResourceStrings.StringTable.GetString(78090)
            ' A helper is called with the new workbook's active window and False; it must run
            ' while that window is still active.
            SetDisplayGridlines(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow, False)

            ' The first-tab layout writes 17 header cells; the other layout writes 20. Fourteen
            ' address and text pairs are the same in both branches. The text from entry 32492 goes
            ' to a different cell in each layout.
            If isFirstTab Then
                g.Range(ResourceStrings.StringTable.GetString(17960)).Value = ResourceStrings.StringTable.GetString(32492)
                g.Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(78120)
                g.Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(78132)
                g.Range(ResourceStrings.StringTable.GetString(17984)).Value = ResourceStrings.StringTable.GetString(78144)
                g.Range(ResourceStrings.StringTable.GetString(17992)).Value = ResourceStrings.StringTable.GetString(78156)
                g.Range(ResourceStrings.StringTable.GetString(18000)).Value = ResourceStrings.StringTable.GetString(78168)
                g.Range(ResourceStrings.StringTable.GetString(22230)).Value = ResourceStrings.StringTable.GetString(78184)
                g.Range(ResourceStrings.StringTable.GetString(18008)).Value = ResourceStrings.StringTable.GetString(78196)
                g.Range(ResourceStrings.StringTable.GetString(18016)).Value = ResourceStrings.StringTable.GetString(78208)
                g.Range(ResourceStrings.StringTable.GetString(18024)).Value = ResourceStrings.StringTable.GetString(78222)
                g.Range(ResourceStrings.StringTable.GetString(78234)).Value = ResourceStrings.StringTable.GetString(78242)
                g.Range(ResourceStrings.StringTable.GetString(18032)).Value = ResourceStrings.StringTable.GetString(78254)
                g.Range(ResourceStrings.StringTable.GetString(18040)).Value = ResourceStrings.StringTable.GetString(78266)
                g.Range(ResourceStrings.StringTable.GetString(18048)).Value = ResourceStrings.StringTable.GetString(78282)
                g.Range(ResourceStrings.StringTable.GetString(78294)).Value = ResourceStrings.StringTable.GetString(78302)
                g.Range(ResourceStrings.StringTable.GetString(78316)).Value = ResourceStrings.StringTable.GetString(78324)
                g.Range(ResourceStrings.StringTable.GetString(78336)).Value = ResourceStrings.StringTable.GetString(78344)
            Else
                ' The second layout puts its extra header cells in other places. The cell written
                ' here is the same one that gets its own fill color in the last Not isFirstTab
                ' block.
                g.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(32492)
                g.Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(78356)
                g.Range(ResourceStrings.StringTable.GetString(17912)).Value = ResourceStrings.StringTable.GetString(78368)
                g.Range(ResourceStrings.StringTable.GetString(17944)).Value = ResourceStrings.StringTable.GetString(78380)
                g.Range(ResourceStrings.StringTable.GetString(17952)).Value = ResourceStrings.StringTable.GetString(78282)
                g.Range(ResourceStrings.StringTable.GetString(78390)).Value = ResourceStrings.StringTable.GetString(78398)
                g.Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(78120)
                g.Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(78132)
                g.Range(ResourceStrings.StringTable.GetString(17984)).Value = ResourceStrings.StringTable.GetString(78144)
                g.Range(ResourceStrings.StringTable.GetString(17992)).Value = ResourceStrings.StringTable.GetString(78156)
                g.Range(ResourceStrings.StringTable.GetString(18000)).Value = ResourceStrings.StringTable.GetString(78168)
                g.Range(ResourceStrings.StringTable.GetString(22230)).Value = ResourceStrings.StringTable.GetString(78184)
                g.Range(ResourceStrings.StringTable.GetString(18008)).Value = ResourceStrings.StringTable.GetString(78196)
                g.Range(ResourceStrings.StringTable.GetString(18016)).Value = ResourceStrings.StringTable.GetString(78208)
                g.Range(ResourceStrings.StringTable.GetString(18024)).Value = ResourceStrings.StringTable.GetString(78222)
                g.Range(ResourceStrings.StringTable.GetString(78234)).Value = ResourceStrings.StringTable.GetString(78242)
                g.Range(ResourceStrings.StringTable.GetString(18032)).Value = ResourceStrings.StringTable.GetString(78254)
                g.Range(ResourceStrings.StringTable.GetString(78294)).Value = ResourceStrings.StringTable.GetString(78302)
                g.Range(ResourceStrings.StringTable.GetString(78316)).Value = ResourceStrings.StringTable.GetString(78324)
                g.Range(ResourceStrings.StringTable.GetString(78336)).Value = ResourceStrings.StringTable.GetString(78344)
            End If

            ' From here on, the writes are the same for both layouts. There are four data blocks
            ' of the same shape, then a block of formulas only. The first block opens with a text
            ' cell and today's date; each later block opens with two text cells.
            g.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(78410)
            ' Today has no time part, so the cell gets a date at midnight. It is shown with the
            ' format set on this range earlier.
            g.Range(ResourceStrings.StringTable.GetString(78082)).Value = Today
            g.Range(ResourceStrings.StringTable.GetString(18056)).Value = ResourceStrings.StringTable.GetString(47544)
            ' The numbers in each block grow from block to block, for example 1000, 2000, 3000 and
            ' 4000 in this position, so the sample formulas give visibly different results per
            ' block.
            g.Range(ResourceStrings.StringTable.GetString(18064)).Value = 1000
            g.Range(ResourceStrings.StringTable.GetString(18072)).Value = 150
            g.Range(ResourceStrings.StringTable.GetString(18080)).Value = 500
            g.Range(ResourceStrings.StringTable.GetString(18088)).Value = 3625.36
            g.Range(ResourceStrings.StringTable.GetString(18096)).Value = 1000
            ' Written through Formula instead of Value, so Excel keeps it as a live formula and
            ' recalculates it when the sample numbers around it are edited.
            g.Range(ResourceStrings.StringTable.GetString(22244)).Formula = ResourceStrings.StringTable.GetString(78428)
            g.Range(ResourceStrings.StringTable.GetString(18104)).Value = 600
            g.Range(ResourceStrings.StringTable.GetString(18112)).Value = 1000
            g.Range(ResourceStrings.StringTable.GetString(18120)).Value = 300
            g.Range(ResourceStrings.StringTable.GetString(78454)).Value = 156.79
            g.Range(ResourceStrings.StringTable.GetString(18128)).Formula = ResourceStrings.StringTable.GetString(78462)
            ' In the first block this cell is 0; the same position holds 102.86, 199.16 and 235.46
            ' in the three later blocks.
            g.Range(ResourceStrings.StringTable.GetString(18136)).Value = 0
            g.Range(ResourceStrings.StringTable.GetString(18144)).Formula = ResourceStrings.StringTable.GetString(78488)
            g.Range(ResourceStrings.StringTable.GetString(78510)).Value = ResourceStrings.StringTable.GetString(78518)
            g.Range(ResourceStrings.StringTable.GetString(18152)).Value = ResourceStrings.StringTable.GetString(47762)
            g.Range(ResourceStrings.StringTable.GetString(18160)).Value = 2000
            g.Range(ResourceStrings.StringTable.GetString(18168)).Value = 160
            g.Range(ResourceStrings.StringTable.GetString(18176)).Value = 1000
            g.Range(ResourceStrings.StringTable.GetString(22258)).Value = 5725.36
            g.Range(ResourceStrings.StringTable.GetString(18184)).Value = 2000
            g.Range(ResourceStrings.StringTable.GetString(22266)).Formula = ResourceStrings.StringTable.GetString(78542)
            g.Range(ResourceStrings.StringTable.GetString(18192)).Value = 700
            g.Range(ResourceStrings.StringTable.GetString(18200)).Value = 1100
            g.Range(ResourceStrings.StringTable.GetString(18208)).Value = 400
            g.Range(ResourceStrings.StringTable.GetString(78568)).Value = 256.79
            g.Range(ResourceStrings.StringTable.GetString(18216)).Formula = ResourceStrings.StringTable.GetString(78576)
            g.Range(ResourceStrings.StringTable.GetString(18224)).Value = 102.86
            g.Range(ResourceStrings.StringTable.GetString(18232)).Formula = ResourceStrings.StringTable.GetString(78602)
            g.Range(ResourceStrings.StringTable.GetString(78624)).Value = ResourceStrings.StringTable.GetString(78632)
            g.Range(ResourceStrings.StringTable.GetString(18240)).Value = ResourceStrings.StringTable.GetString(47780)
            g.Range(ResourceStrings.StringTable.GetString(18248)).Value = 3000
            g.Range(ResourceStrings.StringTable.GetString(18256)).Value = 170
            g.Range(ResourceStrings.StringTable.GetString(18264)).Value = 1500
            g.Range(ResourceStrings.StringTable.GetString(18272)).Value = 6825.36
            g.Range(ResourceStrings.StringTable.GetString(18280)).Value = 3000
            g.Range(ResourceStrings.StringTable.GetString(22286)).Formula = ResourceStrings.StringTable.GetString(78656)
            g.Range(ResourceStrings.StringTable.GetString(18288)).Value = 800
            g.Range(ResourceStrings.StringTable.GetString(18296)).Value = 1200
            g.Range(ResourceStrings.StringTable.GetString(18304)).Value = 500
            g.Range(ResourceStrings.StringTable.GetString(78682)).Value = 356.79
            g.Range(ResourceStrings.StringTable.GetString(18312)).Formula = ResourceStrings.StringTable.GetString(78690)
            g.Range(ResourceStrings.StringTable.GetString(18320)).Value = 199.16
            g.Range(ResourceStrings.StringTable.GetString(18328)).Formula = ResourceStrings.StringTable.GetString(78716)
            g.Range(ResourceStrings.StringTable.GetString(78738)).Value = ResourceStrings.StringTable.GetString(78746)
            g.Range(ResourceStrings.StringTable.GetString(18336)).Value = ResourceStrings.StringTable.GetString(78770)
            g.Range(ResourceStrings.StringTable.GetString(18344)).Value = 4000
            g.Range(ResourceStrings.StringTable.GetString(18352)).Value = 180
            g.Range(ResourceStrings.StringTable.GetString(32730)).Value = 2000
            g.Range(ResourceStrings.StringTable.GetString(22294)).Value = 5925.36
            g.Range(ResourceStrings.StringTable.GetString(18360)).Value = 4000
            g.Range(ResourceStrings.StringTable.GetString(22308)).Formula = ResourceStrings.StringTable.GetString(78778)
            g.Range(ResourceStrings.StringTable.GetString(18368)).Value = 900
            g.Range(ResourceStrings.StringTable.GetString(18376)).Value = 1300
            g.Range(ResourceStrings.StringTable.GetString(18384)).Value = 600
            g.Range(ResourceStrings.StringTable.GetString(78804)).Value = 456.79
            g.Range(ResourceStrings.StringTable.GetString(18392)).Formula = ResourceStrings.StringTable.GetString(78812)
            g.Range(ResourceStrings.StringTable.GetString(18400)).Value = 235.46
            g.Range(ResourceStrings.StringTable.GetString(18408)).Formula = ResourceStrings.StringTable.GetString(78838)
            g.Range(ResourceStrings.StringTable.GetString(78860)).Value = ResourceStrings.StringTable.GetString(78868)
            ' The last block holds one text cell followed only by formulas, so all its values come
            ' from the numbers written above it. It must come after them only in the sense that
            ' those cells should be filled when the sheet first calculates.
            g.Range(ResourceStrings.StringTable.GetString(18416)).Value = ResourceStrings.StringTable.GetString(78892)
            g.Range(ResourceStrings.StringTable.GetString(18424)).Formula = ResourceStrings.StringTable.GetString(78900)
            g.Range(ResourceStrings.StringTable.GetString(18432)).Formula = ResourceStrings.StringTable.GetString(78926)
            g.Range(ResourceStrings.StringTable.GetString(32756)).Formula = ResourceStrings.StringTable.GetString(78952)
            g.Range(ResourceStrings.StringTable.GetString(18440)).Formula = ResourceStrings.StringTable.GetString(78978)
            g.Range(ResourceStrings.StringTable.GetString(18448)).Formula = ResourceStrings.StringTable.GetString(79004)
            g.Range(ResourceStrings.StringTable.GetString(22316)).Formula = ResourceStrings.StringTable.GetString(79030)
            g.Range(ResourceStrings.StringTable.GetString(18456)).Formula = ResourceStrings.StringTable.GetString(79056)
            g.Range(ResourceStrings.StringTable.GetString(18464)).Formula = ResourceStrings.StringTable.GetString(79082)
            g.Range(ResourceStrings.StringTable.GetString(18472)).Formula = ResourceStrings.StringTable.GetString(79108)
            g.Range(ResourceStrings.StringTable.GetString(79134)).Formula = ResourceStrings.StringTable.GetString(79142)
            g.Range(ResourceStrings.StringTable.GetString(18480)).Formula = ResourceStrings.StringTable.GetString(79168)
            g.Range(ResourceStrings.StringTable.GetString(18488)).Formula = ResourceStrings.StringTable.GetString(79194)
            g.Range(ResourceStrings.StringTable.GetString(18496)).Formula = ResourceStrings.StringTable.GetString(79220)
            ' The TintAndShade values pair with the theme color set just before; a positive
            ' TintAndShade lightens that color, here by about 0.4 and about 0.8.
            g.Range(ResourceStrings.StringTable.GetString(79246)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent4
            g.Range(ResourceStrings.StringTable.GetString(79246)).Interior.TintAndShade = 0.399975585192419
            g.Range(ResourceStrings.StringTable.GetString(79260)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent1
            g.Range(ResourceStrings.StringTable.GetString(79260)).Interior.TintAndShade = 0.799981688894314
            ' The merge runs after the values are in place. If the merged range holds more than
            ' one value, Excel keeps only the upper-left value.
            g.Range(ResourceStrings.StringTable.GetString(79292)).Merge()
            g.Range(ResourceStrings.StringTable.GetString(79306)).Font.Bold = True
            ' Puts continuous borders on one range given by a table string. Cells outside that
            ' range get no border.
            g.Range(ResourceStrings.StringTable.GetString(79350)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            ' The same late-bound property name is set on column 1 to 5 and on two column ranges
            ' to 9 and 11, so all three use one setting with different sizes.
            CallByName(g.Columns(1), ResourceStrings.StringTable.GetString(12460), CallType.Let, 5)
            CallByName(g.Columns(ResourceStrings.StringTable.GetString(79364)), ResourceStrings.StringTable.GetString(12460), CallType.Let, 9)
            CallByName(g.Columns(ResourceStrings.StringTable.GetString(56630)), ResourceStrings.StringTable.GetString(12460), CallType.Let, 11)

            ' This row-3 property, set to True, applies only to the first-tab layout.
            If isFirstTab Then
                CallByName(g.Rows(3), ResourceStrings.StringTable.GetString(79374), CallType.Let, True)
            End If

            ' The row range and column 1 both get xlCenter through the same late-bound property
            ' name, in both layouts.
            CallByName(g.Rows(ResourceStrings.StringTable.GetString(79390)), ResourceStrings.StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlCenter)
            CallByName(g.Columns(1), ResourceStrings.StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlCenter)

            ' The second layout adds its own fills, merge and borders. This runs after the shared
            ' formatting, so where ranges overlap these settings win.
            If Not isFirstTab Then
                g.Range(ResourceStrings.StringTable.GetString(79400)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent4
                g.Range(ResourceStrings.StringTable.GetString(79400)).Interior.TintAndShade = 0.399975585192419
                g.Range(ResourceStrings.StringTable.GetString(17864)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent1
                g.Range(ResourceStrings.StringTable.GetString(17864)).Interior.TintAndShade = 0.799981688894314
                g.Range(ResourceStrings.StringTable.GetString(79414)).Merge()
                g.Range(ResourceStrings.StringTable.GetString(79488)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            End If

            ' Drops the local sheet reference; the steps below work only through ActiveWindow, not
            ' the sheet.
            g = Nothing
            ' A helper is passed the active window and 1 before FreezePanes. Excel freezes at the
            ' split that is in place when FreezePanes is set, so any split it sets must come
            ' first.
            SetSplitColumn(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow, 1)
            ' With SplitRow at 4, rows 1 to 4 stay fixed when FreezePanes is turned on next.
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 4
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = True
            ' Redraw is turned back on only here, at the end of the Try block.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
        Catch ex As Exception
            ' Any failure in the steps above, COM or late-binding errors included, ends the
            ' handler here. The shared reporter is called without the exception object.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub


End Class
End Namespace
