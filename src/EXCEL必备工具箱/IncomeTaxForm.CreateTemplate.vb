Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class IncomeTaxForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Click handler that builds the template in a new workbook; neither argument is read.
        ''' Every step below relies on that new workbook being the active one.
        ''' </summary>
        Private Sub CreateFormattedTemplate(ByVal a As Object, ByVal b As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                ' Workbooks.Add makes the new workbook active, so ActiveSheet on the next line is
                ' its first sheet. Reading ActiveSheet before this call would write into whatever
                ' workbook was active before.
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                Dim ws As Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                ' This is switched off only after the sheet is obtained. The many single-cell
                ' writes below then run without a repaint after each one.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                With ws
                    ' Each address is a cell or range reference in A1 style. Some values are text
                    ' and some are numbers from ToBoxedInt. Cells that fall inside a range merged
                    ' further down keep only the upper-left value after the merge.
                    .Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(418790)
                    .Range(ToBoxedInt(17668)).Value = ResourceStrings.StringTable.GetString(32492)
                    .Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(419718)
                    .Range(ResourceStrings.StringTable.GetString(17768)).Value = ResourceStrings.StringTable.GetString(419772)
                    .Range(ResourceStrings.StringTable.GetString(419804)).Value = ToBoxedInt(419812)
                    .Range(ToBoxedInt(17872)).Value = ToBoxedInt(419858)
                    .Range(ResourceStrings.StringTable.GetString(17880)).Value = ResourceStrings.StringTable.GetString(419878)
                    .Range(ToBoxedInt(17896)).Value = ToBoxedInt(78892)
                    .Range(ResourceStrings.StringTable.GetString(17904)).Value = ToBoxedInt(419890)
                    .Range(ToBoxedInt(22216)).Value = ResourceStrings.StringTable.GetString(419902)
                    .Range(ResourceStrings.StringTable.GetString(142324)).Value = ResourceStrings.StringTable.GetString(78892)
                    .Range(ToBoxedInt(17976)).Value = ToBoxedInt(419924)
                    .Range(ResourceStrings.StringTable.GetString(17984)).Value = ResourceStrings.StringTable.GetString(419966)
                    .Range(ToBoxedInt(22230)).Value = ToBoxedInt(419978)
                    .Range(ResourceStrings.StringTable.GetString(18008)).Value = ResourceStrings.StringTable.GetString(419996)
                    .Range(ResourceStrings.StringTable.GetString(18016)).Value = ResourceStrings.StringTable.GetString(420014)
                    .Range(ToBoxedInt(18024)).Value = ToBoxedInt(420028)
                    .Range(ToBoxedInt(78234)).Value = ToBoxedInt(420052)
                    .Range(ResourceStrings.StringTable.GetString(18032)).Value = ToBoxedInt(420074)
                    .Range(ResourceStrings.StringTable.GetString(18040)).Value = ToBoxedInt(420094)
                    .Range(ResourceStrings.StringTable.GetString(18048)).Value = ResourceStrings.StringTable.GetString(420114)
                    .Range(ResourceStrings.StringTable.GetString(78294)).Value = ToBoxedInt(420138)
                    .Range(ResourceStrings.StringTable.GetString(78316)).Value = ResourceStrings.StringTable.GetString(80134)
                    .Range(ToBoxedInt(78336)).Value = ToBoxedInt(420158)
                    .Range(ResourceStrings.StringTable.GetString(135090)).Value = ResourceStrings.StringTable.GetString(420170)
                    .Range(ResourceStrings.StringTable.GetString(202096)).Value = ToBoxedInt(420196)
                    .Range(ToBoxedInt(18056)).Value = ToBoxedInt(47544)
                    ' These literal numbers are sample inputs that the formulas below refer to.
                    .Range(ToBoxedInt(18064)).Value = 150000
                    .Range(ResourceStrings.StringTable.GetString(18072)).Value = 300
                    ' Formula, not Value, so the text is parsed as a formula in A1 notation.
                    ' Function names must be the English ones, whatever the Excel UI language.
                    .Range(ResourceStrings.StringTable.GetString(18080)).Formula = ResourceStrings.StringTable.GetString(420228)
                    .Range(ResourceStrings.StringTable.GetString(18088)).Formula = ResourceStrings.StringTable.GetString(420244)
                    .Range(ResourceStrings.StringTable.GetString(18096)).Value = 60000
                    .Range(ToBoxedInt(22244)).Value = 2000
                    .Range(ToBoxedInt(18104)).Value = 500
                    .Range(ResourceStrings.StringTable.GetString(18112)).Value = 100
                    .Range(ToBoxedInt(18120)).Value = 1500
                    .Range(ResourceStrings.StringTable.GetString(78454)).Value = 500
                    .Range(ToBoxedInt(18128)).Value = 1000
                    .Range(ResourceStrings.StringTable.GetString(18136)).Value = 1000
                    .Range(ToBoxedInt(18144)).Value = 1100
                    .Range(ResourceStrings.StringTable.GetString(136822)).Formula = ResourceStrings.StringTable.GetString(420260)
                    .Range(ResourceStrings.StringTable.GetString(205546)).Formula = ToBoxedInt(420286)
                    .Range(ResourceStrings.StringTable.GetString(135046)).Value = 1000
                    .Range(ResourceStrings.StringTable.GetString(141618)).Formula = ResourceStrings.StringTable.GetString(420302)
                    .Range(ResourceStrings.StringTable.GetString(420334)).Formula = ResourceStrings.StringTable.GetString(420342)
                    .Range(ToBoxedInt(18152)).Value = ResourceStrings.StringTable.GetString(47762)
                    .Range(ToBoxedInt(18160)).Value = 60000
                    .Range(ResourceStrings.StringTable.GetString(22258)).Formula = ResourceStrings.StringTable.GetString(420358)
                    .Range(ResourceStrings.StringTable.GetString(18184)).Value = 60000
                    .Range(ToBoxedInt(22266)).Value = 1000
                    .Range(ResourceStrings.StringTable.GetString(18192)).Value = 200
                    .Range(ResourceStrings.StringTable.GetString(18200)).Value = 50
                    .Range(ResourceStrings.StringTable.GetString(18208)).Value = 200
                    .Range(ResourceStrings.StringTable.GetString(18216)).Value = 1000
                    .Range(ToBoxedInt(78624)).Value = 800
                    .Range(ToBoxedInt(263324)).Formula = ResourceStrings.StringTable.GetString(420374)
                    .Range(ResourceStrings.StringTable.GetString(263332)).Formula = ToBoxedInt(420400)
                    .Range(ToBoxedInt(202136)).Value = 20000
                    .Range(ResourceStrings.StringTable.GetString(420416)).Formula = ResourceStrings.StringTable.GetString(420424)
                    .Range(ToBoxedInt(420456)).Formula = ToBoxedInt(420464)
                    .Range(ResourceStrings.StringTable.GetString(135134)).Value = ResourceStrings.StringTable.GetString(420480)
                    .Cells.Font.Size = 11
                    .Rows.RowHeight = 30
                    .Range(ResourceStrings.StringTable.GetString(420500)).Borders.LineStyle = XlLineStyle.xlContinuous
                    ' Columns(n) comes back as Object through the interop default member. The
                    ' property is therefore set late-bound, by the name from the string table, on
                    ' columns 1 to 21 in turn.
                    CallByName(.Columns(1), CStr(ToBoxedInt(12460)), CallType.Let, 8)
                    CallByName(.Columns(2), ResourceStrings.StringTable.GetString(12460), CallType.Let, 11)
                    CallByName(.Columns(3), ResourceStrings.StringTable.GetString(12460), CallType.Let, 15)
                    CallByName(.Columns(4), CStr(ToBoxedInt(12460)), CallType.Let, 9)
                    CallByName(.Columns(5), ResourceStrings.StringTable.GetString(12460), CallType.Let, 12)
                    CallByName(.Columns(6), CStr(ToBoxedInt(12460)), CallType.Let, 10)
                    CallByName(.Columns(7), ResourceStrings.StringTable.GetString(12460), CallType.Let, 9)
                    CallByName(.Columns(8), ResourceStrings.StringTable.GetString(12460), CallType.Let, 7)
                    CallByName(.Columns(9), ResourceStrings.StringTable.GetString(12460), CallType.Let, 7)
                    CallByName(.Columns(10), ResourceStrings.StringTable.GetString(12460), CallType.Let, 9)
                    CallByName(.Columns(11), ResourceStrings.StringTable.GetString(12460), CallType.Let, 8)
                    CallByName(.Columns(12), ResourceStrings.StringTable.GetString(12460), CallType.Let, 8)
                    CallByName(.Columns(13), CStr(ToBoxedInt(12460)), CallType.Let, 9)
                    CallByName(.Columns(14), ResourceStrings.StringTable.GetString(12460), CallType.Let, 9)
                    CallByName(.Columns(15), ResourceStrings.StringTable.GetString(12460), CallType.Let, 8)
                    CallByName(.Columns(16), ResourceStrings.StringTable.GetString(12460), CallType.Let, 14)
                    CallByName(.Columns(17), CStr(ToBoxedInt(12460)), CallType.Let, 11)
                    CallByName(.Columns(18), CStr(ToBoxedInt(12460)), CallType.Let, 9)
                    CallByName(.Columns(19), ResourceStrings.StringTable.GetString(12460), CallType.Let, 11)
                    CallByName(.Columns(20), CStr(ToBoxedInt(12460)), CallType.Let, 11)
                    CallByName(.Columns(21), CStr(ToBoxedInt(12460)), CallType.Let, 11)
                    ' Excel keeps only the upper-left value of a merged range. These merges must
                    ' stay after the value writes and must not cover any other cell that holds a
                    ' needed value.
                    .Range(ResourceStrings.StringTable.GetString(420514)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(420528)).Merge()
                    .Range(ToBoxedInt(420542)).Merge()
                    .Range(ToBoxedInt(420556)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(420570)).Merge()
                    .Range(ToBoxedInt(389314)).Merge()
                    .Range(ToBoxedInt(206152)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(420584)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(420598)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(420612)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(420626)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(420640)).Merge()
                    ' This applies to the whole sheet, merged areas included. Cells that wrap can
                    ' grow in height only where a row height is not fixed.
                    .Cells.HorizontalAlignment = XlHAlign.xlHAlignCenter
                    .Cells.WrapText = True
                    CallByName(.Rows(ResourceStrings.StringTable.GetString(420654)), ResourceStrings.StringTable.GetString(12486), CallType.Let, 50)
                    ' ColorIndex is an index into the workbook's colour palette, so the fill shown
                    ' follows that palette.
                    .Range(ResourceStrings.StringTable.GetString(420664)).Interior.ColorIndex = 19
                    .Range(ResourceStrings.StringTable.GetString(420678)).Interior.ColorIndex = 19
                    .Range(ResourceStrings.StringTable.GetString(420692)).Interior.ColorIndex = 19
                End With
                ' ActiveWindow is the new workbook's window only while that workbook is still
                ' active.
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
                ' With one column and four rows before the split, freezing keeps column A and rows
                ' 1 to 4 in view while scrolling. The split must be set before FreezePanes,
                ' because freezing uses the current split position.
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.SplitColumn = 1
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 4
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = True
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                MethodCaller.Bind(Me, MethodCaller.Close)
            Catch ex As Exception
                ' An exception from any step above lands here, with the workbook already added and
                ' filled up to the failing line.
                InvokeStartup()
            End Try

        End Sub
    End Class
End Namespace
