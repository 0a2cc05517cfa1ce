Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ReshapeTableForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the help sheet with a small sample table and a summary table built from the same
    ''' scores, then adds formulas and formatting. Every cell address and text comes from the string
    ''' table, so editing a table entry moves or relabels that cell here.
    ''' </summary>
    Private Sub 常规示例(ByRef SH As Worksheet)
        Try
            ' Called before anything is written to the sheet, so whatever it changes on the sheet
            ' happens before the name and values below are set.
            FormatReportSheet(SH)
            With SH
                ' Excel refuses a sheet name that another sheet in the workbook already uses, that
                ' is longer than 31 characters, or that contains characters such as / \ ? * [ ].
                ' Such a name throws here, nothing below is written, and the error goes to the
                ' handler at the end.
                .Name = GetResourceByIndex(113742)
                .Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(113766)
                .Range(GetResourceByIndex(17984)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(GetResourceByIndex(17992)).Value = GetResourceByIndex(67138)
                ' Scores are written as numbers, not text, so the formulas written later can
                ' calculate with them.
                .Range(GetResourceByIndex(18000)).Value = 98
                .Range(GetResourceByIndex(18064)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(ResourceStrings.StringTable.GetString(18072)).Value = ResourceStrings.StringTable.GetString(113766)
                .Range(ResourceStrings.StringTable.GetString(18080)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(ResourceStrings.StringTable.GetString(18088)).Value = ResourceStrings.StringTable.GetString(67146)
                .Range(GetResourceByIndex(18096)).Value = 95
                .Range(GetResourceByIndex(18160)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(18168)).Value = ResourceStrings.StringTable.GetString(113766)
                .Range(GetResourceByIndex(18176)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(ResourceStrings.StringTable.GetString(22258)).Value = ResourceStrings.StringTable.GetString(67154)
                .Range(GetResourceByIndex(18184)).Value = 96
                .Range(GetResourceByIndex(18248)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(GetResourceByIndex(18256)).Value = GetResourceByIndex(113776)
                .Range(ResourceStrings.StringTable.GetString(18264)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(ResourceStrings.StringTable.GetString(18272)).Value = ResourceStrings.StringTable.GetString(67138)
                .Range(ResourceStrings.StringTable.GetString(18280)).Value = 87
                .Range(GetResourceByIndex(18344)).Value = GetResourceByIndex(113754)
                .Range(GetResourceByIndex(18352)).Value = ResourceStrings.StringTable.GetString(113776)
                .Range(GetResourceByIndex(32730)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(GetResourceByIndex(22294)).Value = GetResourceByIndex(67146)
                .Range(ResourceStrings.StringTable.GetString(18360)).Value = 84
                .Range(GetResourceByIndex(18424)).Value = GetResourceByIndex(113754)
                .Range(ResourceStrings.StringTable.GetString(18432)).Value = GetResourceByIndex(113776)
                .Range(ResourceStrings.StringTable.GetString(32756)).Value = GetResourceByIndex(32596)
                .Range(GetResourceByIndex(18440)).Value = GetResourceByIndex(67154)
                .Range(ResourceStrings.StringTable.GetString(18448)).Value = 89
                .Range(GetResourceByIndex(32772)).Value = ResourceStrings.StringTable.GetString(113786)
                .Range(GetResourceByIndex(18514)).Value = GetResourceByIndex(113798)
                .Range(GetResourceByIndex(32792)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(ResourceStrings.StringTable.GetString(22324)).Value = GetResourceByIndex(67138)
                .Range(ResourceStrings.StringTable.GetString(22334)).Value = 75
                .Range(GetResourceByIndex(18594)).Value = GetResourceByIndex(113786)
                .Range(ResourceStrings.StringTable.GetString(32810)).Value = ResourceStrings.StringTable.GetString(113798)
                .Range(ResourceStrings.StringTable.GetString(32820)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(ResourceStrings.StringTable.GetString(22354)).Value = ResourceStrings.StringTable.GetString(67146)
                .Range(ResourceStrings.StringTable.GetString(22364)).Value = 77
                .Range(GetResourceByIndex(17684)).Value = GetResourceByIndex(113786)
                .Range(ResourceStrings.StringTable.GetString(32850)).Value = GetResourceByIndex(113798)
                .Range(ResourceStrings.StringTable.GetString(32860)).Value = GetResourceByIndex(32596)
                .Range(GetResourceByIndex(22384)).Value = ResourceStrings.StringTable.GetString(67154)
                .Range(GetResourceByIndex(113808)).Value = 85
                .Range(GetResourceByIndex(32890)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(ResourceStrings.StringTable.GetString(32910)).Value = ResourceStrings.StringTable.GetString(113830)
                .Range(ResourceStrings.StringTable.GetString(32920)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(ResourceStrings.StringTable.GetString(22478)).Value = GetResourceByIndex(67138)
                .Range(ResourceStrings.StringTable.GetString(22488)).Value = 69
                .Range(ResourceStrings.StringTable.GetString(32952)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(GetResourceByIndex(32972)).Value = ResourceStrings.StringTable.GetString(113830)
                .Range(GetResourceByIndex(32982)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(ResourceStrings.StringTable.GetString(113840)).Value = GetResourceByIndex(67146)
                .Range(ResourceStrings.StringTable.GetString(22508)).Value = 92
                .Range(ResourceStrings.StringTable.GetString(33010)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(GetResourceByIndex(33030)).Value = GetResourceByIndex(113830)
                .Range(ResourceStrings.StringTable.GetString(33040)).Value = GetResourceByIndex(32640)
                .Range(ResourceStrings.StringTable.GetString(113850)).Value = GetResourceByIndex(67154)
                .Range(GetResourceByIndex(22528)).Value = 79
                .Range(GetResourceByIndex(33060)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(GetResourceByIndex(33078)).Value = GetResourceByIndex(113860)
                .Range(ResourceStrings.StringTable.GetString(33088)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(ResourceStrings.StringTable.GetString(113870)).Value = ResourceStrings.StringTable.GetString(67138)
                .Range(ResourceStrings.StringTable.GetString(22548)).Value = 55
                .Range(ResourceStrings.StringTable.GetString(33116)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(GetResourceByIndex(33134)).Value = ResourceStrings.StringTable.GetString(113860)
                .Range(ResourceStrings.StringTable.GetString(33144)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(GetResourceByIndex(22568)).Value = ResourceStrings.StringTable.GetString(67146)
                .Range(GetResourceByIndex(103906)).Value = 63
                .Range(ResourceStrings.StringTable.GetString(33174)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(ResourceStrings.StringTable.GetString(33194)).Value = GetResourceByIndex(113860)
                .Range(ResourceStrings.StringTable.GetString(33204)).Value = GetResourceByIndex(32596)
                .Range(ResourceStrings.StringTable.GetString(113880)).Value = ResourceStrings.StringTable.GetString(67154)
                .Range(GetResourceByIndex(104070)).Value = 42
                ' The second table repeats the scores of the first, three records per row. For
                ' example, 98, 95 and 96 from the first three records appear again here as one
                ' row. If a score changes above, change it here too, or the two tables will
                ' disagree.
                .Range(ResourceStrings.StringTable.GetString(18008)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(ResourceStrings.StringTable.GetString(18016)).Value = ResourceStrings.StringTable.GetString(113766)
                .Range(GetResourceByIndex(18024)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(GetResourceByIndex(78234)).Value = 98
                .Range(ResourceStrings.StringTable.GetString(18032)).Value = 95
                .Range(ResourceStrings.StringTable.GetString(18040)).Value = 96
                .Range(ResourceStrings.StringTable.GetString(18104)).Value = ResourceStrings.StringTable.GetString(113754)
                .Range(GetResourceByIndex(18112)).Value = ResourceStrings.StringTable.GetString(113776)
                .Range(GetResourceByIndex(18120)).Value = GetResourceByIndex(32596)
                .Range(GetResourceByIndex(78454)).Value = 87
                .Range(GetResourceByIndex(18128)).Value = 84
                .Range(ResourceStrings.StringTable.GetString(18136)).Value = 89
                .Range(ResourceStrings.StringTable.GetString(18192)).Value = GetResourceByIndex(113786)
                .Range(ResourceStrings.StringTable.GetString(18200)).Value = ResourceStrings.StringTable.GetString(113798)
                .Range(ResourceStrings.StringTable.GetString(18208)).Value = ResourceStrings.StringTable.GetString(32596)
                .Range(ResourceStrings.StringTable.GetString(78568)).Value = 75
                .Range(ResourceStrings.StringTable.GetString(18216)).Value = 77
                .Range(ResourceStrings.StringTable.GetString(18224)).Value = 85
                .Range(ResourceStrings.StringTable.GetString(18288)).Value = GetResourceByIndex(113818)
                .Range(ResourceStrings.StringTable.GetString(18296)).Value = ResourceStrings.StringTable.GetString(113830)
                .Range(GetResourceByIndex(18304)).Value = ResourceStrings.StringTable.GetString(32640)
                .Range(ResourceStrings.StringTable.GetString(78682)).Value = 69
                .Range(GetResourceByIndex(18312)).Value = 92
                .Range(GetResourceByIndex(18320)).Value = 79
                .Range(ResourceStrings.StringTable.GetString(18368)).Value = ResourceStrings.StringTable.GetString(113818)
                .Range(GetResourceByIndex(18376)).Value = ResourceStrings.StringTable.GetString(113860)
                .Range(GetResourceByIndex(18384)).Value = GetResourceByIndex(32596)
                .Range(ResourceStrings.StringTable.GetString(78804)).Value = 55
                .Range(GetResourceByIndex(18392)).Value = 63
                .Range(GetResourceByIndex(18400)).Value = 42
                ' A single text cell for the heading of the example.
                .Range(GetResourceByIndex(17952)).Value = ResourceStrings.StringTable.GetString(80134)
                ' There is one formula for each of the five rows of the second table.
                ' Range.Formula takes English function names and comma separators whatever
                ' language Excel runs in. Locale-style text belongs in FormulaLocal instead.
                .Range(ResourceStrings.StringTable.GetString(18048)).Formula = ResourceStrings.StringTable.GetString(113890)
                .Range(GetResourceByIndex(18144)).Formula = GetResourceByIndex(113916)
                .Range(GetResourceByIndex(18232)).Formula = ResourceStrings.StringTable.GetString(113942)
                .Range(ResourceStrings.StringTable.GetString(18328)).Formula = GetResourceByIndex(113968)
                .Range(ResourceStrings.StringTable.GetString(18408)).Formula = ResourceStrings.StringTable.GetString(113994)
                ' Borders and centering apply to one range, and the fill below applies to another,
                ' so the two addresses can be changed separately.
                With .Range(GetResourceByIndex(114020))
                    .Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .HorizontalAlignment = Excel.Constants.xlCenter
                End With
                With .Range(ResourceStrings.StringTable.GetString(114034)).Interior
                    .ThemeColor = 10
                    ' TintAndShade runs from -1 (darker) to 1 (lighter). At 0.4 the theme color is
                    ' lightened 40% toward white.
                    .TintAndShade = 0.4
                End With
            End With
        Catch ex As Exception
            ' The error is not rethrown, so the caller carries on as if the method had finished.
            ' Any cells written before the failure stay on the sheet.
            ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
            ' COM objects are released before the error is handed on, so any Excel references are
            ' already freed when the report runs.
            AddinGlobals.RestoreExcelState()
            RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
        End Try
    End Sub

End Class

End Namespace
