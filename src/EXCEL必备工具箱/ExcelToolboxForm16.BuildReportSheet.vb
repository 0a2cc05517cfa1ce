' Creates a new Excel workbook and fills the sheet that is active in it with fixed text and
' numeric values, then formats that sheet. BuildReportSheet is the only method: it adds the
' workbook through the shared ExcelExport.AddinGlobals.ExcelApp instance, relies on that new
' workbook becoming active, and sends every write through one With block on its ActiveSheet. Cell
' addresses and some cell texts come from two lookups, GetColumnLetter and
' ResourceStrings.StringTable.GetString, each keyed by an integer. Formatting runs only after all
' values are in place, and in an order where narrower settings come after the sheet-wide ones. Any
' exception ends the work and hands control to InitializeTool.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.CompilerServices
Imports System.Text
Namespace EXCEL必备工具箱
Partial Class ExcelToolboxForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The signature matches the standard EventHandler delegate, so the method can be attached to a
    ''' click or menu event; sender and e are never read. All the work sits inside one Try, so a
    ''' failure at any step, from creating the workbook to the last fill color, skips every
    ''' remaining step and runs the Catch.
    ''' </summary>
    Private Sub BuildReportSheet(sender As Object, e As EventArgs)
        Try
            ' Workbooks.Add creates a blank workbook and makes it the active one in that Excel
            ' instance. This lets the ActiveSheet and ActiveWindow references below reach the new
            ' workbook rather than whatever the user had open before. If another workbook were
            ' activated between these calls, the writes would land there instead.
            ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()

            ' In the interop model ActiveSheet is typed as Object, so it is cast to Worksheet to
            ' reach Range, Rows, Columns and Cells. If the active sheet were a chart sheet the
            ' cast would throw and control would go to the Catch. Every member access that starts
            ' with a dot, up to the matching End With, goes to this one sheet.
            With CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                ' Each assignment in this run writes one value into the address string that
                ' GetColumnLetter or StringTable.GetString returns for the given integer key.
                ' Changing a key moves the value to a different address with no other edit. If an
                ' address covers several cells, each of them gets the same value.
                .Range(GetColumnLetter(17648)).Value = ResourceStrings.StringTable.GetString(17656)
                ' Integer literals are stored by Excel as numbers, not text, so these cells can
                ' feed formulas and number formats, unlike the cells that receive strings from the
                ' lookups.
                .Range(ResourceStrings.StringTable.GetString(17668)).Value = 1
                .Range(GetColumnLetter(17676)).Value = 25
                ' Here the value also comes from GetColumnLetter, so the same lookup supplies both
                ' an address and cell content; the cell receives exactly the object that is
                ' returned.
                .Range(GetColumnLetter(17684)).Value = GetColumnLetter(17694)
                .Range(ResourceStrings.StringTable.GetString(11032)).Value = 18
                .Range(ResourceStrings.StringTable.GetString(17752)).Value = 4
                .Range(ResourceStrings.StringTable.GetString(17760)).Value = 41
                .Range(ResourceStrings.StringTable.GetString(17768)).Value = 54
                ' The label text comes from the string table and not from a literal, so editing
                ' the table entry changes what is shown, while the target stays tied to key 17776.
                .Range(ResourceStrings.StringTable.GetString(17776)).Value = ResourceStrings.StringTable.GetString(17784)
                .Range(GetColumnLetter(17820)).Value = GetColumnLetter(17828)
                .Range(GetColumnLetter(17864)).Value = 2
                .Range(ResourceStrings.StringTable.GetString(17872)).Value = 26
                .Range(ResourceStrings.StringTable.GetString(17880)).Value = 12
                .Range(ResourceStrings.StringTable.GetString(17888)).Value = 5
                .Range(GetColumnLetter(17896)).Value = 125
                .Range(GetColumnLetter(17904)).Value = 55
                .Range(ResourceStrings.StringTable.GetString(17912)).Value = 1
                .Range(ResourceStrings.StringTable.GetString(17920)).Value = 25
                .Range(ResourceStrings.StringTable.GetString(17928)).Value = 18
                .Range(GetColumnLetter(17936)).Value = 1
                .Range(GetColumnLetter(17944)).Value = 2
                .Range(ResourceStrings.StringTable.GetString(17952)).Value = 31
                .Range(ResourceStrings.StringTable.GetString(17960)).Value = 31
                .Range(ResourceStrings.StringTable.GetString(17968)).Value = 32
                .Range(GetColumnLetter(17976)).Value = 33
                .Range(ResourceStrings.StringTable.GetString(17984)).Value = 66
                .Range(GetColumnLetter(17992)).Value = 67
                .Range(ResourceStrings.StringTable.GetString(18000)).Value = 68
                .Range(ResourceStrings.StringTable.GetString(18008)).Value = 4
                .Range(ResourceStrings.StringTable.GetString(18016)).Value = 41
                .Range(ResourceStrings.StringTable.GetString(18024)).Value = 54
                .Range(GetColumnLetter(18032)).Value = 42
                .Range(ResourceStrings.StringTable.GetString(18040)).Value = 25
                .Range(GetColumnLetter(18048)).Value = 61
                .Range(ResourceStrings.StringTable.GetString(18056)).Value = 42
                .Range(ResourceStrings.StringTable.GetString(18064)).Value = 43
                .Range(ResourceStrings.StringTable.GetString(18072)).Value = 45
                .Range(ResourceStrings.StringTable.GetString(18080)).Value = 17
                .Range(ResourceStrings.StringTable.GetString(18088)).Value = 27
                .Range(ResourceStrings.StringTable.GetString(18096)).Value = 37
                .Range(ResourceStrings.StringTable.GetString(18104)).Value = 2
                .Range(ResourceStrings.StringTable.GetString(18112)).Value = 26
                .Range(ResourceStrings.StringTable.GetString(18120)).Value = 12
                .Range(ResourceStrings.StringTable.GetString(18128)).Value = 47
                .Range(ResourceStrings.StringTable.GetString(18136)).Value = 81
                ' Each write is independent of the others, so lines can be reordered or removed
                ' without affecting their neighbours. The exception is two lines that resolve to
                ' the same address: there the later write wins.
                .Range(GetColumnLetter(18144)).Value = 91
                .Range(GetColumnLetter(18152)).Value = 25
                .Range(GetColumnLetter(18160)).Value = 35
                .Range(GetColumnLetter(18168)).Value = 45
                .Range(ResourceStrings.StringTable.GetString(18176)).Value = 28
                .Range(ResourceStrings.StringTable.GetString(18184)).Value = 48
                .Range(ResourceStrings.StringTable.GetString(18192)).Value = 5
                .Range(ResourceStrings.StringTable.GetString(18200)).Value = 125
                .Range(GetColumnLetter(18208)).Value = 55
                .Range(ResourceStrings.StringTable.GetString(18216)).Value = 101
                .Range(GetColumnLetter(18224)).Value = 25
                .Range(ResourceStrings.StringTable.GetString(18232)).Value = 26
                .Range(ResourceStrings.StringTable.GetString(18240)).Value = 61
                .Range(ResourceStrings.StringTable.GetString(18248)).Value = 62
                .Range(ResourceStrings.StringTable.GetString(18256)).Value = 63
                .Range(ResourceStrings.StringTable.GetString(18264)).Value = 19
                .Range(ResourceStrings.StringTable.GetString(18272)).Value = 29
                .Range(ResourceStrings.StringTable.GetString(18280)).Value = 39
                .Range(ResourceStrings.StringTable.GetString(18288)).Value = 31
                .Range(ResourceStrings.StringTable.GetString(18296)).Value = 32
                .Range(ResourceStrings.StringTable.GetString(18304)).Value = 33
                .Range(GetColumnLetter(18312)).Value = 32
                .Range(ResourceStrings.StringTable.GetString(18320)).Value = 43
                .Range(GetColumnLetter(18328)).Value = 35
                .Range(GetColumnLetter(18336)).Value = 47
                .Range(ResourceStrings.StringTable.GetString(18344)).Value = 57
                .Range(GetColumnLetter(18352)).Value = 67
                .Range(ResourceStrings.StringTable.GetString(18360)).Value = 86
                .Range(ResourceStrings.StringTable.GetString(18368)).Value = 66
                .Range(ResourceStrings.StringTable.GetString(18376)).Value = 67
                .Range(GetColumnLetter(18384)).Value = 68
                .Range(ResourceStrings.StringTable.GetString(18392)).Value = 62
                .Range(ResourceStrings.StringTable.GetString(18400)).Value = 57
                .Range(GetColumnLetter(18408)).Value = 82
                .Range(GetColumnLetter(18416)).Value = 81
                .Range(GetColumnLetter(18424)).Value = 82
                .Range(ResourceStrings.StringTable.GetString(18432)).Value = 83
                ' The same integers, such as 25, 45, 67 and 155, are written at many different
                ' addresses. Each occurrence is a separate literal, so editing one leaves all the
                ' others unchanged.
                .Range(ResourceStrings.StringTable.GetString(18440)).Value = 155
                .Range(GetColumnLetter(18448)).Value = 6
                .Range(ResourceStrings.StringTable.GetString(18456)).Value = 42
                .Range(GetColumnLetter(18464)).Value = 43
                .Range(ResourceStrings.StringTable.GetString(18472)).Value = 45
                .Range(ResourceStrings.StringTable.GetString(18480)).Value = 102
                .Range(ResourceStrings.StringTable.GetString(18488)).Value = 18
                .Range(GetColumnLetter(18496)).Value = 12
                .Range(GetColumnLetter(18504)).Value = 91
                .Range(GetColumnLetter(18514)).Value = 94
                .Range(ResourceStrings.StringTable.GetString(18524)).Value = 17
                .Range(ResourceStrings.StringTable.GetString(18534)).Value = 27
                .Range(ResourceStrings.StringTable.GetString(18544)).Value = 37
                .Range(ResourceStrings.StringTable.GetString(18554)).Value = 33
                .Range(ResourceStrings.StringTable.GetString(18564)).Value = 45
                .Range(ResourceStrings.StringTable.GetString(18574)).Value = 45
                .Range(GetColumnLetter(18584)).Value = 101
                .Range(GetColumnLetter(18594)).Value = 102
                .Range(GetColumnLetter(18604)).Value = 25
                .Range(ResourceStrings.StringTable.GetString(18614)).Value = 35
                .Range(GetColumnLetter(18624)).Value = 45
                .Range(ResourceStrings.StringTable.GetString(18634)).Value = 63
                .Range(ResourceStrings.StringTable.GetString(18644)).Value = 67
                .Range(ResourceStrings.StringTable.GetString(18654)).Value = 83
                .Range(GetColumnLetter(18664)).Value = 28
                .Range(GetColumnLetter(18674)).Value = 48
                .Range(ResourceStrings.StringTable.GetString(18684)).Value = 61
                .Range(ResourceStrings.StringTable.GetString(18694)).Value = 94
                .Range(GetColumnLetter(18704)).Value = 4
                .Range(GetColumnLetter(18714)).Value = 5
                .Range(ResourceStrings.StringTable.GetString(18724)).Value = 62
                .Range(ResourceStrings.StringTable.GetString(18734)).Value = 63
                .Range(ResourceStrings.StringTable.GetString(18744)).Value = 19
                .Range(ResourceStrings.StringTable.GetString(18754)).Value = 66
                .Range(ResourceStrings.StringTable.GetString(18764)).Value = 17
                .Range(ResourceStrings.StringTable.GetString(18774)).Value = 28
                .Range(ResourceStrings.StringTable.GetString(18784)).Value = 29
                .Range(GetColumnLetter(18794)).Value = 39
                .Range(GetColumnLetter(18804)).Value = 47
                .Range(GetColumnLetter(18814)).Value = 19
                .Range(GetColumnLetter(18824)).Value = 41
                .Range(GetColumnLetter(18834)).Value = 125
                .Range(ResourceStrings.StringTable.GetString(18844)).Value = 57
                .Range(ResourceStrings.StringTable.GetString(18854)).Value = 67
                .Range(ResourceStrings.StringTable.GetString(18864)).Value = 86
                .Range(ResourceStrings.StringTable.GetString(18874)).Value = 67
                .Range(ResourceStrings.StringTable.GetString(18884)).Value = 27
                .Range(ResourceStrings.StringTable.GetString(18894)).Value = 29
                .Range(GetColumnLetter(18904)).Value = 81
                .Range(ResourceStrings.StringTable.GetString(18914)).Value = 82
                .Range(ResourceStrings.StringTable.GetString(18924)).Value = 83
                .Range(GetColumnLetter(18934)).Value = 155
                .Range(GetColumnLetter(18944)).Value = 54
                .Range(ResourceStrings.StringTable.GetString(18954)).Value = 55
                .Range(GetColumnLetter(18964)).Value = 155
                .Range(GetColumnLetter(18974)).Value = 6
                .Range(GetColumnLetter(18984)).Value = 91
                .Range(ResourceStrings.StringTable.GetString(18994)).Value = 68
                .Range(ResourceStrings.StringTable.GetString(19004)).Value = 37
                .Range(GetColumnLetter(19014)).Value = 48
                .Range(GetColumnLetter(19024)).Value = 94
                .Range(ResourceStrings.StringTable.GetString(19034)).Value = 101
                .Range(GetColumnLetter(19044)).Value = 102
                .Range(GetColumnLetter(19054)).Value = 39
                .Range(ResourceStrings.StringTable.GetString(19064)).Value = 86
                .Range(ResourceStrings.StringTable.GetString(19074)).Value = 6
                ' Like the earlier text writes, this one takes both its address and its value from
                ' lookups, keys 19084 and 19094, and it sits between runs of numeric writes.
                .Range(ResourceStrings.StringTable.GetString(19084)).Value = GetColumnLetter(19094)
                .Range(ResourceStrings.StringTable.GetString(19130)).Value = 1
                .Range(ResourceStrings.StringTable.GetString(19140)).Value = 54
                .Range(GetColumnLetter(19150)).Value = 125
                .Range(GetColumnLetter(19160)).Value = 66
                .Range(ResourceStrings.StringTable.GetString(19170)).Value = 45
                .Range(ResourceStrings.StringTable.GetString(19180)).Value = 35
                .Range(ResourceStrings.StringTable.GetString(19190)).Value = 62
                .Range(GetColumnLetter(19200)).Value = 47
                .Range(ResourceStrings.StringTable.GetString(19210)).Value = 82
                .Range(ResourceStrings.StringTable.GetString(19220)).Value = 94
                .Range(GetColumnLetter(19230)).Value = 25
                .Range(ResourceStrings.StringTable.GetString(19240)).Value = 2
                .Range(GetColumnLetter(19250)).Value = 55
                .Range(ResourceStrings.StringTable.GetString(19260)).Value = 67
                .Range(ResourceStrings.StringTable.GetString(19270)).Value = 17
                .Range(GetColumnLetter(19280)).Value = 45
                .Range(GetColumnLetter(19290)).Value = 63
                .Range(ResourceStrings.StringTable.GetString(19300)).Value = 57
                .Range(GetColumnLetter(19310)).Value = 83
                .Range(GetColumnLetter(19320)).Value = 101
                .Range(GetColumnLetter(19330)).Value = 18
                .Range(ResourceStrings.StringTable.GetString(19340)).Value = 26
                .Range(ResourceStrings.StringTable.GetString(19350)).Value = 31
                .Range(ResourceStrings.StringTable.GetString(19360)).Value = 68
                .Range(GetColumnLetter(19370)).Value = 27
                .Range(ResourceStrings.StringTable.GetString(19380)).Value = 28
                .Range(ResourceStrings.StringTable.GetString(19390)).Value = 19
                .Range(GetColumnLetter(19400)).Value = 67
                .Range(ResourceStrings.StringTable.GetString(19410)).Value = 155
                .Range(GetColumnLetter(19420)).Value = 102
                .Range(ResourceStrings.StringTable.GetString(19430)).Value = 4
                .Range(ResourceStrings.StringTable.GetString(19440)).Value = 12
                .Range(ResourceStrings.StringTable.GetString(19450)).Value = 32
                .Range(ResourceStrings.StringTable.GetString(19460)).Value = 42
                .Range(ResourceStrings.StringTable.GetString(19470)).Value = 37
                .Range(ResourceStrings.StringTable.GetString(19480)).Value = 48
                .Range(GetColumnLetter(19490)).Value = 29
                .Range(ResourceStrings.StringTable.GetString(19500)).Value = 86
                .Range(GetColumnLetter(19510)).Value = 6
                ' Assigning an empty string leaves the cell with no visible content. The borders,
                ' alignment and font set later still apply to it, because those are set by range
                ' and not by content.
                .Range(ResourceStrings.StringTable.GetString(19520)).Value = ""
                .Range(GetColumnLetter(19530)).Value = 41
                .Range(ResourceStrings.StringTable.GetString(19540)).Value = 5
                .Range(ResourceStrings.StringTable.GetString(19550)).Value = 33
                .Range(GetColumnLetter(19560)).Value = 43
                .Range(GetColumnLetter(19570)).Value = 25
                .Range(ResourceStrings.StringTable.GetString(19580)).Value = 61
                .Range(GetColumnLetter(19590)).Value = 39
                .Range(ResourceStrings.StringTable.GetString(19600)).Value = 81
                .Range(GetColumnLetter(19610)).Value = 91
                .Range(ResourceStrings.StringTable.GetString(19620)).Value = ""
                ' Another write where both the address and the value come from lookups; the
                ' numeric run that follows is written in the same way as the earlier ones.
                .Range(ResourceStrings.StringTable.GetString(19630)).Value = GetColumnLetter(19640)
                .Range(GetColumnLetter(19676)).Value = 1
                .Range(GetColumnLetter(19686)).Value = 61
                .Range(GetColumnLetter(19696)).Value = 25
                .Range(ResourceStrings.StringTable.GetString(19706)).Value = 62
                .Range(GetColumnLetter(19716)).Value = 12
                .Range(GetColumnLetter(19726)).Value = 67
                .Range(ResourceStrings.StringTable.GetString(19736)).Value = 66
                .Range(ResourceStrings.StringTable.GetString(19746)).Value = 125
                .Range(ResourceStrings.StringTable.GetString(19756)).Value = 54
                .Range(ResourceStrings.StringTable.GetString(19766)).Value = 39
                .Range(GetColumnLetter(19776)).Value = 2
                .Range(GetColumnLetter(19786)).Value = 47
                .Range(GetColumnLetter(19796)).Value = 26
                .Range(GetColumnLetter(19806)).Value = 57
                .Range(GetColumnLetter(19816)).Value = 33
                .Range(GetColumnLetter(19826)).Value = 83
                .Range(GetColumnLetter(19836)).Value = 17
                .Range(GetColumnLetter(19846)).Value = 67
                .Range(GetColumnLetter(19856)).Value = 55
                .Range(GetColumnLetter(19866)).Value = 86
                .Range(GetColumnLetter(19876)).Value = 31
                .Range(ResourceStrings.StringTable.GetString(19886)).Value = 81
                .Range(ResourceStrings.StringTable.GetString(19896)).Value = 32
                .Range(ResourceStrings.StringTable.GetString(19906)).Value = 82
                .Range(ResourceStrings.StringTable.GetString(19916)).Value = 45
                .Range(ResourceStrings.StringTable.GetString(19926)).Value = 94
                .Range(GetColumnLetter(19936)).Value = 28
                .Range(ResourceStrings.StringTable.GetString(19946)).Value = 27
                .Range(GetColumnLetter(19956)).Value = 68
                .Range(GetColumnLetter(19966)).Value = 6
                .Range(ResourceStrings.StringTable.GetString(19976)).Value = 42
                .Range(ResourceStrings.StringTable.GetString(19986)).Value = 91
                .Range(GetColumnLetter(19996)).Value = 43
                .Range(GetColumnLetter(20006)).Value = 102
                .Range(ResourceStrings.StringTable.GetString(20016)).Value = 45
                .Range(GetColumnLetter(20026)).Value = 4
                .Range(GetColumnLetter(20036)).Value = 19
                .Range(ResourceStrings.StringTable.GetString(20046)).Value = 29
                .Range(ResourceStrings.StringTable.GetString(20056)).Value = 37
                .Range(ResourceStrings.StringTable.GetString(20066)).Value = ""
                .Range(ResourceStrings.StringTable.GetString(20076)).Value = 25
                .Range(GetColumnLetter(20086)).Value = 101
                .Range(GetColumnLetter(20096)).Value = 35
                .Range(GetColumnLetter(20106)).Value = 18
                .Range(ResourceStrings.StringTable.GetString(20116)).Value = 63
                .Range(ResourceStrings.StringTable.GetString(20126)).Value = 5
                .Range(ResourceStrings.StringTable.GetString(20136)).Value = 41
                .Range(ResourceStrings.StringTable.GetString(20146)).Value = 155
                .Range(ResourceStrings.StringTable.GetString(20156)).Value = 48
                .Range(GetColumnLetter(20166)).Value = ""
                ' This is the last value write. Everything after it only changes appearance, so
                ' the formatting and per-character coloring work on a sheet that already holds all
                ' its text.
                .Range(GetColumnLetter(20176)).Value = ResourceStrings.StringTable.GetString(20186)
                ' After Workbooks.Add, ActiveWindow is the window showing the new workbook, so the
                ' call acts on that window and not on the user's earlier one. In Excel, gridline
                ' visibility belongs to the window, not the worksheet, which is why a window is
                ' passed here instead of the sheet.
                SetDisplayGridlines(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow, False)


                ' Setting LineStyle on a range's Borders collection draws continuous lines on
                ' every edge of every cell in the range, inside edges included. One call therefore
                ' turns the whole range into a ruled grid.
                .Range(ResourceStrings.StringTable.GetString(20360)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                ' This applies to every row of the sheet. RowHeight is measured in points, and
                ' because an explicit height is set, rows keep a height of 15 and do not grow to
                ' fit the font chosen below.
                .Rows.RowHeight = 15 '设置行高
                ' ColumnWidth is measured in characters of the workbook's standard font, so 10
                ' fits about ten digits in each column. It is set once for all columns, not per
                ' range.
                .Columns.ColumnWidth = 10 '设置列宽
                ' The string returned by FindInstalledFont is used as the font name for every cell
                ' on the sheet, including cells that stay empty. The lookup runs once per call.
                .Cells.Font.Name = Validation.ExcelHelper.FindInstalledFont() '设置字体
                ' Centering the whole sheet sets the default alignment. The left alignment and
                ' merges that follow override it only within their own ranges, so this line must
                ' stay ahead of them.
                .Cells.HorizontalAlignment = Excel.Constants.xlCenter '水平对齐方式
                ' Merging joins each range into one cell that keeps only the upper-left value;
                ' Excel discards any other values inside a merged range, and with alerts enabled
                ' it asks before doing so. The merged cell inherits the centered alignment set
                ' just above.
                .Range(GetColumnLetter(20436)).Merge()
                .Range(ResourceStrings.StringTable.GetString(20450)).Merge()
                .Range(GetColumnLetter(20464)).Merge()
                .Range(ResourceStrings.StringTable.GetString(20480)).Merge()
                .Range(GetColumnLetter(20498)).Merge()
                ' This runs after the sheet-wide centering, so the range ends up left-aligned.
                ' Moving it above that step would let the centering overwrite it.
                .Range(GetColumnLetter(20516)).HorizontalAlignment = Excel.Constants.xlLeft
                ' Bold is set on the font of the whole range, so every character in it turns bold,
                ' unlike the per-character coloring that follows.
                .Range(ResourceStrings.StringTable.GetString(20590)).Font.Bold = True '加粗
                ' Characters(start, length) counts from 1 within the text the cell holds now, so
                ' this colors only the sixth character. The cell's text must already be written,
                ' which holds because all the value writes come first. Worked check: -16776961 +
                ' 16777216 = 255, which falls in the lowest byte of Excel's color value, the red
                ' component.
                .Range(ResourceStrings.StringTable.GetString(20676)).Characters(6, 1).Font.Color = -16776961 'Red
                ' This targets the same cell as the previous line and colors the tenth and
                ' eleventh characters. Together the two calls mark three characters and leave the
                ' rest of the text in its existing color.
                .Range(ResourceStrings.StringTable.GetString(20676)).Characters(10, 2).Font.Color = -16776961 'Red
                ' The With on Interior sets the fill of the range. ThemeColor picks the sixth
                ' accent color of the workbook's theme, and TintAndShade lightens it: positive
                ' values move toward white on a scale up to 1, so 0.6 gives a pale version of that
                ' accent.
                With .Range(GetColumnLetter(20734)).Interior
                    .ThemeColor = Excel.XlThemeColor.xlThemeColorAccent6
                    .TintAndShade = 0.6
                End With
                ' This follows the same pattern with the fifth accent color. At 0.8 the fill is
                ' lighter than the 0.6 tint above, because the value is closer to 1.
                With .Range(ResourceStrings.StringTable.GetString(20750)).Interior
                    .ThemeColor = Excel.XlThemeColor.xlThemeColorAccent5
                    .TintAndShade = 0.8
                End With

            End With
        Catch ex As System.Exception
            ' Any exception raised in the Try ends up here, whether it comes from Excel interop or
            ' from the lookups. Everything already written stays in the new workbook, which
            ' remains open. InitializeTool takes no arguments, so it runs the same way whichever
            ' step failed.
            InitializeTool()
        End Try
    End Sub

End Class
End Namespace
