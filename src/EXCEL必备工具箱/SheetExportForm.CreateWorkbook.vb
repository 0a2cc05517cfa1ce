' Builds a new four-sheet workbook in the running Excel instance in one pass. CreateWorkbook hides
' the form, adds a workbook and sets four document properties, then fills and formats each sheet
' in turn, and finally calls a method on the first sheet. Every cell address, text value and
' formula, and several property names, come from numbered StringTable.GetString or GetOwnerAt
' lookups, so the layout is defined by those tables. All four sheets share one font name from
' ExcelHelper.FindInstalledFont and one holder variable, wcsh4, for the sheet being prepared.
' Gridlines are switched off through the active window, so each sheet is made active before it is
' formatted.
Imports Microsoft.Office.Interop
Imports ResourceStrings
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
Partial Public Class SheetExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works strictly in order: workbook, properties, then sheets one to four. Each later sheet is
    ''' looked up by position, so the earlier steps must run first. Any exception at any step skips
    ''' the remaining steps and goes to AddinGlobals.ReportError, leaving a partly built workbook
    ''' open.
    ''' </summary>
    Private Sub CreateWorkbook(sender As Object, e As System.EventArgs)
        Try
            ' The form is hidden before Excel work starts and is not shown again in this method,
            ' whether the work succeeds or fails.
            Me.Hide()
            Dim wchj As Microsoft.Office.Interop.Excel.Workbook
            Dim wcsh4 As Microsoft.Office.Interop.Excel.Worksheet, wcsh1 As Microsoft.Office.Interop.Excel.Worksheet, wcsh2 As Microsoft.Office.Interop.Excel.Worksheet, wcsh3 As Microsoft.Office.Interop.Excel.Worksheet
            Dim biaotimm As String
            ' One font name is looked up once and applied to every cell of all four sheets.
            biaotimm = ExcelHelper.FindInstalledFont()
            wchj = AddinGlobals.ExcelApp.Workbooks.Add()
            ' All four property calls share the same first key, and none of them is passed the new
            ' workbook. The second argument here is the same table entry later used as the first
            ' sheet's name.
            SetDocumentProperty(StringTable.GetString(424642), StringTable.GetString(425338), StringTable.GetString(425346))
            SetDocumentProperty(StringTable.GetString(424642), CStr(GetOwnerAt(425370)), CStr(GetOwnerAt(425378)))
            SetDocumentProperty(StringTable.GetString(424642), CStr(GetOwnerAt(425402)), CStr(GetOwnerAt(425414)))
            SetDocumentProperty(StringTable.GetString(424642), StringTable.GetString(425442), StringTable.GetString(425456))

            ' Right after Workbooks.Add, the new workbook's active sheet is its first sheet, so
            ' this picks up sheet one without indexing.
            wcsh4 = AddinGlobals.ExcelApp.ActiveSheet
            wcsh4.Name = StringTable.GetString(425338)
            With wcsh4
                .Cells.Font.Name = biaotimm
                ' Sets a uniform height of 25 points for every row before content is written;
                ' later steps adjust only chosen rows.
                .Rows.RowHeight = 25
                .Range(StringTable.GetString(17676)).Value = GetOwnerAt(425484)
                .Range(GetOwnerAt(17872)).Value = GetOwnerAt(425504)
                .Range(StringTable.GetString(17968)).Value = StringTable.GetString(425634)
                .Range(GetOwnerAt(18064)).Value = GetOwnerAt(425790)
                .Range(GetOwnerAt(18160)).Value = GetOwnerAt(425870)
                .Range(GetOwnerAt(129940)).Font.Bold = True
                ' Bolds only 4 characters of the cell text, starting at character 18, so the
                ' cell's text must be at least that long for the emphasis to land where intended.
                .Range(StringTable.GetString(18160)).Characters(18, 4).Font.Bold = True
            End With
            ' The gridline setting belongs to the window's view of the active sheet, so this
            ' affects sheet one only.
            SetDisplayGridlines(AddinGlobals.ExcelApp.ActiveWindow, False)

            ' A new workbook starts with as many sheets as Excel's default setting gives, so the
            ' code reuses an existing second sheet when there is one and otherwise appends a
            ' sheet. For example, with one default sheet, Count is 1 and a sheet is added here.
            If wchj.Worksheets.Count < 2 Then
                ' Worksheets.Add makes the new sheet active, so the later gridline call applies to
                ' it. The insertion point is the sheet at the index returned by GetSheetCount.
                wcsh4 = wchj.Worksheets.Add(After:=wchj.Worksheets(GetSheetCount(wchj.Worksheets)))
            Else
                wcsh4 = wchj.Worksheets(2)
                ' A reused sheet is not active on its own, so it is activated here to keep the
                ' later active-window gridline call aimed at this sheet.
                CType(wcsh4, Excel._Worksheet).Activate()
            End If
            ' wcsh4 is only a holder shared by all the branches; wcsh1 names the sheet for the
            ' formatting block.
            wcsh1 = wcsh4
            wcsh1.Name = StringTable.GetString(425370)
            wcsh1.Cells.Font.Name = biaotimm
            wcsh1.Rows.RowHeight = 25
            wcsh1.Range(StringTable.GetString(18336)).Value = StringTable.GetString(425916)
            wcsh1.Range(StringTable.GetString(32810)).Value = StringTable.GetString(425936)
            ' The merged block is addressed by the same key on the next three lines, so the size
            ' and alignment apply to the whole merged area.
            wcsh1.Range(StringTable.GetString(425978)).Merge()
            wcsh1.Range(StringTable.GetString(425978)).Font.Size = 28
            ' Late-bound property set on row 8 with the value 40; the property name is resolved at
            ' run time from the table rather than compiled in.
            CallByName(wcsh1.Rows(8), CStr(GetOwnerAt(12486)), CallType.Let, 40)
            wcsh1.Range(StringTable.GetString(425978)).HorizontalAlignment = Excel.Constants.xlCenter
            ' Bolds 4 characters starting at character 16 of that cell's text.
            wcsh1.Range(StringTable.GetString(32810)).Characters(16, 4).Font.Bold = True
            SetDisplayGridlines(AddinGlobals.ExcelApp.ActiveWindow, False)
            ' Clearing the variable drops only this method's reference; the sheet stays in the
            ' workbook.
            wcsh1 = Nothing

            ' Same reuse-or-append rule for the third sheet. Continuing the one-default-sheet
            ' example, Count is now 2, so another sheet is added after the last one.
            If wchj.Worksheets.Count < 3 Then
                wcsh4 = wchj.Worksheets.Add(After:=wchj.Worksheets(wchj.Worksheets.Count))
            Else
                wcsh4 = wchj.Worksheets(3)
                CType(wcsh4, Excel._Worksheet).Activate()
            End If
            wcsh2 = wcsh4
            wcsh2.Name = StringTable.GetString(425402)
            wcsh2.Cells.Font.Name = biaotimm
            wcsh2.Rows.RowHeight = 25
            ' The next six assignments fill a header row, after which the data is written in eight
            ' groups of five cells.
            wcsh2.Range(StringTable.GetString(17648)).Value = GetOwnerAt(425992)
            wcsh2.Range(StringTable.GetString(17668)).Value = StringTable.GetString(32476)
            wcsh2.Range(GetOwnerAt(17676)).Value = StringTable.GetString(47480)
            wcsh2.Range(StringTable.GetString(11032)).Value = GetOwnerAt(32492)
            wcsh2.Range(GetOwnerAt(17752)).Value = StringTable.GetString(32500)
            wcsh2.Range(GetOwnerAt(17760)).Value = GetOwnerAt(47488)
            ' Each group starts with a sequence number, 1 through 8 in order, followed by three
            ' text cells and one whole number, here 21.
            wcsh2.Range(StringTable.GetString(17864)).Value = 1
            wcsh2.Range(GetOwnerAt(17872)).Value = GetOwnerAt(195306)
            wcsh2.Range(GetOwnerAt(17880)).Value = StringTable.GetString(426026)
            wcsh2.Range(StringTable.GetString(17888)).Value = GetOwnerAt(32640)
            wcsh2.Range(StringTable.GetString(17896)).Value = 21
            wcsh2.Range(StringTable.GetString(17960)).Value = 2
            wcsh2.Range(StringTable.GetString(17968)).Value = GetOwnerAt(426038)
            wcsh2.Range(StringTable.GetString(17976)).Value = GetOwnerAt(426048)
            wcsh2.Range(StringTable.GetString(17984)).Value = StringTable.GetString(32640)
            wcsh2.Range(StringTable.GetString(17992)).Value = 32
            wcsh2.Range(GetOwnerAt(18056)).Value = 3
            wcsh2.Range(StringTable.GetString(18064)).Value = StringTable.GetString(426038)
            wcsh2.Range(StringTable.GetString(18072)).Value = GetOwnerAt(426058)
            wcsh2.Range(GetOwnerAt(18080)).Value = GetOwnerAt(32640)
            wcsh2.Range(GetOwnerAt(18088)).Value = 19
            wcsh2.Range(StringTable.GetString(18152)).Value = 4
            wcsh2.Range(StringTable.GetString(18160)).Value = GetOwnerAt(26796)
            wcsh2.Range(StringTable.GetString(18168)).Value = StringTable.GetString(426068)
            wcsh2.Range(StringTable.GetString(18176)).Value = StringTable.GetString(32596)
            wcsh2.Range(StringTable.GetString(22258)).Value = 27
            wcsh2.Range(GetOwnerAt(18240)).Value = 5
            wcsh2.Range(GetOwnerAt(18248)).Value = StringTable.GetString(26796)
            wcsh2.Range(GetOwnerAt(18256)).Value = GetOwnerAt(426078)
            wcsh2.Range(StringTable.GetString(18264)).Value = StringTable.GetString(32596)
            wcsh2.Range(StringTable.GetString(18272)).Value = 34
            wcsh2.Range(GetOwnerAt(18336)).Value = 6
            wcsh2.Range(GetOwnerAt(18344)).Value = GetOwnerAt(47770)
            wcsh2.Range(StringTable.GetString(18352)).Value = StringTable.GetString(426088)
            wcsh2.Range(StringTable.GetString(32730)).Value = StringTable.GetString(32596)
            wcsh2.Range(GetOwnerAt(22294)).Value = 29
            wcsh2.Range(StringTable.GetString(18416)).Value = 7
            wcsh2.Range(StringTable.GetString(18424)).Value = StringTable.GetString(47770)
            wcsh2.Range(StringTable.GetString(18432)).Value = StringTable.GetString(426098)
            wcsh2.Range(StringTable.GetString(32756)).Value = StringTable.GetString(32640)
            wcsh2.Range(GetOwnerAt(18440)).Value = 22
            wcsh2.Range(StringTable.GetString(18504)).Value = 8
            wcsh2.Range(GetOwnerAt(32772)).Value = StringTable.GetString(47770)
            wcsh2.Range(StringTable.GetString(18514)).Value = StringTable.GetString(426110)
            wcsh2.Range(StringTable.GetString(32792)).Value = StringTable.GetString(32596)
            wcsh2.Range(GetOwnerAt(22324)).Value = 28
            ' Two text cells written after the eighth group, outside the repeating five-cell
            ' pattern.
            wcsh2.Range(GetOwnerAt(18584)).Value = StringTable.GetString(426120)
            wcsh2.Range(GetOwnerAt(32830)).Value = GetOwnerAt(426240)
            ' Merges a block and centres it; the later row-1 property set with the value 35 is
            ' late-bound like the one on sheet two's predecessor.
            wcsh2.Range(StringTable.GetString(426304)).Merge()
            wcsh2.Range(StringTable.GetString(426304)).HorizontalAlignment = Excel.Constants.xlCenter
            CallByName(wcsh2.Rows(1), CStr(GetOwnerAt(12486)), CallType.Let, 35)
            ' Centres a table range and draws continuous borders on every cell edge within it.
            wcsh2.Range(StringTable.GetString(426318)).HorizontalAlignment = Excel.Constants.xlCenter
            wcsh2.Range(StringTable.GetString(426318)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            ' Nested late binding: reads one property from the selected rows, then sets a property
            ' on the returned object to True, with both names taken from the tables.
            CallByName(CallByName(wcsh2.Rows(StringTable.GetString(49324)), StringTable.GetString(45356), CallType.Get), CStr(GetOwnerAt(45368)), CallType.Let, True)
            ' Bolds 6 characters starting at character 6 of that cell's text.
            wcsh2.Range(StringTable.GetString(32830)).Characters(6, 6).Font.Bold = True
            CallByName(wcsh2.Columns(StringTable.GetString(426334)), StringTable.GetString(12460), CallType.Let, 15)
            ' Fill colours use theme colours lightened by TintAndShade, where 0 keeps the theme
            ' colour and values toward 1 move it toward white; 0.4 here is a stronger shade than
            ' the 0.8 used below.
            wcsh2.Range(StringTable.GetString(426344)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent6
            wcsh2.Range(StringTable.GetString(426344)).Interior.TintAndShade = 0.4
            wcsh2.Range(GetOwnerAt(405682)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent4
            wcsh2.Range(GetOwnerAt(405682)).Interior.TintAndShade = 0.8
            wcsh2.Range(GetOwnerAt(426358)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent5
            wcsh2.Range(StringTable.GetString(426358)).Interior.TintAndShade = 0.8
            wcsh2.Range(StringTable.GetString(426372)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent5
            wcsh2.Range(GetOwnerAt(426372)).Interior.TintAndShade = 0.6
            wcsh2.Range(GetOwnerAt(426386)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent6
            wcsh2.Range(GetOwnerAt(426386)).Interior.TintAndShade = 0.8
            SetDisplayGridlines(AddinGlobals.ExcelApp.ActiveWindow, False)
            wcsh2 = Nothing

            ' Reuse-or-append rule for the fourth sheet. With one default sheet, Count is 3 here,
            ' so a fourth sheet is added; with three defaults, sheets two and three were reused
            ' and only this one is added.
            If wchj.Worksheets.Count < 4 Then
                wcsh4 = wchj.Worksheets.Add(After:=wchj.Worksheets(GetSheetCount(wchj.Worksheets)))
            Else
                wcsh4 = wchj.Worksheets(4)
                CType(wcsh4, Excel._Worksheet).Activate()
            End If
            wcsh3 = wcsh4
            ' Unlike the other sheets, the name comes through GetOwnerAt and is converted with
            ' CStr because that lookup returns an Object.
            wcsh3.Name = CStr(GetOwnerAt(425442))
            wcsh3.Cells.Font.Name = biaotimm
            wcsh3.Rows.RowHeight = 25
            ' Nine header cells precede the data rows.
            wcsh3.Range(StringTable.GetString(32484)).Value = StringTable.GetString(425992)
            wcsh3.Range(GetOwnerAt(17872)).Value = GetOwnerAt(32476)
            wcsh3.Range(StringTable.GetString(17880)).Value = StringTable.GetString(47480)
            wcsh3.Range(StringTable.GetString(17888)).Value = StringTable.GetString(32492)
            wcsh3.Range(GetOwnerAt(17896)).Value = StringTable.GetString(195282)
            wcsh3.Range(GetOwnerAt(17904)).Value = StringTable.GetString(103252)
            wcsh3.Range(StringTable.GetString(22216)).Value = StringTable.GetString(78184)
            wcsh3.Range(GetOwnerAt(17912)).Value = StringTable.GetString(196820)
            wcsh3.Range(GetOwnerAt(17920)).Value = GetOwnerAt(78282)
            ' Data is written in eight groups of eight cells: a sequence number, two text cells,
            ' two whole numbers, a formula, a decimal and a second formula. Group one uses 1050,
            ' 20000 and 31.5.
            wcsh3.Range(StringTable.GetString(17968)).Value = 1
            wcsh3.Range(StringTable.GetString(17976)).Value = StringTable.GetString(195306)
            wcsh3.Range(StringTable.GetString(17984)).Value = StringTable.GetString(426026)
            wcsh3.Range(GetOwnerAt(17992)).Value = 1050
            wcsh3.Range(StringTable.GetString(18000)).Value = 20000
            ' Assigning to Formula rather than Value makes Excel parse the table text as a formula
            ' and compute it against the cells already filled.
            wcsh3.Range(StringTable.GetString(22230)).Formula = GetOwnerAt(426402)
            wcsh3.Range(StringTable.GetString(18008)).Value = 31.5
            wcsh3.Range(GetOwnerAt(18016)).Formula = GetOwnerAt(426418)
            wcsh3.Range(GetOwnerAt(18064)).Value = 2
            wcsh3.Range(GetOwnerAt(18072)).Value = StringTable.GetString(426038)
            wcsh3.Range(StringTable.GetString(18080)).Value = GetOwnerAt(426048)
            wcsh3.Range(GetOwnerAt(18088)).Value = 1100
            wcsh3.Range(GetOwnerAt(18096)).Value = 20035
            wcsh3.Range(StringTable.GetString(22244)).Formula = GetOwnerAt(426434)
            wcsh3.Range(StringTable.GetString(18104)).Value = 34.05
            wcsh3.Range(GetOwnerAt(18112)).Formula = StringTable.GetString(426450)
            wcsh3.Range(GetOwnerAt(18160)).Value = 3
            wcsh3.Range(GetOwnerAt(18168)).Value = GetOwnerAt(426038)
            wcsh3.Range(GetOwnerAt(18176)).Value = StringTable.GetString(426058)
            wcsh3.Range(GetOwnerAt(22258)).Value = 1150
            wcsh3.Range(GetOwnerAt(18184)).Value = 20070
            wcsh3.Range(GetOwnerAt(22266)).Formula = GetOwnerAt(426466)
            wcsh3.Range(StringTable.GetString(18192)).Value = 36.6
            wcsh3.Range(StringTable.GetString(18200)).Formula = StringTable.GetString(171132)
            wcsh3.Range(StringTable.GetString(18248)).Value = 4
            wcsh3.Range(GetOwnerAt(18256)).Value = StringTable.GetString(26796)
            wcsh3.Range(StringTable.GetString(18264)).Value = StringTable.GetString(426068)
            wcsh3.Range(GetOwnerAt(18272)).Value = 1200
            wcsh3.Range(GetOwnerAt(18280)).Value = 20105
            wcsh3.Range(StringTable.GetString(22286)).Formula = GetOwnerAt(426482)
            wcsh3.Range(StringTable.GetString(18288)).Value = 39.15
            wcsh3.Range(GetOwnerAt(18296)).Formula = GetOwnerAt(426498)
            wcsh3.Range(StringTable.GetString(18344)).Value = 5
            wcsh3.Range(StringTable.GetString(18352)).Value = GetOwnerAt(26796)
            wcsh3.Range(StringTable.GetString(32730)).Value = GetOwnerAt(426078)
            wcsh3.Range(StringTable.GetString(22294)).Value = 1150
            wcsh3.Range(GetOwnerAt(18360)).Value = 20140
            wcsh3.Range(GetOwnerAt(22308)).Formula = StringTable.GetString(426514)
            wcsh3.Range(StringTable.GetString(18368)).Value = 38.7
            wcsh3.Range(StringTable.GetString(18376)).Formula = StringTable.GetString(426530)
            wcsh3.Range(StringTable.GetString(18424)).Value = 6
            wcsh3.Range(GetOwnerAt(18432)).Value = StringTable.GetString(47770)
            wcsh3.Range(StringTable.GetString(32756)).Value = GetOwnerAt(426088)
            wcsh3.Range(GetOwnerAt(18440)).Value = 1250
            wcsh3.Range(StringTable.GetString(18448)).Value = 20175
            wcsh3.Range(GetOwnerAt(22316)).Formula = StringTable.GetString(426546)
            wcsh3.Range(StringTable.GetString(18456)).Value = 42.75
            wcsh3.Range(StringTable.GetString(18464)).Formula = StringTable.GetString(426562)
            wcsh3.Range(StringTable.GetString(32772)).Value = 7
            wcsh3.Range(StringTable.GetString(18514)).Value = StringTable.GetString(47770)
            wcsh3.Range(GetOwnerAt(32792)).Value = GetOwnerAt(426098)
            wcsh3.Range(StringTable.GetString(22324)).Value = 1050
            wcsh3.Range(StringTable.GetString(22334)).Value = 20210
            wcsh3.Range(StringTable.GetString(22344)).Formula = GetOwnerAt(426578)
            wcsh3.Range(StringTable.GetString(18524)).Value = 37.8
            wcsh3.Range(StringTable.GetString(18534)).Formula = StringTable.GetString(426598)
            wcsh3.Range(StringTable.GetString(18594)).Value = 8
            wcsh3.Range(StringTable.GetString(32810)).Value = StringTable.GetString(47770)
            wcsh3.Range(StringTable.GetString(32820)).Value = GetOwnerAt(426110)
            wcsh3.Range(GetOwnerAt(22354)).Value = 1100
            wcsh3.Range(StringTable.GetString(22364)).Value = 20245
            wcsh3.Range(StringTable.GetString(22374)).Formula = StringTable.GetString(426618)
            wcsh3.Range(StringTable.GetString(18604)).Value = 40.35
            wcsh3.Range(StringTable.GetString(18614)).Formula = StringTable.GetString(426638)
            ' After the eighth group, one text cell and five formulas are written below the data.
            ' They are set last so they can refer to the rows above.
            wcsh3.Range(StringTable.GetString(17684)).Value = StringTable.GetString(78892)
            wcsh3.Range(StringTable.GetString(22384)).Formula = StringTable.GetString(426658)
            wcsh3.Range(StringTable.GetString(113808)).Formula = GetOwnerAt(426686)
            wcsh3.Range(GetOwnerAt(32870)).Formula = GetOwnerAt(426714)
            wcsh3.Range(StringTable.GetString(18664)).Formula = StringTable.GetString(426742)
            wcsh3.Range(StringTable.GetString(18674)).Formula = GetOwnerAt(426770)
            ' Three text cells follow the table and are written after all the data.
            wcsh3.Range(StringTable.GetString(32890)).Value = StringTable.GetString(426798)
            wcsh3.Range(StringTable.GetString(32952)).Value = StringTable.GetString(426912)
            wcsh3.Range(StringTable.GetString(33010)).Value = StringTable.GetString(426988)
            ' Merge and centre on one block, then a late-bound row property set to 15 on rows
            ' chosen by a table key.
            wcsh3.Range(StringTable.GetString(427130)).Merge()
            wcsh3.Range(StringTable.GetString(427130)).HorizontalAlignment = Excel.Constants.xlCenter
            CallByName(wcsh3.Rows(GetOwnerAt(49324)), StringTable.GetString(12486), CallType.Let, 15)
            wcsh3.Range(GetOwnerAt(427144)).HorizontalAlignment = Excel.Constants.xlCenter
            wcsh3.Range(GetOwnerAt(427144)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            ' Same nested get-then-set to True as on the third sheet. It is applied to rows chosen
            ' by key here and to row 15 on the next line.
            CallByName(CallByName(wcsh3.Rows(GetOwnerAt(427160)), StringTable.GetString(45356), CallType.Get), StringTable.GetString(45368), CallType.Let, True)
            CallByName(CallByName(wcsh3.Rows(15), CStr(GetOwnerAt(45356)), CallType.Get), CStr(GetOwnerAt(45368)), CallType.Let, True)
            ' Bolds 6 characters starting at character 12 of that cell's text.
            wcsh3.Range(GetOwnerAt(32952)).Characters(12, 6).Font.Bold = True
            CallByName(wcsh3.Columns(StringTable.GetString(427170)), CStr(GetOwnerAt(12460)), CallType.Let, 15)
            ' Column 1 receives the value 4 through a late-bound property set, after the wider
            ' columns selected by key receive 15.
            CallByName(wcsh3.Columns(1), StringTable.GetString(12460), CallType.Let, 4)
            wcsh3.Range(GetOwnerAt(427180)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent6
            wcsh3.Range(GetOwnerAt(427180)).Interior.TintAndShade = 0.4
            wcsh3.Range(StringTable.GetString(427194)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent4
            wcsh3.Range(GetOwnerAt(427194)).Interior.TintAndShade = 0.8
            wcsh3.Range(GetOwnerAt(427208)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent5
            wcsh3.Range(GetOwnerAt(427208)).Interior.TintAndShade = 0.8
            wcsh3.Range(StringTable.GetString(427222)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent5
            wcsh3.Range(StringTable.GetString(427222)).Interior.TintAndShade = 0.6
            wcsh3.Range(GetOwnerAt(427236)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent6
            wcsh3.Range(GetOwnerAt(427236)).Interior.TintAndShade = 0.8
            ' The last fill uses the Light2 theme colour instead of an accent colour; at 0.4 it is
            ' lightened less than the 0.8 fills.
            wcsh3.Range(GetOwnerAt(427252)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorLight2
            wcsh3.Range(StringTable.GetString(427252)).Interior.TintAndShade = 0.4
            SetDisplayGridlines(AddinGlobals.ExcelApp.ActiveWindow, False)
            wcsh3 = Nothing
            ' After all four sheets are built, a method named at run time is invoked on the first
            ' sheet. This is the last step before the method returns.
            CallByName(wchj.Sheets(1), CStr(GetOwnerAt(114380)), CallType.Method)
        Catch ex As Exception
            ' Reports the failure with no details passed; whatever was created before the
            ' exception stays in Excel.
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
