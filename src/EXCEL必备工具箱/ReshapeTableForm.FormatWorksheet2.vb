Imports System.IO.Ports
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Security.Cryptography
Imports System.Text

Namespace EXCEL必备工具箱
Partial Public Class ReshapeTableForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Applies the base layout, names the sheet, writes the template text, then draws borders,
    ''' merges and colours. ByRef is never used to replace the sheet. Any exception stops the
    ''' remaining steps, ReleaseComObjects runs, the error is reported, and the caller gets no
    ''' exception back.
    ''' </summary>
    Private Sub FormatWorksheet2(ByRef atsheet As Excel.Worksheet)

        Try
            ' This runs before any text is written, so a later write to a cell it also fills wins.
            ' If it throws, nothing below runs.
            FormatReportSheet(atsheet)
            With atsheet
                ' Excel rejects a name already used in the same workbook. That exception also
                ' skips every cell write below.
                .Name = CStr(GetResourceByIndex(114168))
                ' Addresses and texts both come from indexed resource lookups. The first three
                ' writes are single header cells.
                .Range(ResourceStrings.StringTable.GetString(17668)).Value = GetResourceByIndex(114078)
                .Range(GetResourceByIndex(17960)).Value = GetResourceByIndex(114086)
                .Range(ResourceStrings.StringTable.GetString(18504)).Value = GetResourceByIndex(114096)
                ' From here the writes repeat in groups of five. Each group reuses 113754, then
                ' 113766 or 113776, then 32640 or 32596, then one of 67138/67146/67154, then a
                ' 114xxx text. Keep a group's five writes together when editing.
                .Range(GetResourceByIndex(17968)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(ResourceStrings.StringTable.GetString(17976)).Value = GetResourceByIndex(113766)
                .Range(ResourceStrings.StringTable.GetString(17984)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(GetResourceByIndex(17992)).Value = ResourceStrings.StringTable.GetString(67138)
                .Range(ResourceStrings.StringTable.GetString(18000)).Value = ResourceStrings.StringTable.GetString(114198)
                .Range(ResourceStrings.StringTable.GetString(18064)).Value = GetResourceByIndex(113754)
                .Range(ResourceStrings.StringTable.GetString(18072)).Value = ResourceStrings.StringTable.GetString(113766)
                .Range(ResourceStrings.StringTable.GetString(18080)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(GetResourceByIndex(18088)).Value = GetResourceByIndex(67146)
                .Range(GetResourceByIndex(18096)).Value = GetResourceByIndex(114210)
                .Range(GetResourceByIndex(18160)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(18168)).Value = GetResourceByIndex(113766)
                .Range(ResourceStrings.StringTable.GetString(18176)).Value = GetResourceByIndex(32640)
                .Range(ResourceStrings.StringTable.GetString(22258)).Value = ResourceStrings.StringTable.GetString(67154)
                .Range(GetResourceByIndex(18184)).Value = ResourceStrings.StringTable.GetString(114218)
                .Range(ResourceStrings.StringTable.GetString(18248)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(ResourceStrings.StringTable.GetString(18256)).Value = ResourceStrings.StringTable.GetString(113776)
                .Range(ResourceStrings.StringTable.GetString(18264)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(GetResourceByIndex(18272)).Value = ResourceStrings.StringTable.GetString(67138)
                .Range(ResourceStrings.StringTable.GetString(18280)).Value = GetResourceByIndex(114198)
                .Range(GetResourceByIndex(18344)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(18352)).Value = ResourceStrings.StringTable.GetString(113776)
                .Range(ResourceStrings.StringTable.GetString(32730)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(GetResourceByIndex(22294)).Value = ResourceStrings.StringTable.GetString(67146)
                .Range(ResourceStrings.StringTable.GetString(18360)).Value = ResourceStrings.StringTable.GetString(114210)
                .Range(GetResourceByIndex(18424)).Value = GetResourceByIndex(113754)
                .Range(ResourceStrings.StringTable.GetString(18432)).Value = ResourceStrings.StringTable.GetString(113776)
                .Range(ResourceStrings.StringTable.GetString(32756)).Value = GetResourceByIndex(32596)
                .Range(GetResourceByIndex(18440)).Value = GetResourceByIndex(67154)
                .Range(ResourceStrings.StringTable.GetString(18448)).Value = GetResourceByIndex(114218)
                .Range(GetResourceByIndex(32772)).Value = GetResourceByIndex(113754)
                .Range(ResourceStrings.StringTable.GetString(18514)).Value = GetResourceByIndex(113766)
                .Range(ResourceStrings.StringTable.GetString(32792)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(GetResourceByIndex(22324)).Value = ResourceStrings.StringTable.GetString(67138)
                .Range(ResourceStrings.StringTable.GetString(22334)).Value = ResourceStrings.StringTable.GetString(114226)
                .Range(ResourceStrings.StringTable.GetString(18594)).Value = GetResourceByIndex(113754)
                .Range(ResourceStrings.StringTable.GetString(32810)).Value = ResourceStrings.StringTable.GetString(113766)
                .Range(GetResourceByIndex(32820)).Value = GetResourceByIndex(32640)
                .Range(GetResourceByIndex(22354)).Value = GetResourceByIndex(67146)
                .Range(ResourceStrings.StringTable.GetString(22364)).Value = GetResourceByIndex(114210)
                .Range(ResourceStrings.StringTable.GetString(17684)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(32850)).Value = ResourceStrings.StringTable.GetString(113766)
                .Range(ResourceStrings.StringTable.GetString(32860)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(ResourceStrings.StringTable.GetString(22384)).Value = GetResourceByIndex(67154)
                .Range(ResourceStrings.StringTable.GetString(113808)).Value = GetResourceByIndex(114218)
                .Range(ResourceStrings.StringTable.GetString(32890)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(ResourceStrings.StringTable.GetString(32910)).Value = GetResourceByIndex(113776)
                .Range(ResourceStrings.StringTable.GetString(32920)).Value = GetResourceByIndex(32596)
                .Range(GetResourceByIndex(22478)).Value = ResourceStrings.StringTable.GetString(67138)
                .Range(GetResourceByIndex(22488)).Value = ResourceStrings.StringTable.GetString(114238)
                .Range(ResourceStrings.StringTable.GetString(32952)).Value = GetResourceByIndex(113754)
                .Range(ResourceStrings.StringTable.GetString(32972)).Value = GetResourceByIndex(113776)
                .Range(ResourceStrings.StringTable.GetString(32982)).Value = GetResourceByIndex(32596)
                .Range(ResourceStrings.StringTable.GetString(113840)).Value = ResourceStrings.StringTable.GetString(67146)
                .Range(GetResourceByIndex(22508)).Value = ResourceStrings.StringTable.GetString(114210)
                .Range(GetResourceByIndex(33010)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(ResourceStrings.StringTable.GetString(33030)).Value = GetResourceByIndex(113776)
                .Range(GetResourceByIndex(33040)).Value = GetResourceByIndex(32596)
                .Range(ResourceStrings.StringTable.GetString(113850)).Value = ResourceStrings.StringTable.GetString(67154)
                .Range(ResourceStrings.StringTable.GetString(22528)).Value = ResourceStrings.StringTable.GetString(114246)
                ' These groups switch their first two texts to 113818 and 113860. The rest of the
                ' pattern is unchanged.
                .Range(GetResourceByIndex(33060)).Value = GetResourceByIndex(113818)
                .Range(GetResourceByIndex(33078)).Value = ResourceStrings.StringTable.GetString(113860)
                .Range(GetResourceByIndex(33088)).Value = GetResourceByIndex(32596)
                .Range(ResourceStrings.StringTable.GetString(113870)).Value = GetResourceByIndex(67138)
                .Range(ResourceStrings.StringTable.GetString(22548)).Value = ResourceStrings.StringTable.GetString(114254)
                .Range(GetResourceByIndex(33116)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(ResourceStrings.StringTable.GetString(33134)).Value = ResourceStrings.StringTable.GetString(113860)
                .Range(ResourceStrings.StringTable.GetString(33144)).Value = GetResourceByIndex(32596)
                .Range(GetResourceByIndex(22568)).Value = ResourceStrings.StringTable.GetString(67146)
                .Range(GetResourceByIndex(103906)).Value = ResourceStrings.StringTable.GetString(114260)
                .Range(ResourceStrings.StringTable.GetString(33174)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(ResourceStrings.StringTable.GetString(33194)).Value = GetResourceByIndex(113860)
                .Range(GetResourceByIndex(33204)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(ResourceStrings.StringTable.GetString(113880)).Value = ResourceStrings.StringTable.GetString(67154)
                .Range(GetResourceByIndex(104070)).Value = ResourceStrings.StringTable.GetString(114254)
                ' From here the groups hold six writes, and a fourth text is added among the
                ' 114xxx values.
                .Range(ResourceStrings.StringTable.GetString(18008)).Value = GetResourceByIndex(113754)
                .Range(ResourceStrings.StringTable.GetString(18016)).Value = ResourceStrings.StringTable.GetString(113766)
                .Range(ResourceStrings.StringTable.GetString(18024)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(ResourceStrings.StringTable.GetString(78234)).Value = ResourceStrings.StringTable.GetString(114198)
                .Range(GetResourceByIndex(18032)).Value = ResourceStrings.StringTable.GetString(114210)
                .Range(ResourceStrings.StringTable.GetString(18040)).Value = ResourceStrings.StringTable.GetString(114218)
                .Range(GetResourceByIndex(18104)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(GetResourceByIndex(18112)).Value = ResourceStrings.StringTable.GetString(113776)
                .Range(ResourceStrings.StringTable.GetString(18120)).Value = GetResourceByIndex(32596)
                .Range(GetResourceByIndex(78454)).Value = GetResourceByIndex(114266)
                .Range(GetResourceByIndex(18128)).Value = GetResourceByIndex(114210)
                .Range(ResourceStrings.StringTable.GetString(18136)).Value = ResourceStrings.StringTable.GetString(114284)
                .Range(GetResourceByIndex(18192)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(GetResourceByIndex(18200)).Value = GetResourceByIndex(113860)
                .Range(ResourceStrings.StringTable.GetString(18208)).Value = GetResourceByIndex(32596)
                .Range(ResourceStrings.StringTable.GetString(78568)).Value = ResourceStrings.StringTable.GetString(114254)
                .Range(ResourceStrings.StringTable.GetString(18216)).Value = GetResourceByIndex(114260)
                .Range(GetResourceByIndex(18224)).Value = GetResourceByIndex(114254)
                ' This is a single closing cell outside the repeated groups.
                .Range(GetResourceByIndex(18964)).Value = GetResourceByIndex(114298)
            End With
            ' Formatting runs only after all values are in place. Merging a range that already
            ' holds several values keeps only the upper-left cell's value. The text for each
            ' merged block must therefore sit in its top-left cell.
            With atsheet
                ' The range is looked up again for each property. Borders and centring must both
                ' name the same address so they cover one area.
                .Range(ResourceStrings.StringTable.GetString(114106)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                .Range(ResourceStrings.StringTable.GetString(114106)).HorizontalAlignment = Excel.Constants.xlCenter
                ' Merging happens after centring, so the merged cell keeps the centred alignment
                ' already set on the 114106 area.
                .Range(GetResourceByIndex(114122)).Merge()
                .Range(GetResourceByIndex(46752)).Merge()
                .Range(GetResourceByIndex(114136)).Merge()
            End With
            ' The fill covers the same area that got borders and centring above.
            With atsheet.Range(ResourceStrings.StringTable.GetString(114106)).Interior
                .ThemeColor = 7
                ' TintAndShade runs from -1 to 1. Positive values lighten toward white, so 0.4
                ' gives the theme colour 40% lighter.
                .TintAndShade = 0.4
            End With
            ' The second area gets its own borders and centring. Its fill is set below on a
            ' separately looked-up range.
            With atsheet.Range(ResourceStrings.StringTable.GetString(114352))
                .Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                .HorizontalAlignment = Excel.Constants.xlCenter
            End With
            ' This fill uses the same 0.4 lightening as the first area but a different theme
            ' colour index.
            With atsheet.Range(ResourceStrings.StringTable.GetString(114366)).Interior
                .ThemeColor = 10
                .TintAndShade = 0.4
            End With
        Catch ex As Exception
            ' This runs only on failure, so formatting already applied before the error stays on
            ' the sheet.
            AddinGlobals.RestoreExcelState()
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub


End Class
End Namespace
