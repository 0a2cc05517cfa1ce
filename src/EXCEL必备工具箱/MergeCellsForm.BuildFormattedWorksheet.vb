' Builds a new formatted Excel worksheet in a fresh workbook. Cell addresses and cell values are
' each looked up by number, either through ResourceStrings.StringTable.GetString or through
' BoxIndex. The worksheet object is then formatted for font, row height, column properties,
' borders, a merged area, fill, bold and font colour, alignment and text wrapping. Gridlines on
' the active window are hidden last. Screen updating is switched off around the work, and any
' exception is passed to ExcelExport.AddinGlobals.ReportError.
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits Form

    ''' <summary>
    ''' The sender and EventArgs parameters give it the shape of an event handler, but neither is
    ''' read. All input comes from numeric keys resolved at run time, so changing what appears on
    ''' the sheet means changing those keys or the entries they resolve to, not this code's
    ''' structure.
    ''' </summary>
    Private Sub BuildFormattedWorksheet(sender As Object, e As EventArgs)
        ' Every step, from getting the application to restoring screen updating, sits inside one
        ' Try. A failure at any write stops the remaining steps and jumps straight to the Catch.
        Try
            ' The Excel application is the add-in's shared instance, not a new process. The sheet
            ' is therefore created inside the user's running Excel session.
            Dim xlapp As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
            ' Workbooks.Add makes the new workbook active, so its ActiveSheet is a blank sheet in
            ' that workbook. It is never a sheet the user already had open.
            Dim ws As Excel.Worksheet = xlapp.Workbooks.Add.ActiveSheet
            ' Repainting is switched off before the long run of single-cell writes below, so Excel
            ' does not redraw after each one. It is switched back on near the end of the Try.
            xlapp.ScreenUpdating = False

            ' Each statement writes one value into the range whose address is looked up by key.
            ' Writes run strictly in order, so if two keys give the same address, the later value
            ' is the one left in the cell. Both lookup routes are used on either side of the
            ' assignment with no visible pattern, so each key must be kept with the routine it is
            ' passed to.
            ws.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(639012)
            ws.Range(BoxIndex(32524)).Value = ResourceStrings.StringTable.GetString(639048)
            ws.Range(BoxIndex(17668)).Value = ResourceStrings.StringTable.GetString(639078)
            ws.Range(ResourceStrings.StringTable.GetString(17760)).Value = ResourceStrings.StringTable.GetString(639128)
            ws.Range(BoxIndex(78082)).Value = BoxIndex(639178)
            ' The next nine writes repeat the same three value keys (233828, 47480, 32492) in the
            ' same order against three different sets of address keys. They lay down one repeated
            ' block of three cells.
            ws.Range(BoxIndex(17864)).Value = ResourceStrings.StringTable.GetString(233828)
            ws.Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(47480)
            ws.Range(ResourceStrings.StringTable.GetString(17880)).Value = ResourceStrings.StringTable.GetString(32492)
            ws.Range(BoxIndex(17896)).Value = ResourceStrings.StringTable.GetString(233828)
            ws.Range(BoxIndex(17904)).Value = ResourceStrings.StringTable.GetString(47480)
            ws.Range(BoxIndex(22216)).Value = ResourceStrings.StringTable.GetString(32492)
            ws.Range(ResourceStrings.StringTable.GetString(17920)).Value = BoxIndex(233828)
            ws.Range(BoxIndex(17928)).Value = BoxIndex(47480)
            ws.Range(BoxIndex(38240)).Value = ResourceStrings.StringTable.GetString(32492)
            ' Value keys 639206, 26796 and 639218 start another repeating group that recurs at
            ' several following addresses. Key 26796 is reused throughout the rest of the method,
            ' so its entry appears in many cells.
            ws.Range(BoxIndex(17960)).Value = ResourceStrings.StringTable.GetString(639206)
            ws.Range(ResourceStrings.StringTable.GetString(17968)).Value = BoxIndex(26796)
            ws.Range(ResourceStrings.StringTable.GetString(17976)).Value = BoxIndex(639218)
            ws.Range(ResourceStrings.StringTable.GetString(17992)).Value = ResourceStrings.StringTable.GetString(639206)
            ws.Range(BoxIndex(18000)).Value = ResourceStrings.StringTable.GetString(26796)
            ws.Range(ResourceStrings.StringTable.GetString(22230)).Value = BoxIndex(639218)
            ws.Range(ResourceStrings.StringTable.GetString(18016)).Value = BoxIndex(639206)
            ws.Range(ResourceStrings.StringTable.GetString(18024)).Value = ResourceStrings.StringTable.GetString(26796)
            ws.Range(BoxIndex(78234)).Value = ResourceStrings.StringTable.GetString(639228)
            ws.Range(BoxIndex(18056)).Value = ResourceStrings.StringTable.GetString(639206)
            ws.Range(BoxIndex(18064)).Value = BoxIndex(26796)
            ' The same value key 639246 is written to two different addresses in a row. The same
            ' doubled pattern shows up later for several other keys, for example 639312, 639322,
            ' 639388 and 639398.
            ws.Range(ResourceStrings.StringTable.GetString(18072)).Value = ResourceStrings.StringTable.GetString(639246)
            ws.Range(BoxIndex(22244)).Value = ResourceStrings.StringTable.GetString(639246)
            ws.Range(ResourceStrings.StringTable.GetString(18152)).Value = ResourceStrings.StringTable.GetString(639206)
            ws.Range(BoxIndex(18160)).Value = ResourceStrings.StringTable.GetString(639256)
            ws.Range(ResourceStrings.StringTable.GetString(18168)).Value = ResourceStrings.StringTable.GetString(639270)
            ws.Range(ResourceStrings.StringTable.GetString(18184)).Value = ResourceStrings.StringTable.GetString(639256)
            ws.Range(ResourceStrings.StringTable.GetString(22266)).Value = ResourceStrings.StringTable.GetString(639270)
            ws.Range(BoxIndex(18208)).Value = ResourceStrings.StringTable.GetString(639256)
            ws.Range(ResourceStrings.StringTable.GetString(78568)).Value = ResourceStrings.StringTable.GetString(639282)
            ws.Range(ResourceStrings.StringTable.GetString(18240)).Value = BoxIndex(639206)
            ws.Range(ResourceStrings.StringTable.GetString(18248)).Value = ResourceStrings.StringTable.GetString(639256)
            ws.Range(BoxIndex(18256)).Value = ResourceStrings.StringTable.GetString(639312)
            ws.Range(ResourceStrings.StringTable.GetString(22286)).Value = BoxIndex(639312)
            ws.Range(ResourceStrings.StringTable.GetString(18336)).Value = ResourceStrings.StringTable.GetString(639206)
            ws.Range(ResourceStrings.StringTable.GetString(18344)).Value = BoxIndex(639256)
            ws.Range(BoxIndex(18352)).Value = BoxIndex(639322)
            ws.Range(BoxIndex(22308)).Value = ResourceStrings.StringTable.GetString(639322)
            ws.Range(ResourceStrings.StringTable.GetString(18416)).Value = BoxIndex(639206)
            ws.Range(ResourceStrings.StringTable.GetString(18424)).Value = BoxIndex(639334)
            ws.Range(BoxIndex(18432)).Value = BoxIndex(639350)
            ws.Range(ResourceStrings.StringTable.GetString(18448)).Value = BoxIndex(639334)
            ws.Range(ResourceStrings.StringTable.GetString(22316)).Value = ResourceStrings.StringTable.GetString(639350)
            ws.Range(BoxIndex(18472)).Value = ResourceStrings.StringTable.GetString(639334)
            ws.Range(BoxIndex(79134)).Value = ResourceStrings.StringTable.GetString(639360)
            ws.Range(ResourceStrings.StringTable.GetString(18504)).Value = BoxIndex(639206)
            ws.Range(ResourceStrings.StringTable.GetString(32772)).Value = ResourceStrings.StringTable.GetString(639334)
            ws.Range(BoxIndex(18514)).Value = BoxIndex(639388)
            ws.Range(ResourceStrings.StringTable.GetString(22344)).Value = BoxIndex(639388)
            ws.Range(ResourceStrings.StringTable.GetString(18584)).Value = ResourceStrings.StringTable.GetString(639206)
            ws.Range(BoxIndex(18594)).Value = BoxIndex(639334)
            ws.Range(BoxIndex(32810)).Value = BoxIndex(639398)
            ws.Range(ResourceStrings.StringTable.GetString(22374)).Value = BoxIndex(639398)
            ' From here the groups are headed by value key 639410 and later 639508. They are
            ' followed by 26796 and a key that is usually written twice, keeping the same rhythm
            ' as the earlier blocks.
            ws.Range(ResourceStrings.StringTable.GetString(32830)).Value = ResourceStrings.StringTable.GetString(639410)
            ws.Range(BoxIndex(17684)).Value = BoxIndex(26796)
            ws.Range(ResourceStrings.StringTable.GetString(32850)).Value = BoxIndex(639422)
            ws.Range(ResourceStrings.StringTable.GetString(22384)).Value = BoxIndex(639410)
            ws.Range(ResourceStrings.StringTable.GetString(113808)).Value = BoxIndex(26796)
            ws.Range(ResourceStrings.StringTable.GetString(32870)).Value = BoxIndex(639422)
            ws.Range(ResourceStrings.StringTable.GetString(18674)).Value = ResourceStrings.StringTable.GetString(639410)
            ws.Range(BoxIndex(18684)).Value = BoxIndex(26796)
            ws.Range(BoxIndex(103800)).Value = BoxIndex(639432)
            ws.Range(BoxIndex(32880)).Value = BoxIndex(639410)
            ws.Range(BoxIndex(32890)).Value = ResourceStrings.StringTable.GetString(26796)
            ws.Range(ResourceStrings.StringTable.GetString(32910)).Value = BoxIndex(639450)
            ws.Range(ResourceStrings.StringTable.GetString(22498)).Value = ResourceStrings.StringTable.GetString(639450)
            ws.Range(ResourceStrings.StringTable.GetString(32942)).Value = ResourceStrings.StringTable.GetString(639410)
            ws.Range(ResourceStrings.StringTable.GetString(32952)).Value = ResourceStrings.StringTable.GetString(639460)
            ws.Range(BoxIndex(32972)).Value = ResourceStrings.StringTable.GetString(639470)
            ws.Range(ResourceStrings.StringTable.GetString(22508)).Value = ResourceStrings.StringTable.GetString(639460)
            ws.Range(ResourceStrings.StringTable.GetString(22518)).Value = BoxIndex(639470)
            ws.Range(ResourceStrings.StringTable.GetString(18804)).Value = BoxIndex(639460)
            ws.Range(ResourceStrings.StringTable.GetString(22678)).Value = BoxIndex(639480)
            ws.Range(ResourceStrings.StringTable.GetString(33000)).Value = ResourceStrings.StringTable.GetString(639410)
            ws.Range(ResourceStrings.StringTable.GetString(33010)).Value = BoxIndex(639460)
            ws.Range(ResourceStrings.StringTable.GetString(33030)).Value = BoxIndex(639498)
            ws.Range(BoxIndex(22538)).Value = ResourceStrings.StringTable.GetString(639498)
            ws.Range(ResourceStrings.StringTable.GetString(33050)).Value = BoxIndex(639508)
            ws.Range(BoxIndex(33060)).Value = BoxIndex(26796)
            ws.Range(BoxIndex(33078)).Value = BoxIndex(639520)
            ws.Range(BoxIndex(113870)).Value = ResourceStrings.StringTable.GetString(639508)
            ws.Range(ResourceStrings.StringTable.GetString(22548)).Value = BoxIndex(26796)
            ws.Range(ResourceStrings.StringTable.GetString(22558)).Value = ResourceStrings.StringTable.GetString(639520)
            ws.Range(ResourceStrings.StringTable.GetString(18914)).Value = BoxIndex(639508)
            ws.Range(ResourceStrings.StringTable.GetString(18924)).Value = BoxIndex(26796)
            ws.Range(BoxIndex(22698)).Value = ResourceStrings.StringTable.GetString(639530)
            ws.Range(BoxIndex(33106)).Value = BoxIndex(639508)
            ws.Range(ResourceStrings.StringTable.GetString(33116)).Value = ResourceStrings.StringTable.GetString(26796)
            ws.Range(ResourceStrings.StringTable.GetString(33134)).Value = ResourceStrings.StringTable.GetString(639556)
            ws.Range(ResourceStrings.StringTable.GetString(33154)).Value = ResourceStrings.StringTable.GetString(639556)
            ws.Range(ResourceStrings.StringTable.GetString(33164)).Value = BoxIndex(639508)
            ws.Range(ResourceStrings.StringTable.GetString(33174)).Value = BoxIndex(26796)
            ws.Range(BoxIndex(33194)).Value = ResourceStrings.StringTable.GetString(639566)
            ws.Range(BoxIndex(33214)).Value = BoxIndex(639566)
            ws.Range(ResourceStrings.StringTable.GetString(33224)).Value = BoxIndex(639508)
            ' Value key 639334 now leads each group, alternating with 639576 and later 639586.
            ' Again, the order of writes only matters where two address keys resolve to the same
            ' cell.
            ws.Range(BoxIndex(33234)).Value = ResourceStrings.StringTable.GetString(639334)
            ws.Range(ResourceStrings.StringTable.GetString(33254)).Value = ResourceStrings.StringTable.GetString(639576)
            ws.Range(ResourceStrings.StringTable.GetString(104234)).Value = BoxIndex(639334)
            ws.Range(BoxIndex(33274)).Value = BoxIndex(639576)
            ws.Range(ResourceStrings.StringTable.GetString(263552)).Value = BoxIndex(639334)
            ws.Range(BoxIndex(262026)).Value = ResourceStrings.StringTable.GetString(639576)
            ws.Range(BoxIndex(33284)).Value = ResourceStrings.StringTable.GetString(639586)
            ws.Range(ResourceStrings.StringTable.GetString(33294)).Value = ResourceStrings.StringTable.GetString(639334)
            ws.Range(ResourceStrings.StringTable.GetString(33312)).Value = BoxIndex(639598)
            ws.Range(BoxIndex(198576)).Value = BoxIndex(639586)
            ws.Range(ResourceStrings.StringTable.GetString(33332)).Value = ResourceStrings.StringTable.GetString(639598)
            ws.Range(BoxIndex(198604)).Value = ResourceStrings.StringTable.GetString(639586)
            ws.Range(BoxIndex(263562)).Value = BoxIndex(639334)
            ws.Range(ResourceStrings.StringTable.GetString(262164)).Value = ResourceStrings.StringTable.GetString(639610)
            ws.Range(BoxIndex(33342)).Value = ResourceStrings.StringTable.GetString(639586)
            ws.Range(ResourceStrings.StringTable.GetString(19084)).Value = ResourceStrings.StringTable.GetString(639334)
            ws.Range(BoxIndex(33362)).Value = ResourceStrings.StringTable.GetString(639642)
            ws.Range(BoxIndex(33382)).Value = ResourceStrings.StringTable.GetString(639642)
            ws.Range(BoxIndex(33392)).Value = ResourceStrings.StringTable.GetString(639586)
            ws.Range(ResourceStrings.StringTable.GetString(19130)).Value = BoxIndex(639334)
            ws.Range(BoxIndex(19140)).Value = BoxIndex(639654)
            ws.Range(ResourceStrings.StringTable.GetString(19180)).Value = BoxIndex(639654)
            ws.Range(BoxIndex(33412)).Value = BoxIndex(639586)
            ws.Range(BoxIndex(19230)).Value = BoxIndex(26796)
            ws.Range(BoxIndex(19240)).Value = ResourceStrings.StringTable.GetString(639666)
            ws.Range(BoxIndex(19270)).Value = BoxIndex(26796)
            ws.Range(ResourceStrings.StringTable.GetString(19280)).Value = ResourceStrings.StringTable.GetString(639666)
            ws.Range(ResourceStrings.StringTable.GetString(19310)).Value = BoxIndex(26796)
            ws.Range(ResourceStrings.StringTable.GetString(19320)).Value = ResourceStrings.StringTable.GetString(639678)
            ws.Range(ResourceStrings.StringTable.GetString(33432)).Value = ResourceStrings.StringTable.GetString(639586)
            ws.Range(ResourceStrings.StringTable.GetString(19330)).Value = ResourceStrings.StringTable.GetString(26796)
            ws.Range(BoxIndex(19340)).Value = ResourceStrings.StringTable.GetString(639700)
            ws.Range(ResourceStrings.StringTable.GetString(19380)).Value = ResourceStrings.StringTable.GetString(639700)
            ws.Range(ResourceStrings.StringTable.GetString(33452)).Value = ResourceStrings.StringTable.GetString(639586)
            ' The last groups are led by value key 639256 and close with pairs such as 639712,
            ' 639756, 639766 and 639776. These are the final content writes before formatting
            ' starts.
            ws.Range(BoxIndex(19430)).Value = BoxIndex(639256)
            ws.Range(ResourceStrings.StringTable.GetString(19440)).Value = ResourceStrings.StringTable.GetString(639712)
            ws.Range(ResourceStrings.StringTable.GetString(19470)).Value = ResourceStrings.StringTable.GetString(639256)
            ws.Range(ResourceStrings.StringTable.GetString(19480)).Value = BoxIndex(639712)
            ws.Range(ResourceStrings.StringTable.GetString(19510)).Value = BoxIndex(639256)
            ws.Range(ResourceStrings.StringTable.GetString(19520)).Value = BoxIndex(639722)
            ws.Range(ResourceStrings.StringTable.GetString(33462)).Value = BoxIndex(639586)
            ws.Range(ResourceStrings.StringTable.GetString(19530)).Value = BoxIndex(639256)
            ws.Range(ResourceStrings.StringTable.GetString(19540)).Value = ResourceStrings.StringTable.GetString(639756)
            ws.Range(ResourceStrings.StringTable.GetString(19580)).Value = ResourceStrings.StringTable.GetString(639756)
            ws.Range(ResourceStrings.StringTable.GetString(33490)).Value = BoxIndex(639586)
            ws.Range(ResourceStrings.StringTable.GetString(33500)).Value = ResourceStrings.StringTable.GetString(639256)
            ws.Range(ResourceStrings.StringTable.GetString(33520)).Value = ResourceStrings.StringTable.GetString(639766)
            ws.Range(ResourceStrings.StringTable.GetString(33540)).Value = ResourceStrings.StringTable.GetString(639766)
            ws.Range(ResourceStrings.StringTable.GetString(33550)).Value = BoxIndex(639586)
            ws.Range(ResourceStrings.StringTable.GetString(33560)).Value = ResourceStrings.StringTable.GetString(639256)
            ws.Range(BoxIndex(33578)).Value = ResourceStrings.StringTable.GetString(639776)
            ws.Range(ResourceStrings.StringTable.GetString(33598)).Value = ResourceStrings.StringTable.GetString(639776)

            ' Font settings apply to ws.Cells, which is every cell on the sheet. The font name
            ' comes from key 5902 and the size is 10 points, covering the values written above as
            ' well as empty cells.
            ws.Cells.Font.Name = ResourceStrings.StringTable.GetString(5902)
            ws.Cells.Font.Size = 10
            ' Every row gets a height of 18 points through ws.Rows. Row heights set here are not
            ' changed again in this method.
            ws.Rows.RowHeight = 18
            ' CallByName with CallType.Let sets a property on the column range by name at run
            ' time. The property name is the result of BoxIndex(12460) converted to text with
            ' CStr, and the value given is 12.
            CallByName(ws.Columns(ResourceStrings.StringTable.GetString(639786)), CStr(BoxIndex(12460)), CallType.Let, 12)

            ' One address key selects the area that gets continuous borders. Which cells are
            ' outlined depends entirely on what key 639796 resolves to.
            ws.Range(ResourceStrings.StringTable.GetString(639796)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            ' Merging keeps only the value of the upper-left cell of the area. Any values written
            ' earlier into the other cells of the range are not shown afterwards.
            ws.Range(ResourceStrings.StringTable.GetString(639840)).Merge()
            ' ColorIndex selects an entry in the workbook's colour palette by number, not by an
            ' RGB value. The colour shown therefore follows the palette in use.
            ws.Range(BoxIndex(640188)).Interior.ColorIndex = 17
            ' Bold is applied to the range from key 640226. This is set separately from the font
            ' name and size above, which applied to all cells.
            ws.Range(BoxIndex(640226)).Font.Bold = True
            ' Font.Color takes a numeric colour value. It is applied only to the range found
            ' through BoxIndex(640258).
            ws.Range(BoxIndex(640258)).Font.Color = -16776961

            ' These calls use the same property name as the call above, this time read through
            ' GetString(12460), and set the value 2 on two more column sets. If those columns
            ' overlap the ones set to 12, the later value of 2 is what remains.
            CallByName(ws.Columns(ResourceStrings.StringTable.GetString(38110)), ResourceStrings.StringTable.GetString(12460), CallType.Let, 2)
            CallByName(ws.Columns(ResourceStrings.StringTable.GetString(640272)), ResourceStrings.StringTable.GetString(12460), CallType.Let, 2)
            ' The same address key, 640282, is looked up twice, once for centring and once for
            ' wrapping. Both settings therefore land on the same range.
            ws.Range(ResourceStrings.StringTable.GetString(640282)).HorizontalAlignment = Excel.XlConstants.xlCenter
            ws.Range(ResourceStrings.StringTable.GetString(640282)).WrapText = True

            ' The active window is the one opened for the new workbook, because nothing activates
            ' another window after Workbooks.Add. Hiding gridlines here affects that sheet's view,
            ' not the user's other workbooks.
            SetDisplayGridlines(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow, False)
            ' Setting ws to Nothing only clears this local reference to the sheet. The workbook
            ' itself stays open in Excel for the user.
            ws = Nothing

            ' Repainting is turned back on so Excel draws the finished sheet. This line is only
            ' reached if every step above succeeded.
            xlapp.ScreenUpdating = True
            xlapp = Nothing

        Catch ex As Exception
            ' ReportError is called with no arguments, so the exception object is not handed on
            ' from here. Any cells already written stay in the new workbook.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class

End Namespace
