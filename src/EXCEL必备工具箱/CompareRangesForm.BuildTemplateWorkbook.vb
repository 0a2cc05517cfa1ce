Imports System.Text
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Tools.Excel
Imports System.Drawing
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.Text.Encoding
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Management
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports ResourceStrings

Namespace EXCEL必备工具箱
Partial Public Class CompareRangesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler that builds the settings template in a fresh workbook. The sender and event
    ''' arguments are never read, so any control event with this signature can be wired to it.
    ''' </summary>
    Private Sub BuildSettingsTemplate(ByVal a As System.Object, ByVal b As System.EventArgs)
        Try
            ' Repainting is switched off before the hundreds of single-cell writes below, so Excel
            ' redraws once at the end instead of after every assignment.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            ' Adding a workbook also activates it, so this must run before ActiveSheet is read.
            ' Otherwise the template would be written over whatever sheet the user had open.
            ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            ' ActiveSheet is returned as Object and converted implicitly here. If the active sheet
            ' were not a worksheet, the conversion would throw and control would go to the Catch.
            Dim sheet As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            ' Every cell address and every label comes from StringTable by key, so the layout
            ' lives in the string table, not in this method. Changing a key here moves or relabels
            ' a cell without any compile-time check. This first group of three label cells opens
            ' the first block of the template.
            sheet.Range(StringTable.GetString(32484)).Value = StringTable.GetString(612176)
            sheet.Range(StringTable.GetString(17676)).Value = StringTable.GetString(612268)
            sheet.Range(StringTable.GetString(17776)).Value = StringTable.GetString(612290)
            ' Label keys repeat from one block to the next, so several blocks share the same
            ' column headings. Editing one table entry changes all of them at once.
            sheet.Range(StringTable.GetString(17872)).Value = StringTable.GetString(435770)
            sheet.Range(StringTable.GetString(17880)).Value = StringTable.GetString(263276)
            sheet.Range(StringTable.GetString(17888)).Value = StringTable.GetString(263284)
            sheet.Range(StringTable.GetString(17896)).Value = StringTable.GetString(263292)
            sheet.Range(StringTable.GetString(17904)).Value = StringTable.GetString(404298)
            sheet.Range(StringTable.GetString(17912)).Value = StringTable.GetString(435770)
            sheet.Range(StringTable.GetString(17920)).Value = StringTable.GetString(263276)
            sheet.Range(StringTable.GetString(17928)).Value = StringTable.GetString(263284)
            sheet.Range(StringTable.GetString(38240)).Value = StringTable.GetString(263292)
            sheet.Range(StringTable.GetString(17936)).Value = StringTable.GetString(404298)
            sheet.Range(StringTable.GetString(17968)).Value = StringTable.GetString(612312)
            ' Defaults are assigned as Integer, not as text, so Excel stores them as numbers that
            ' formulas can compute with. Quoting them would turn them into text cells.
            sheet.Range(StringTable.GetString(17976)).Value = 7
            sheet.Range(StringTable.GetString(17984)).Value = 11
            sheet.Range(StringTable.GetString(17992)).Value = 11
            sheet.Range(StringTable.GetString(18000)).Value = 11
            sheet.Range(StringTable.GetString(18008)).Value = StringTable.GetString(612312)
            sheet.Range(StringTable.GetString(18016)).Value = 7
            sheet.Range(StringTable.GetString(18024)).Value = 7
            sheet.Range(StringTable.GetString(78234)).Value = 7
            sheet.Range(StringTable.GetString(18032)).Value = 7
            sheet.Range(StringTable.GetString(18064)).Value = StringTable.GetString(32704)
            sheet.Range(StringTable.GetString(18072)).Value = 8
            sheet.Range(StringTable.GetString(18080)).Value = 10
            sheet.Range(StringTable.GetString(18088)).Value = 100
            sheet.Range(StringTable.GetString(18096)).Value = 200
            sheet.Range(StringTable.GetString(18104)).Value = StringTable.GetString(32704)
            sheet.Range(StringTable.GetString(18112)).Value = 10
            sheet.Range(StringTable.GetString(18120)).Value = 10
            sheet.Range(StringTable.GetString(78454)).Value = 100
            sheet.Range(StringTable.GetString(18128)).Value = 10
            sheet.Range(StringTable.GetString(18160)).Value = StringTable.GetString(612320)
            sheet.Range(StringTable.GetString(18168)).Value = 4
            sheet.Range(StringTable.GetString(18176)).Value = 100
            sheet.Range(StringTable.GetString(22258)).Value = 52
            sheet.Range(StringTable.GetString(18184)).Value = 52
            sheet.Range(StringTable.GetString(18192)).Value = StringTable.GetString(612320)
            sheet.Range(StringTable.GetString(18200)).Value = 4
            sheet.Range(StringTable.GetString(18208)).Value = 52
            sheet.Range(StringTable.GetString(78568)).Value = 100
            sheet.Range(StringTable.GetString(18216)).Value = 52
            sheet.Range(StringTable.GetString(18248)).Value = StringTable.GetString(530550)
            sheet.Range(StringTable.GetString(18256)).Value = 7
            sheet.Range(StringTable.GetString(18264)).Value = 77
            sheet.Range(StringTable.GetString(18272)).Value = 77
            sheet.Range(StringTable.GetString(18280)).Value = 77
            sheet.Range(StringTable.GetString(18288)).Value = StringTable.GetString(530550)
            sheet.Range(StringTable.GetString(18296)).Value = 7
            sheet.Range(StringTable.GetString(18304)).Value = 77
            sheet.Range(StringTable.GetString(78682)).Value = 77
            sheet.Range(StringTable.GetString(18312)).Value = 77
            ' Second block. It repeats the first block's pattern: three title labels, repeated
            ' headings, then rows of one label key followed by four numbers. The same label keys
            ' carry the same default runs, for example 612312 with 7, 11, 11, 11 and 32704 with 8,
            ' 10, 100, 200.
            sheet.Range(StringTable.GetString(18424)).Value = StringTable.GetString(612328)
            sheet.Range(StringTable.GetString(32772)).Value = StringTable.GetString(612428)
            sheet.Range(StringTable.GetString(18524)).Value = StringTable.GetString(612456)
            sheet.Range(StringTable.GetString(18594)).Value = StringTable.GetString(435770)
            sheet.Range(StringTable.GetString(32810)).Value = StringTable.GetString(263276)
            sheet.Range(StringTable.GetString(32820)).Value = StringTable.GetString(263284)
            sheet.Range(StringTable.GetString(22354)).Value = StringTable.GetString(263292)
            sheet.Range(StringTable.GetString(22364)).Value = StringTable.GetString(404298)
            sheet.Range(StringTable.GetString(18604)).Value = StringTable.GetString(435770)
            sheet.Range(StringTable.GetString(18614)).Value = StringTable.GetString(263276)
            sheet.Range(StringTable.GetString(18624)).Value = StringTable.GetString(263284)
            sheet.Range(StringTable.GetString(103758)).Value = StringTable.GetString(263292)
            sheet.Range(StringTable.GetString(18634)).Value = StringTable.GetString(404298)
            sheet.Range(StringTable.GetString(17684)).Value = StringTable.GetString(612312)
            sheet.Range(StringTable.GetString(32850)).Value = 7
            sheet.Range(StringTable.GetString(32860)).Value = 11
            sheet.Range(StringTable.GetString(22384)).Value = 11
            sheet.Range(StringTable.GetString(113808)).Value = 11
            sheet.Range(StringTable.GetString(18664)).Value = StringTable.GetString(612312)
            sheet.Range(StringTable.GetString(18674)).Value = 7
            sheet.Range(StringTable.GetString(18684)).Value = 7
            sheet.Range(StringTable.GetString(103800)).Value = 7
            sheet.Range(StringTable.GetString(18694)).Value = 7
            sheet.Range(StringTable.GetString(32890)).Value = StringTable.GetString(32704)
            sheet.Range(StringTable.GetString(32910)).Value = 8
            sheet.Range(StringTable.GetString(32920)).Value = 10
            sheet.Range(StringTable.GetString(22478)).Value = 100
            sheet.Range(StringTable.GetString(22488)).Value = 200
            sheet.Range(StringTable.GetString(18724)).Value = StringTable.GetString(530550)
            sheet.Range(StringTable.GetString(18734)).Value = 7
            sheet.Range(StringTable.GetString(18744)).Value = 77
            sheet.Range(StringTable.GetString(22668)).Value = 77
            sheet.Range(StringTable.GetString(18754)).Value = 77
            sheet.Range(StringTable.GetString(32952)).Value = StringTable.GetString(612320)
            sheet.Range(StringTable.GetString(32972)).Value = 4
            sheet.Range(StringTable.GetString(32982)).Value = 100
            sheet.Range(StringTable.GetString(113840)).Value = 52
            sheet.Range(StringTable.GetString(22508)).Value = 52
            sheet.Range(StringTable.GetString(18784)).Value = StringTable.GetString(32704)
            sheet.Range(StringTable.GetString(18794)).Value = 10
            sheet.Range(StringTable.GetString(18804)).Value = 10
            sheet.Range(StringTable.GetString(22678)).Value = 100
            sheet.Range(StringTable.GetString(18814)).Value = 10
            sheet.Range(StringTable.GetString(33010)).Value = StringTable.GetString(530550)
            sheet.Range(StringTable.GetString(33030)).Value = 7
            sheet.Range(StringTable.GetString(33040)).Value = 77
            sheet.Range(StringTable.GetString(113850)).Value = 77
            sheet.Range(StringTable.GetString(22528)).Value = 77
            sheet.Range(StringTable.GetString(18844)).Value = StringTable.GetString(612320)
            sheet.Range(StringTable.GetString(18854)).Value = 4
            sheet.Range(StringTable.GetString(18864)).Value = 52
            sheet.Range(StringTable.GetString(22688)).Value = 100
            sheet.Range(StringTable.GetString(18874)).Value = 52
            ' Third block, built from the same label and number pattern as the first two.
            sheet.Range(StringTable.GetString(33174)).Value = StringTable.GetString(612482)
            sheet.Range(StringTable.GetString(33234)).Value = StringTable.GetString(612574)
            sheet.Range(StringTable.GetString(198512)).Value = StringTable.GetString(612602)
            sheet.Range(StringTable.GetString(33294)).Value = StringTable.GetString(435770)
            sheet.Range(StringTable.GetString(33312)).Value = StringTable.GetString(263276)
            sheet.Range(StringTable.GetString(33322)).Value = StringTable.GetString(263284)
            sheet.Range(StringTable.GetString(198576)).Value = StringTable.GetString(263292)
            sheet.Range(StringTable.GetString(104398)).Value = StringTable.GetString(404298)
            sheet.Range(StringTable.GetString(198586)).Value = StringTable.GetString(435770)
            sheet.Range(StringTable.GetString(198604)).Value = StringTable.GetString(263276)
            sheet.Range(StringTable.GetString(263562)).Value = StringTable.GetString(263292)
            sheet.Range(StringTable.GetString(262164)).Value = StringTable.GetString(404298)
            sheet.Range(StringTable.GetString(198614)).Value = StringTable.GetString(263284)
            sheet.Range(StringTable.GetString(19084)).Value = StringTable.GetString(612312)
            sheet.Range(StringTable.GetString(33362)).Value = 7
            sheet.Range(StringTable.GetString(33372)).Value = 11
            sheet.Range(StringTable.GetString(198634)).Value = 11
            sheet.Range(StringTable.GetString(198644)).Value = 11
            sheet.Range(StringTable.GetString(198654)).Value = StringTable.GetString(612312)
            sheet.Range(StringTable.GetString(198664)).Value = 7
            sheet.Range(StringTable.GetString(263572)).Value = 7
            sheet.Range(StringTable.GetString(262234)).Value = 7
            sheet.Range(StringTable.GetString(198674)).Value = 7
            sheet.Range(StringTable.GetString(19130)).Value = StringTable.GetString(32704)
            sheet.Range(StringTable.GetString(19140)).Value = 8
            sheet.Range(StringTable.GetString(19150)).Value = 10
            sheet.Range(StringTable.GetString(19160)).Value = 100
            sheet.Range(StringTable.GetString(19170)).Value = 200
            sheet.Range(StringTable.GetString(19190)).Value = StringTable.GetString(530550)
            sheet.Range(StringTable.GetString(19200)).Value = 7
            sheet.Range(StringTable.GetString(19210)).Value = 77
            sheet.Range(StringTable.GetString(19220)).Value = 77
            sheet.Range(StringTable.GetString(198724)).Value = 77
            sheet.Range(StringTable.GetString(19230)).Value = StringTable.GetString(612320)
            sheet.Range(StringTable.GetString(19240)).Value = 4
            sheet.Range(StringTable.GetString(19250)).Value = 100
            sheet.Range(StringTable.GetString(19260)).Value = 52
            sheet.Range(StringTable.GetString(19270)).Value = 52
            sheet.Range(StringTable.GetString(19290)).Value = StringTable.GetString(32704)
            sheet.Range(StringTable.GetString(19300)).Value = 10
            sheet.Range(StringTable.GetString(19310)).Value = 100
            sheet.Range(StringTable.GetString(19320)).Value = 10
            sheet.Range(StringTable.GetString(198774)).Value = 10
            sheet.Range(StringTable.GetString(19330)).Value = StringTable.GetString(530550)
            sheet.Range(StringTable.GetString(19340)).Value = 7
            sheet.Range(StringTable.GetString(19350)).Value = 77
            sheet.Range(StringTable.GetString(19360)).Value = 77
            sheet.Range(StringTable.GetString(19370)).Value = 77
            ' Fourth block. Here each row label is followed by one extra text cell (612784,
            ' 612794, 612814) and then only three numbers, for example 612312, 612784, 7, 11, 11.
            ' The rows are one value shorter than in the earlier blocks.
            sheet.Range(StringTable.GetString(33500)).Value = StringTable.GetString(612628)
            sheet.Range(StringTable.GetString(33560)).Value = StringTable.GetString(612720)
            sheet.Range(StringTable.GetString(201054)).Value = StringTable.GetString(612748)
            sheet.Range(StringTable.GetString(19630)).Value = StringTable.GetString(435770)
            sheet.Range(StringTable.GetString(33628)).Value = StringTable.GetString(533924)
            sheet.Range(StringTable.GetString(33638)).Value = StringTable.GetString(263276)
            sheet.Range(StringTable.GetString(201084)).Value = StringTable.GetString(263284)
            sheet.Range(StringTable.GetString(201094)).Value = StringTable.GetString(263292)
            sheet.Range(StringTable.GetString(201104)).Value = StringTable.GetString(435770)
            sheet.Range(StringTable.GetString(201114)).Value = StringTable.GetString(533924)
            sheet.Range(StringTable.GetString(612774)).Value = StringTable.GetString(263276)
            sheet.Range(StringTable.GetString(262724)).Value = StringTable.GetString(263284)
            sheet.Range(StringTable.GetString(262734)).Value = StringTable.GetString(404298)
            sheet.Range(StringTable.GetString(19676)).Value = StringTable.GetString(612312)
            sheet.Range(StringTable.GetString(19686)).Value = StringTable.GetString(612784)
            sheet.Range(StringTable.GetString(19696)).Value = 7
            sheet.Range(StringTable.GetString(19706)).Value = 11
            sheet.Range(StringTable.GetString(19716)).Value = 11
            sheet.Range(StringTable.GetString(19736)).Value = StringTable.GetString(612312)
            sheet.Range(StringTable.GetString(19746)).Value = StringTable.GetString(612784)
            sheet.Range(StringTable.GetString(19756)).Value = 7
            sheet.Range(StringTable.GetString(19766)).Value = 7
            sheet.Range(StringTable.GetString(262804)).Value = 7
            sheet.Range(StringTable.GetString(19776)).Value = StringTable.GetString(32704)
            sheet.Range(StringTable.GetString(19786)).Value = StringTable.GetString(612784)
            sheet.Range(StringTable.GetString(19796)).Value = 8
            sheet.Range(StringTable.GetString(19806)).Value = 10
            sheet.Range(StringTable.GetString(19816)).Value = 100
            sheet.Range(StringTable.GetString(19836)).Value = StringTable.GetString(530550)
            sheet.Range(StringTable.GetString(19846)).Value = StringTable.GetString(612794)
            sheet.Range(StringTable.GetString(19856)).Value = 7
            sheet.Range(StringTable.GetString(19866)).Value = 77
            sheet.Range(StringTable.GetString(612804)).Value = 77
            sheet.Range(StringTable.GetString(19876)).Value = StringTable.GetString(612320)
            sheet.Range(StringTable.GetString(19886)).Value = StringTable.GetString(612814)
            sheet.Range(StringTable.GetString(19896)).Value = 4
            sheet.Range(StringTable.GetString(19906)).Value = 100
            sheet.Range(StringTable.GetString(19916)).Value = 52
            sheet.Range(StringTable.GetString(19936)).Value = StringTable.GetString(612824)
            sheet.Range(StringTable.GetString(19946)).Value = StringTable.GetString(612784)
            sheet.Range(StringTable.GetString(19956)).Value = 10
            sheet.Range(StringTable.GetString(19966)).Value = 10
            sheet.Range(StringTable.GetString(612832)).Value = 100
            sheet.Range(StringTable.GetString(19976)).Value = StringTable.GetString(530550)
            sheet.Range(StringTable.GetString(19986)).Value = StringTable.GetString(612794)
            sheet.Range(StringTable.GetString(19996)).Value = 7
            sheet.Range(StringTable.GetString(20006)).Value = 77
            sheet.Range(StringTable.GetString(20016)).Value = 77
            sheet.Range(StringTable.GetString(20036)).Value = StringTable.GetString(612320)
            sheet.Range(StringTable.GetString(20046)).Value = StringTable.GetString(612814)
            sheet.Range(StringTable.GetString(20056)).Value = 4
            sheet.Range(StringTable.GetString(20066)).Value = 52
            sheet.Range(StringTable.GetString(612842)).Value = 100
            ' Borders and centring are applied to one range key covering the template area, as a
            ' single call instead of cell by cell. Both lines use the same key, so the bordered
            ' area and the centred area always match.
            sheet.Range(StringTable.GetString(612852)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            sheet.Range(StringTable.GetString(612852)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
            ' ColorIndex selects an entry in the workbook's 56-colour palette, not a fixed RGB
            ' value. The colour shown therefore depends on the palette of the new workbook.
            sheet.Range(StringTable.GetString(612974)).Interior.ColorIndex = 20
            sheet.Range(StringTable.GetString(613216)).Interior.ColorIndex = 19
            sheet.Range(StringTable.GetString(613562)).Font.Bold = True
            ' This fill is applied after the two above. Where its range overlaps theirs, colour
            ' index 24 is the one that remains.
            sheet.Range(StringTable.GetString(613592)).Interior.ColorIndex = 24
            ' Rows.RowHeight covers every row of the sheet, not just the filled ones, so the whole
            ' sheet gets a uniform height of 18 points.
            sheet.Rows.RowHeight = 18
            ' The window passed in is the new workbook's, because Workbooks.Add made it active.
            ' Calling this while repainting is still off means the user sees only the finished
            ' result.
            ApplyWindowDisplay(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow, False)
            ' Repainting is switched back on only as the last step of the successful path.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
        Catch ex As Exception
            ' The exception is reported and not rethrown, so a failure never propagates into
            ' Excel. Any cells written before the failure stay in the new workbook.
            ReportError()
        End Try
    End Sub

End Class
End Namespace
