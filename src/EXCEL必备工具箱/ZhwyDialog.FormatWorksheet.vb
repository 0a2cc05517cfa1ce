Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ZhwyDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the given sheet with a fixed sample table and then lays it out. SH is only read, never
    ''' reassigned. Any failure jumps to the reporter, so cells already written stay as they are and
    ''' the remaining steps are skipped.
    ''' </summary>
    Public Sub FormatWorksheet(ByRef SH As Worksheet)
        On Error GoTo ER
        With SH
            .Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(678742)
            .Range(ResourceStrings.StringTable.GetString(32484)).Value = ResourceStrings.StringTable.GetString(678754)
            .Range(ResourceStrings.StringTable.GetString(17668)).Value = ResourceStrings.StringTable.GetString(678798)
            .Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(678810)
            .Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(678824)
            .Range(ResourceStrings.StringTable.GetString(17872)).Value = 1234
            .Range(ResourceStrings.StringTable.GetString(17960)).Value = ResourceStrings.StringTable.GetString(678838)
            .Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(120252)
            .Range(ResourceStrings.StringTable.GetString(18056)).Value = ResourceStrings.StringTable.GetString(115854)
            .Range(ResourceStrings.StringTable.GetString(18064)).Value = ResourceStrings.StringTable.GetString(678850)
            .Range(ResourceStrings.StringTable.GetString(18072)).Value = ResourceStrings.StringTable.GetString(678862)
            .Range(ResourceStrings.StringTable.GetString(18080)).Value = ResourceStrings.StringTable.GetString(678874)
            .Range(ResourceStrings.StringTable.GetString(18088)).Value = ResourceStrings.StringTable.GetString(120168)
            .Range(ResourceStrings.StringTable.GetString(18096)).Value = ResourceStrings.StringTable.GetString(120180)
            .Range(ResourceStrings.StringTable.GetString(22244)).Value = ResourceStrings.StringTable.GetString(115792)
            .Range(ResourceStrings.StringTable.GetString(18104)).Value = ResourceStrings.StringTable.GetString(116036)
            .Range(ResourceStrings.StringTable.GetString(18112)).Value = ResourceStrings.StringTable.GetString(115738)
            .Range(ResourceStrings.StringTable.GetString(18120)).Value = ResourceStrings.StringTable.GetString(678884)

            ' CDate parses the text using the current culture, so the same string can give a
            ' different date, or an error, on another locale.
            .Range(ResourceStrings.StringTable.GetString(18152)).Value = CDate(ResourceStrings.StringTable.GetString(678636))
            .Range(ResourceStrings.StringTable.GetString(18160)).Value = ResourceStrings.StringTable.GetString(678892)
            ' Writes a numeric zero rather than leaving the cell blank, so formulas that refer to
            ' it see 0.
            .Range(ResourceStrings.StringTable.GetString(18168)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(18176)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(22258)).Value = ResourceStrings.StringTable.GetString(678900)
            .Range(ResourceStrings.StringTable.GetString(18184)).Value = ResourceStrings.StringTable.GetString(678910)
            .Range(ResourceStrings.StringTable.GetString(22266)).Value = ResourceStrings.StringTable.GetString(678624)
            .Range(ResourceStrings.StringTable.GetString(18192)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(18200)).Value = 10000
            ' The Formula property takes English function names and comma separators whatever the
            ' Excel UI language is.
            .Range(ResourceStrings.StringTable.GetString(18208)).Formula = ResourceStrings.StringTable.GetString(678956)

            .Range(ResourceStrings.StringTable.GetString(18240)).Value = CDate(ResourceStrings.StringTable.GetString(678668))
            .Range(ResourceStrings.StringTable.GetString(18248)).Value = ResourceStrings.StringTable.GetString(678892)
            .Range(ResourceStrings.StringTable.GetString(18256)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(18264)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(18272)).Value = ResourceStrings.StringTable.GetString(678976)
            .Range(ResourceStrings.StringTable.GetString(18280)).Value = ResourceStrings.StringTable.GetString(678986)
            .Range(ResourceStrings.StringTable.GetString(22286)).Value = ResourceStrings.StringTable.GetString(678656)
            .Range(ResourceStrings.StringTable.GetString(18288)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(18296)).Value = 5000
            .Range(ResourceStrings.StringTable.GetString(18304)).Formula = ResourceStrings.StringTable.GetString(679032)

            .Range(ResourceStrings.StringTable.GetString(18336)).Value = CDate(ResourceStrings.StringTable.GetString(678698))
            .Range(ResourceStrings.StringTable.GetString(18344)).Value = ResourceStrings.StringTable.GetString(678892)
            .Range(ResourceStrings.StringTable.GetString(18352)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(32730)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(22294)).Value = ResourceStrings.StringTable.GetString(679054)
            .Range(ResourceStrings.StringTable.GetString(18360)).Value = ResourceStrings.StringTable.GetString(679064)
            .Range(ResourceStrings.StringTable.GetString(22308)).Value = ResourceStrings.StringTable.GetString(678690)
            .Range(ResourceStrings.StringTable.GetString(18368)).Value = 794
            .Range(ResourceStrings.StringTable.GetString(18376)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(18384)).Formula = ResourceStrings.StringTable.GetString(679110)

            .Range(ResourceStrings.StringTable.GetString(18416)).Value = CDate(ResourceStrings.StringTable.GetString(678720))
            .Range(ResourceStrings.StringTable.GetString(18424)).Value = ResourceStrings.StringTable.GetString(678892)
            .Range(ResourceStrings.StringTable.GetString(18432)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(32756)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(18440)).Value = ResourceStrings.StringTable.GetString(679132)
            .Range(ResourceStrings.StringTable.GetString(18448)).Value = ResourceStrings.StringTable.GetString(679142)
            .Range(ResourceStrings.StringTable.GetString(22316)).Value = ResourceStrings.StringTable.GetString(678690)
            .Range(ResourceStrings.StringTable.GetString(18456)).Value = 3600
            .Range(ResourceStrings.StringTable.GetString(18464)).Value = 0
            .Range(ResourceStrings.StringTable.GetString(18472)).Formula = ResourceStrings.StringTable.GetString(679186)

            ' All rows and columns get base sizes first. The specific columns set next override
            ' that base, so they must come after it.
            .Rows.RowHeight = 25
            .Columns.ColumnWidth = 10
            ' Column 1 ends up 15 wide and column 6 ends up 20 wide. Every other column stays at
            ' 10.
            .Columns(1).ColumnWidth = 15
            .Columns(6).ColumnWidth = 20
            ' Late-bound property set by name. This works because Option Strict is Off, and a bad
            ' name only fails at run time, where it is routed to the reporter.
            CallByName(.Columns(ResourceStrings.StringTable.GetString(679208)), ResourceStrings.StringTable.GetString(80872), CallType.Let, ResourceStrings.StringTable.GetString(78058))
            ' Row 5 and column 2 both receive xlCenter, so their shared cell is centred by either
            ' setting.
            CallByName(.Rows(5), ResourceStrings.StringTable.GetString(37132), CallType.Let, XlConstants.xlCenter)
            CallByName(.Columns(2), ResourceStrings.StringTable.GetString(37132), CallType.Let, XlConstants.xlCenter)
            ' Reads a child object of row 5, then sets one of its properties to True. This is the
            ' bold heading row.
            CallByName(CallByName(.Rows(5), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(45368), CallType.Let, True)

        End With
        ' Leaves before the label, so the reporter runs only after an error.
        Exit Sub
ER:
        AppContext.ErrorReporter.ReportError()
    End Sub

End Class
End Namespace
