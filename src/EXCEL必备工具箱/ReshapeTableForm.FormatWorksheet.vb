Imports Excel = Microsoft.Office.Interop.Excel
Namespace EXCEL必备工具箱
Partial Public Class ReshapeTableForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the demo sheet in one pass: values first, then borders, merges and fills. All steps
    ''' run in one Try, so a failure part way leaves the sheet half built.
    ''' </summary>
    Private Sub FormatWorksheet(ByRef sheet As Microsoft.Office.Interop.Excel.Worksheet)
        Try
            ' Runs first and inside the Try, so its failures are reported the same way and every
            ' value below lands on the sheet it has prepared.
            FormatReportSheet(sheet)
            With sheet
                ' Excel refuses a sheet name already used in the workbook and throws; the catch
                ' then skips every later write, leaving an unnamed, empty demo sheet.
                .Name = StringResources.StringResources.GetString(114048)
                ' Every address and label is looked up at run time; a lookup that yields no valid
                ' A1 address makes Range throw and stops all later steps.
                .Range(GetResourceByIndex(17668)).Value = StringResources.StringResources.GetString(114078)
                .Range(StringResources.StringResources.GetString(17960)).Value = StringResources.StringResources.GetString(114086)
                .Range(StringResources.StringResources.GetString(17968)).Value = GetResourceByIndex(113754)
                .Range(StringResources.StringResources.GetString(17976)).Value = StringResources.StringResources.GetString(113766)
                .Range(StringResources.StringResources.GetString(17984)).Value = StringResources.StringResources.GetString(32640)
                .Range(StringResources.StringResources.GetString(17992)).Value = StringResources.StringResources.GetString(67138)
                ' Each record is five writes: four text cells, then a whole number. Keep the
                ' groups aligned when adding rows, or a quantity lands beside the wrong record.
                .Range(StringResources.StringResources.GetString(18000)).Value = 98
                .Range(StringResources.StringResources.GetString(18064)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(18072)).Value = StringResources.StringResources.GetString(113766)
                .Range(GetResourceByIndex(18080)).Value = GetResourceByIndex(32640)
                .Range(StringResources.StringResources.GetString(18088)).Value = GetResourceByIndex(67146)
                .Range(StringResources.StringResources.GetString(18096)).Value = 95
                .Range(GetResourceByIndex(18160)).Value = StringResources.StringResources.GetString(113754)
                .Range(GetResourceByIndex(18168)).Value = StringResources.StringResources.GetString(113766)
                .Range(StringResources.StringResources.GetString(18176)).Value = StringResources.StringResources.GetString(32640)
                .Range(GetResourceByIndex(22258)).Value = GetResourceByIndex(67154)
                .Range(GetResourceByIndex(18184)).Value = 96
                .Range(StringResources.StringResources.GetString(18248)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(18256)).Value = StringResources.StringResources.GetString(113776)
                .Range(GetResourceByIndex(18264)).Value = GetResourceByIndex(32596)
                .Range(StringResources.StringResources.GetString(18272)).Value = StringResources.StringResources.GetString(67138)
                .Range(StringResources.StringResources.GetString(18280)).Value = 87
                .Range(GetResourceByIndex(18344)).Value = StringResources.StringResources.GetString(113754)
                .Range(StringResources.StringResources.GetString(18352)).Value = StringResources.StringResources.GetString(113776)
                .Range(GetResourceByIndex(32730)).Value = StringResources.StringResources.GetString(32596)
                .Range(StringResources.StringResources.GetString(22294)).Value = StringResources.StringResources.GetString(67146)
                .Range(StringResources.StringResources.GetString(18360)).Value = 84
                .Range(StringResources.StringResources.GetString(18424)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(18432)).Value = StringResources.StringResources.GetString(113776)
                .Range(GetResourceByIndex(32756)).Value = GetResourceByIndex(32596)
                .Range(StringResources.StringResources.GetString(18440)).Value = GetResourceByIndex(67154)
                .Range(StringResources.StringResources.GetString(18448)).Value = 89
                .Range(StringResources.StringResources.GetString(18504)).Value = GetResourceByIndex(114096)
                .Range(StringResources.StringResources.GetString(32772)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(18514)).Value = StringResources.StringResources.GetString(113766)
                .Range(StringResources.StringResources.GetString(32792)).Value = StringResources.StringResources.GetString(32640)
                .Range(StringResources.StringResources.GetString(22324)).Value = StringResources.StringResources.GetString(67138)
                .Range(GetResourceByIndex(22334)).Value = 75
                .Range(GetResourceByIndex(18594)).Value = GetResourceByIndex(113754)
                .Range(StringResources.StringResources.GetString(32810)).Value = GetResourceByIndex(113766)
                .Range(GetResourceByIndex(32820)).Value = GetResourceByIndex(32640)
                .Range(GetResourceByIndex(22354)).Value = GetResourceByIndex(67146)
                .Range(StringResources.StringResources.GetString(22364)).Value = 77
                .Range(StringResources.StringResources.GetString(17684)).Value = StringResources.StringResources.GetString(113754)
                .Range(StringResources.StringResources.GetString(32850)).Value = StringResources.StringResources.GetString(113766)
                .Range(GetResourceByIndex(32860)).Value = GetResourceByIndex(32640)
                .Range(GetResourceByIndex(22384)).Value = GetResourceByIndex(67154)
                .Range(GetResourceByIndex(113808)).Value = 85
                .Range(StringResources.StringResources.GetString(32890)).Value = StringResources.StringResources.GetString(113754)
                .Range(GetResourceByIndex(32910)).Value = GetResourceByIndex(113776)
                .Range(GetResourceByIndex(32920)).Value = GetResourceByIndex(32596)
                .Range(StringResources.StringResources.GetString(22478)).Value = StringResources.StringResources.GetString(67138)
                .Range(GetResourceByIndex(22488)).Value = 69
                .Range(StringResources.StringResources.GetString(32952)).Value = GetResourceByIndex(113754)
                .Range(StringResources.StringResources.GetString(32972)).Value = StringResources.StringResources.GetString(113776)
                .Range(StringResources.StringResources.GetString(32982)).Value = StringResources.StringResources.GetString(32596)
                .Range(StringResources.StringResources.GetString(113840)).Value = GetResourceByIndex(67146)
                .Range(GetResourceByIndex(22508)).Value = 92
                .Range(GetResourceByIndex(33010)).Value = StringResources.StringResources.GetString(113754)
                .Range(GetResourceByIndex(33030)).Value = StringResources.StringResources.GetString(113776)
                .Range(StringResources.StringResources.GetString(33040)).Value = GetResourceByIndex(32596)
                .Range(GetResourceByIndex(113850)).Value = GetResourceByIndex(67154)
                .Range(StringResources.StringResources.GetString(22528)).Value = 79
                .Range(StringResources.StringResources.GetString(33060)).Value = GetResourceByIndex(113818)
                .Range(StringResources.StringResources.GetString(33078)).Value = GetResourceByIndex(113860)
                .Range(StringResources.StringResources.GetString(33088)).Value = StringResources.StringResources.GetString(32596)
                .Range(GetResourceByIndex(113870)).Value = GetResourceByIndex(67138)
                .Range(GetResourceByIndex(22548)).Value = 55
                .Range(GetResourceByIndex(33116)).Value = StringResources.StringResources.GetString(113818)
                .Range(GetResourceByIndex(33134)).Value = GetResourceByIndex(113860)
                .Range(GetResourceByIndex(33144)).Value = StringResources.StringResources.GetString(32596)
                .Range(StringResources.StringResources.GetString(22568)).Value = StringResources.StringResources.GetString(67146)
                .Range(StringResources.StringResources.GetString(103906)).Value = 63
                .Range(StringResources.StringResources.GetString(33174)).Value = StringResources.StringResources.GetString(113818)
                .Range(StringResources.StringResources.GetString(33194)).Value = StringResources.StringResources.GetString(113860)
                .Range(GetResourceByIndex(33204)).Value = GetResourceByIndex(32596)
                .Range(StringResources.StringResources.GetString(113880)).Value = GetResourceByIndex(67154)
                .Range(StringResources.StringResources.GetString(104070)).Value = 42
                ' From here each record has three text cells followed by three numbers instead of
                ' one, so these rows have a different column layout from the ones above.
                .Range(StringResources.StringResources.GetString(18008)).Value = StringResources.StringResources.GetString(113754)
                .Range(StringResources.StringResources.GetString(18016)).Value = GetResourceByIndex(113766)
                .Range(GetResourceByIndex(18024)).Value = StringResources.StringResources.GetString(32640)
                .Range(StringResources.StringResources.GetString(78234)).Value = 173
                .Range(GetResourceByIndex(18032)).Value = 172
                .Range(StringResources.StringResources.GetString(18040)).Value = 181
                .Range(GetResourceByIndex(18104)).Value = StringResources.StringResources.GetString(113754)
                .Range(StringResources.StringResources.GetString(18112)).Value = GetResourceByIndex(113776)
                .Range(GetResourceByIndex(18120)).Value = StringResources.StringResources.GetString(32596)
                .Range(GetResourceByIndex(78454)).Value = 156
                .Range(GetResourceByIndex(18128)).Value = 176
                .Range(StringResources.StringResources.GetString(18136)).Value = 168
                .Range(StringResources.StringResources.GetString(18192)).Value = StringResources.StringResources.GetString(113818)
                .Range(StringResources.StringResources.GetString(18200)).Value = StringResources.StringResources.GetString(113860)
                .Range(StringResources.StringResources.GetString(18208)).Value = StringResources.StringResources.GetString(32596)
                .Range(StringResources.StringResources.GetString(78568)).Value = 55
                .Range(GetResourceByIndex(18216)).Value = 63
                .Range(StringResources.StringResources.GetString(18224)).Value = 42
                ' Written after the records so that no record write replaces it.
                .Range(StringResources.StringResources.GetString(17952)).Value = StringResources.StringResources.GetString(80134)
                ' Range.Formula takes the formula in English A1 syntax whatever the user's Excel
                ' language, so these resource texts must stay in that form.
                .Range(GetResourceByIndex(18048)).Formula = StringResources.StringResources.GetString(113890)
                ' Each total formula reads the record cells above it, so adding rows means
                ' widening the range in its resource text as well.
                .Range(GetResourceByIndex(18144)).Formula = StringResources.StringResources.GetString(113916)
                .Range(StringResources.StringResources.GetString(18232)).Formula = GetResourceByIndex(113942)
            End With
            With sheet
                ' Borders and centring apply to the whole range at once; cells merged later keep
                ' the border set here.
                .Range(StringResources.StringResources.GetString(114106)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                .Range(GetResourceByIndex(114106)).HorizontalAlignment = Excel.Constants.xlCenter
                ' Merging keeps only the upper-left cell's value, so each merged range must hold
                ' text in its first cell alone or the rest is lost.
                .Range(GetResourceByIndex(114122)).Merge()
                .Range(GetResourceByIndex(46752)).Merge()
                .Range(StringResources.StringResources.GetString(114136)).Merge()
            End With
            ' The same address id 114106 as the borders and centring above, so these three steps
            ' must agree on one range.
            With sheet.Range(GetResourceByIndex(114106)).Interior
                ' ThemeColor is a theme slot index, so the fill follows the workbook's theme;
                ' TintAndShade 0.4 lightens it 40% toward white (range -1 to 1, positive
                ' lightens).
                .ThemeColor = 7
                .TintAndShade = 0.4
            End With
            ' Formatted separately from the range above so it can differ from it; it gets borders
            ' and centring but no fill.
            With sheet.Range(StringResources.StringResources.GetString(114154))
                .Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                .HorizontalAlignment = Excel.Constants.xlCenter
            End With
            ' A separate highlight range with its own theme slot, applied last so its fill is not
            ' changed by the steps before it.
            With sheet.Range(GetResourceByIndex(114034)).Interior
                .ThemeColor = 10
                .TintAndShade = 0.4
            End With
        Catch ex As Exception
            ' Any failure here is reported and swallowed, so the caller gets no signal and the
            ' sheet keeps whatever was written before the failing step.
            AppContext.ErrorReporter.ReportError()
        End Try
    End Sub

End Class
End Namespace
