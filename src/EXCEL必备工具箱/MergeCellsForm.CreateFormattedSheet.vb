' Builds a new workbook whose first sheet is a small printable table, in response to a link-label
' click. The handler writes a fixed set of cells, then formats them and sets up page layout. Cell
' addresses and most text come from ResourceStrings.StringTable.GetString or BoxIndex lookups, so
' the layout is defined by those keys rather than by literals. Screen updating is turned off for
' the writes and turned back on at the end. Any exception goes to AddinGlobals.ReportError.
Imports ExcelExport
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MergeCellsForm
        Inherits Form

        ''' <summary>
        ''' sender and e are not read. The table goes into a freshly added workbook, so the user's
        ''' open workbooks are never written to.
        ''' </summary>
        Private Sub CreateFormattedSheet(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Dim sheet As Worksheet
            Try
                ' Workbooks.Add makes the new workbook active, which is why the next line's
                ' ActiveSheet is that workbook's first sheet; reordering these two lines would
                ' target whatever sheet was active before.
                AddinGlobals.ExcelApp.Workbooks.Add()
                Dim activeSheet As Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Worksheet)
                ' This is switched off before the roughly seventy single-cell writes so Excel does
                ' not redraw after each one.
                AddinGlobals.ExcelApp.ScreenUpdating = False
                sheet = activeSheet

                ' Each address and value below is looked up by numeric key, so changing a key
                ' moves or changes one cell. Several keys, such as 32476, 47480 and 32492, are
                ' written to two different addresses, giving two matching copies of the same
                ' content.
                sheet.Range(BoxIndex(17648)).Value = ResourceStrings.StringTable.GetString(32476)
                sheet.Range(BoxIndex(32484)).Value = BoxIndex(47480)
                sheet.Range(BoxIndex(10812)).Value = BoxIndex(32492)
                sheet.Range(ResourceStrings.StringTable.GetString(32524)).Value = ResourceStrings.StringTable.GetString(32476)
                sheet.Range(BoxIndex(32546)).Value = ResourceStrings.StringTable.GetString(47480)
                sheet.Range(ResourceStrings.StringTable.GetString(32564)).Value = BoxIndex(32492)
                ' Each number from 1 to 13 is written twice, and the text keyed beside it (for
                ' example 643932 next to 1) is also written twice. This keeps the two copies of
                ' the numbered list in step, so editing one entry means editing both of its
                ' writes.
                sheet.Range(BoxIndex(17668)).Value = 1
                sheet.Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(26796)
                sheet.Range(BoxIndex(11032)).Value = ResourceStrings.StringTable.GetString(643932)
                sheet.Range(ResourceStrings.StringTable.GetString(17760)).Value = 1
                sheet.Range(ResourceStrings.StringTable.GetString(17768)).Value = BoxIndex(26796)
                sheet.Range(ResourceStrings.StringTable.GetString(32614)).Value = BoxIndex(643932)
                sheet.Range(ResourceStrings.StringTable.GetString(17864)).Value = 2
                sheet.Range(BoxIndex(17880)).Value = ResourceStrings.StringTable.GetString(643942)
                sheet.Range(ResourceStrings.StringTable.GetString(17896)).Value = 2
                sheet.Range(ResourceStrings.StringTable.GetString(22216)).Value = ResourceStrings.StringTable.GetString(643942)
                sheet.Range(ResourceStrings.StringTable.GetString(17960)).Value = 3
                sheet.Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(643952)
                sheet.Range(ResourceStrings.StringTable.GetString(17992)).Value = 3
                sheet.Range(ResourceStrings.StringTable.GetString(18000)).Value = BoxIndex(26796)
                sheet.Range(ResourceStrings.StringTable.GetString(22230)).Value = ResourceStrings.StringTable.GetString(643952)
                sheet.Range(ResourceStrings.StringTable.GetString(18056)).Value = 4
                sheet.Range(ResourceStrings.StringTable.GetString(18072)).Value = BoxIndex(643962)
                sheet.Range(BoxIndex(18088)).Value = 4
                sheet.Range(BoxIndex(22244)).Value = BoxIndex(643962)
                sheet.Range(ResourceStrings.StringTable.GetString(18152)).Value = 5
                sheet.Range(BoxIndex(18168)).Value = BoxIndex(643972)
                sheet.Range(BoxIndex(22258)).Value = 5
                sheet.Range(ResourceStrings.StringTable.GetString(22266)).Value = ResourceStrings.StringTable.GetString(643972)
                sheet.Range(BoxIndex(18240)).Value = 6
                ' Key 47770 appears only at entry 6 in the first copy and at entry 9 in the
                ' second, so the two lists are not cell-for-cell identical.
                sheet.Range(BoxIndex(18248)).Value = BoxIndex(47770)
                sheet.Range(BoxIndex(18256)).Value = ResourceStrings.StringTable.GetString(643984)
                sheet.Range(ResourceStrings.StringTable.GetString(18272)).Value = 6
                sheet.Range(ResourceStrings.StringTable.GetString(18280)).Value = ResourceStrings.StringTable.GetString(47770)
                sheet.Range(BoxIndex(22286)).Value = ResourceStrings.StringTable.GetString(643984)
                sheet.Range(ResourceStrings.StringTable.GetString(18336)).Value = 7
                sheet.Range(BoxIndex(18352)).Value = ResourceStrings.StringTable.GetString(643994)
                sheet.Range(ResourceStrings.StringTable.GetString(22294)).Value = 7
                sheet.Range(BoxIndex(22308)).Value = ResourceStrings.StringTable.GetString(643994)
                sheet.Range(BoxIndex(18416)).Value = 8
                sheet.Range(BoxIndex(18432)).Value = BoxIndex(644004)
                sheet.Range(BoxIndex(18440)).Value = 8
                sheet.Range(BoxIndex(22316)).Value = ResourceStrings.StringTable.GetString(644004)
                sheet.Range(ResourceStrings.StringTable.GetString(18504)).Value = 9
                sheet.Range(BoxIndex(18514)).Value = BoxIndex(644014)
                sheet.Range(BoxIndex(22324)).Value = 9
                sheet.Range(BoxIndex(22334)).Value = BoxIndex(47770)
                sheet.Range(BoxIndex(22344)).Value = ResourceStrings.StringTable.GetString(644014)
                sheet.Range(ResourceStrings.StringTable.GetString(18584)).Value = 10
                sheet.Range(ResourceStrings.StringTable.GetString(32810)).Value = ResourceStrings.StringTable.GetString(644024)
                sheet.Range(ResourceStrings.StringTable.GetString(22354)).Value = 10
                sheet.Range(ResourceStrings.StringTable.GetString(22374)).Value = ResourceStrings.StringTable.GetString(644024)
                sheet.Range(ResourceStrings.StringTable.GetString(32830)).Value = 11
                sheet.Range(ResourceStrings.StringTable.GetString(32850)).Value = BoxIndex(644034)
                sheet.Range(BoxIndex(22384)).Value = 11
                sheet.Range(ResourceStrings.StringTable.GetString(32870)).Value = ResourceStrings.StringTable.GetString(644034)
                sheet.Range(BoxIndex(32880)).Value = 12
                sheet.Range(ResourceStrings.StringTable.GetString(32910)).Value = BoxIndex(644046)
                sheet.Range(ResourceStrings.StringTable.GetString(22478)).Value = 12
                sheet.Range(BoxIndex(22498)).Value = BoxIndex(644046)
                sheet.Range(ResourceStrings.StringTable.GetString(32942)).Value = 13
                sheet.Range(ResourceStrings.StringTable.GetString(32972)).Value = BoxIndex(644058)
                sheet.Range(BoxIndex(113840)).Value = 13
                sheet.Range(ResourceStrings.StringTable.GetString(22518)).Value = BoxIndex(644058)
                ' These last two writes have no paired copy.
                sheet.Range(ResourceStrings.StringTable.GetString(33000)).Value = ResourceStrings.StringTable.GetString(644068)
                sheet.Range(ResourceStrings.StringTable.GetString(113850)).Value = BoxIndex(644114)

                ' ActiveWindow is the new workbook's window here, because it was just activated.
                AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
                ' Row height 22 and column width 12 are applied to the whole sheet first, so the
                ' per-column and per-range settings that follow override them.
                sheet.Rows.RowHeight = 22
                sheet.Columns.ColumnWidth = 12
                ' Column 5 gets the value 5 through late binding, with the property name taken
                ' from key 12460.
                CallByName(sheet.Columns(5), CStr(BoxIndex(12460)), CallType.Let, 5)
                sheet.Range(ResourceStrings.StringTable.GetString(644158)).Borders.LineStyle = XlLineStyle.xlContinuous
                sheet.Range(BoxIndex(644188)).Merge()
                ' Vertical centring covers every cell, while horizontal centring on the next line
                ' is limited to one looked-up range.
                sheet.Cells.VerticalAlignment = XlConstants.xlCenter
                sheet.Range(BoxIndex(644268)).HorizontalAlignment = XlConstants.xlCenter
                ' HPageBreaks.Add puts a break above the given cell. Breaks before rows 4 and 10
                ' make rows 1–3, rows 4–9 and rows 10 onward print on separate pages.
                sheet.HPageBreaks.Add(sheet.Cells(4, 1))
                sheet.HPageBreaks.Add(sheet.Cells(10, 1))
                ' The left margin is set directly, while the right margin goes through
                ' SetRightMargin with the same value 0.
                sheet.PageSetup.LeftMargin = 0
                SetRightMargin(sheet.PageSetup, 0)
                AddinGlobals.ExcelApp.ActiveWindow.Zoom = 100
                ' CallByName first fetches a child object of row 15 by a looked-up name, then sets
                ' one of its properties to True. The next line fetches the child again with key
                ' 45356, this time through BoxIndex, and sets a second property to -16776961.
                CallByName(CallByName(sheet.Rows(15), ResourceStrings.StringTable.GetString(45356), CallType.Get), CStr(BoxIndex(45368)), CallType.Let, True)
                CallByName(CallByName(sheet.Rows(15), CStr(BoxIndex(45356)), CallType.Get), CStr(BoxIndex(107626)), CallType.Let, -16776961)
                ' Screen updating is restored only on this success path, just before the early
                ' Exit Sub.
                AddinGlobals.ExcelApp.ScreenUpdating = True
                sheet = Nothing
                Exit Sub
            Catch ex As Exception
                ' A failure at any step lands here. The new workbook stays open with whatever
                ' cells were already written.
                AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
