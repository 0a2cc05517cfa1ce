' Fills the first sheet of a newly added workbook with a fixed layout of text, numbers and
' formulas, then styles it. The handler has the usual event signature for the JSVLOOKUP form. Each
' cell address, text value, formula and one property name comes from StringTable by numeric id, so
' the sheet's content is set in the resource table rather than here. Screen updating is off while
' the cells are written and styled, and any exception is passed to AddinGlobals.ReportError.
Imports ResourceStrings
Imports excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class JSVLOOKUP
    Inherits Form

    ''' <summary>
    ''' Builds a fresh sheet on every call and does not read or change any state of the form. The
    ''' new workbook is never saved here, so it stays open and unsaved for the user.
    ''' </summary>
    Private Sub BuildWorksheet(sender As Object, e As EventArgs)
        Dim bkTmp As excel.Worksheet
        Try
            ' Uses the shared Excel application held by AddinGlobals, so the add-in must have set
            ' ExcelApp before this handler runs.
            Dim App_ As excel.Application = ExcelExport.AddinGlobals.ExcelApp
            ' Workbooks.Add creates the workbook, and only its ActiveSheet is filled. Other sheets
            ' the new workbook may contain are left untouched.
            Dim newSheet As excel.Worksheet = App_.Workbooks.Add.ActiveSheet
            ' Turning redraw off before the long run of single-cell COM writes keeps Excel from
            ' repainting after each one. It is switched back on just before the method returns.
            App_.ScreenUpdating = False '关闭刷新
            bkTmp = newSheet
            ' Each line writes one cell, or one range, as Range(address id).Value = text id. Some
            ' text ids repeat, such as 32492 here and below, so the same label lands in several
            ' cells.
            bkTmp.Range(StringTable.GetString(32484)).Value = StringTable.GetString(103200)
            bkTmp.Range(StringTable.GetString(103218)).Value = StringTable.GetString(103226)
            bkTmp.Range(StringTable.GetString(17668)).Value = StringTable.GetString(32492)
            bkTmp.Range(StringTable.GetString(17676)).Value = StringTable.GetString(103244)
            bkTmp.Range(StringTable.GetString(11032)).Value = StringTable.GetString(103252)
            bkTmp.Range(StringTable.GetString(17752)).Value = StringTable.GetString(78892)
            bkTmp.Range(StringTable.GetString(17776)).Value = StringTable.GetString(103260)
            bkTmp.Range(StringTable.GetString(78082)).Value = StringTable.GetString(32492)
            bkTmp.Range(StringTable.GetString(38206)).Value = StringTable.GetString(32500)
            bkTmp.Range(StringTable.GetString(103268)).Value = StringTable.GetString(103276)
            bkTmp.Range(StringTable.GetString(17864)).Value = StringTable.GetString(103284)
            ' Numbers are written as Integer literals rather than strings, so Excel stores them as
            ' numeric cells that formulas can compute on. The first block has four such pairs:
            ' 1000/1500, 1450/20000, 3000/200 and 2200/4600.
            bkTmp.Range(StringTable.GetString(17872)).Value = 1000
            bkTmp.Range(StringTable.GetString(17880)).Value = 1500
            ' Setting Formula instead of Value makes Excel parse the resource text as a formula.
            ' If that text is not a valid formula, the COM call throws and control jumps to the
            ' Catch with the sheet only partly filled.
            bkTmp.Range(StringTable.GetString(17888)).Formula = StringTable.GetString(103298)
            bkTmp.Range(StringTable.GetString(17912)).Value = StringTable.GetString(103314)
            bkTmp.Range(StringTable.GetString(17920)).Value = StringTable.GetString(103328)
            bkTmp.Range(StringTable.GetString(17928)).Value = StringTable.GetString(32640)
            ' Text id 103314 is written a second time here, the same label as three lines above.
            bkTmp.Range(StringTable.GetString(17960)).Value = StringTable.GetString(103314)
            bkTmp.Range(StringTable.GetString(17968)).Value = 1450
            bkTmp.Range(StringTable.GetString(17976)).Value = 20000
            bkTmp.Range(StringTable.GetString(17984)).Formula = StringTable.GetString(103338)
            bkTmp.Range(StringTable.GetString(18008)).Value = StringTable.GetString(103354)
            bkTmp.Range(StringTable.GetString(18016)).Value = StringTable.GetString(103368)
            bkTmp.Range(StringTable.GetString(18024)).Value = StringTable.GetString(32596)
            bkTmp.Range(StringTable.GetString(18056)).Value = StringTable.GetString(103378)
            ' Third numeric pair of the first block, 3000 and 200, again followed by a formula
            ' cell.
            bkTmp.Range(StringTable.GetString(18064)).Value = 3000
            bkTmp.Range(StringTable.GetString(18072)).Value = 200
            bkTmp.Range(StringTable.GetString(18080)).Formula = StringTable.GetString(103392)
            bkTmp.Range(StringTable.GetString(18104)).Value = StringTable.GetString(103408)
            bkTmp.Range(StringTable.GetString(18112)).Value = StringTable.GetString(103422)
            bkTmp.Range(StringTable.GetString(18120)).Value = StringTable.GetString(32640)
            bkTmp.Range(StringTable.GetString(18152)).Value = StringTable.GetString(103408)
            bkTmp.Range(StringTable.GetString(18160)).Value = 2200
            bkTmp.Range(StringTable.GetString(18168)).Value = 4600
            bkTmp.Range(StringTable.GetString(18176)).Formula = StringTable.GetString(103432)
            bkTmp.Range(StringTable.GetString(18192)).Value = StringTable.GetString(103448)
            bkTmp.Range(StringTable.GetString(18200)).Value = StringTable.GetString(103462)
            bkTmp.Range(StringTable.GetString(18208)).Value = StringTable.GetString(32640)
            bkTmp.Range(StringTable.GetString(78568)).Formula = StringTable.GetString(103472)
            bkTmp.Range(StringTable.GetString(18240)).Value = StringTable.GetString(78892)
            bkTmp.Range(StringTable.GetString(18248)).Formula = StringTable.GetString(103484)
            bkTmp.Range(StringTable.GetString(18256)).Formula = StringTable.GetString(103510)
            bkTmp.Range(StringTable.GetString(18264)).Formula = StringTable.GetString(103536)
            bkTmp.Range(StringTable.GetString(18288)).Value = StringTable.GetString(103284)
            bkTmp.Range(StringTable.GetString(18296)).Value = StringTable.GetString(103562)
            bkTmp.Range(StringTable.GetString(18304)).Value = StringTable.GetString(32596)
            bkTmp.Range(StringTable.GetString(78682)).Value = StringTable.GetString(103572)
            bkTmp.Range(StringTable.GetString(18368)).Value = StringTable.GetString(103580)
            bkTmp.Range(StringTable.GetString(18376)).Value = StringTable.GetString(103594)
            bkTmp.Range(StringTable.GetString(18384)).Value = StringTable.GetString(32640)
            bkTmp.Range(StringTable.GetString(78804)).Value = StringTable.GetString(103604)
            bkTmp.Range(StringTable.GetString(18416)).Value = StringTable.GetString(103612)
            bkTmp.Range(StringTable.GetString(18456)).Value = StringTable.GetString(103668)
            bkTmp.Range(StringTable.GetString(18464)).Value = StringTable.GetString(103682)
            bkTmp.Range(StringTable.GetString(18472)).Value = StringTable.GetString(32640)
            bkTmp.Range(StringTable.GetString(79134)).Value = StringTable.GetString(103692)
            bkTmp.Range(StringTable.GetString(18524)).Value = StringTable.GetString(103700)
            bkTmp.Range(StringTable.GetString(18534)).Value = StringTable.GetString(103714)
            bkTmp.Range(StringTable.GetString(18544)).Value = StringTable.GetString(32640)
            bkTmp.Range(StringTable.GetString(103724)).Value = StringTable.GetString(103572)
            bkTmp.Range(StringTable.GetString(18604)).Value = StringTable.GetString(103734)
            bkTmp.Range(StringTable.GetString(18614)).Value = StringTable.GetString(103748)
            bkTmp.Range(StringTable.GetString(18624)).Value = StringTable.GetString(32596)
            bkTmp.Range(StringTable.GetString(103758)).Value = StringTable.GetString(103768)
            bkTmp.Range(StringTable.GetString(18664)).Value = StringTable.GetString(103776)
            bkTmp.Range(StringTable.GetString(18674)).Value = StringTable.GetString(103790)
            bkTmp.Range(StringTable.GetString(18684)).Value = StringTable.GetString(32596)
            bkTmp.Range(StringTable.GetString(103800)).Value = StringTable.GetString(103810)
            ' A second block starts here. It reuses many of the first block's labels and the same
            ' four numeric pairs, with different address and formula ids.
            bkTmp.Range(StringTable.GetString(32880)).Value = StringTable.GetString(103818)
            bkTmp.Range(StringTable.GetString(33010)).Value = StringTable.GetString(103836)
            bkTmp.Range(StringTable.GetString(33050)).Value = StringTable.GetString(32492)
            bkTmp.Range(StringTable.GetString(33060)).Value = StringTable.GetString(103244)
            bkTmp.Range(StringTable.GetString(33078)).Value = StringTable.GetString(103252)
            bkTmp.Range(StringTable.GetString(33088)).Value = StringTable.GetString(78892)
            bkTmp.Range(StringTable.GetString(22548)).Value = StringTable.GetString(103856)
            bkTmp.Range(StringTable.GetString(33106)).Value = StringTable.GetString(103562)
            bkTmp.Range(StringTable.GetString(33116)).Value = 1000
            bkTmp.Range(StringTable.GetString(33134)).Value = 1500
            bkTmp.Range(StringTable.GetString(33144)).Formula = StringTable.GetString(103886)
            bkTmp.Range(StringTable.GetString(103906)).Formula = StringTable.GetString(103916)
            bkTmp.Range(StringTable.GetString(33154)).Formula = StringTable.GetString(103982)
            bkTmp.Range(StringTable.GetString(33164)).Value = StringTable.GetString(103328)
            bkTmp.Range(StringTable.GetString(33174)).Value = 1450
            bkTmp.Range(StringTable.GetString(33194)).Value = 20000
            bkTmp.Range(StringTable.GetString(33204)).Formula = StringTable.GetString(104050)
            bkTmp.Range(StringTable.GetString(104070)).Formula = StringTable.GetString(104080)
            bkTmp.Range(StringTable.GetString(33214)).Formula = StringTable.GetString(104146)
            ' Text id 55522 takes the place of the label used before the 3000/200 pair in the
            ' first block.
            bkTmp.Range(StringTable.GetString(33224)).Value = StringTable.GetString(55522)
            bkTmp.Range(StringTable.GetString(33234)).Value = 3000
            bkTmp.Range(StringTable.GetString(33254)).Value = 200
            bkTmp.Range(StringTable.GetString(33264)).Formula = StringTable.GetString(104214)
            bkTmp.Range(StringTable.GetString(104234)).Formula = StringTable.GetString(104244)
            bkTmp.Range(StringTable.GetString(33274)).Formula = StringTable.GetString(104310)
            bkTmp.Range(StringTable.GetString(33284)).Value = StringTable.GetString(103422)
            bkTmp.Range(StringTable.GetString(33294)).Value = 2200
            bkTmp.Range(StringTable.GetString(33312)).Value = 4600
            bkTmp.Range(StringTable.GetString(33322)).Formula = StringTable.GetString(104378)
            bkTmp.Range(StringTable.GetString(104398)).Formula = StringTable.GetString(104408)
            bkTmp.Range(StringTable.GetString(33332)).Formula = StringTable.GetString(104474)
            bkTmp.Range(StringTable.GetString(33342)).Value = StringTable.GetString(78892)
            ' The second block ends, like the first, with a label followed by three formula cells.
            bkTmp.Range(StringTable.GetString(19084)).Formula = StringTable.GetString(104542)
            bkTmp.Range(StringTable.GetString(33362)).Formula = StringTable.GetString(104572)
            bkTmp.Range(StringTable.GetString(33372)).Formula = StringTable.GetString(104602)
            bkTmp.Range(StringTable.GetString(22488)).Value = StringTable.GetString(104632)
            bkTmp.Range(StringTable.GetString(22508)).Value = StringTable.GetString(104658)
            bkTmp.Range(StringTable.GetString(22528)).Value = StringTable.GetString(104798)
            bkTmp.Range(StringTable.GetString(33412)).Value = StringTable.GetString(104942)
            bkTmp.Range(StringTable.GetString(33432)).Value = StringTable.GetString(104994)
            bkTmp.Range(StringTable.GetString(33452)).Value = StringTable.GetString(105142)
            ' The same range id, 105278, receives both the continuous borders and the centered
            ' alignment, so both formats cover the same cells.
            bkTmp.Range(StringTable.GetString(105278)).Borders.LineStyle = excel.XlLineStyle.xlContinuous
            ' The alignment constant comes from Office.Core XlConstants rather than the Excel
            ' interop enums used for the line style.
            bkTmp.Range(StringTable.GetString(105278)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
            bkTmp.Range(StringTable.GetString(105328)).Font.Bold = True
            bkTmp.Range(StringTable.GetString(105350)).Interior.ColorIndex = 19
            ' CallByName sets, late-bound, the property whose name is resource id 12486 on the
            ' whole of row 2, using CallType.Let with the value 25. Row 16 gets the same value on
            ' the next line.
            CallByName(bkTmp.Rows(2), StringTable.GetString(12486), CallType.Let, 25)
            CallByName(bkTmp.Rows(16), StringTable.GetString(12486), CallType.Let, 25)
            bkTmp.Range(StringTable.GetString(105430)).Interior.ColorIndex = 8
            ' ActiveWindow now shows the new workbook, so this turns off frozen panes for that
            ' window.
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = False
            ' Setting the locals to Nothing only drops these references. The workbook itself stays
            ' open in Excel.
            bkTmp = Nothing
            ' Redraw is turned back on only after all writes and formats are done, so the user
            ' sees the finished sheet at once.
            App_.ScreenUpdating = True
            App_ = Nothing
        Catch ex As Exception
            ' ReportError is called with no arguments, so ex is not passed on, and the exception
            ' is not rethrown to the caller.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
