' On a confirmed link click, creates a new workbook and builds a worked example on its active
' sheet. It writes labels, numbers and formulas to cells whose addresses come from the string
' table and BoxIndex, then formats the sheet with merging, borders, bold text, fixed row height
' and centring. Screen updating is turned off before the writes and turned back on after the
' formatting. Some cells receive 100 first and are given their final formulas only after the
' format copy.
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits Form

    Private Sub ApplyWorksheetFormatting(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            ' Choosing No ends the method before any workbook is created. Any other answer goes on
            ' to build the sheet.
            If MsgBox(BoxIndex(645382), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then Exit Sub
            ExcelHost.AddinGlobals.ExcelApp.Workbooks.Add()
            ExcelHost.AddinGlobals.ExcelApp.ScreenUpdating = False
            ' Right after Workbooks.Add, the active sheet is the first sheet of the new workbook,
            ' so every later write goes to that sheet.
            Dim Sheet3 As Worksheet : Sheet3 = ExcelHost.AddinGlobals.ExcelApp.ActiveSheet

            Sheet3.Range(BoxIndex(17648)).Value = ResourceStrings.StringTable.GetString(645552)
            Sheet3.Range(BoxIndex(17668)).Value = ResourceStrings.StringTable.GetString(645602)
            Sheet3.Range(BoxIndex(17760)).Value = ResourceStrings.StringTable.GetString(645622)
            Sheet3.Range(ResourceStrings.StringTable.GetString(17864)).Value = 100
            Sheet3.Range(BoxIndex(17872)).Value = BoxIndex(645652)
            Sheet3.Range(ResourceStrings.StringTable.GetString(17880)).Formula = BoxIndex(645666)
            Sheet3.Range(ResourceStrings.StringTable.GetString(17896)).Value = 100
            Sheet3.Range(ResourceStrings.StringTable.GetString(17904)).Value = BoxIndex(645676)
            ' This cell and the cells set at 29 and 35 hold 100 until 56 to 58 write formulas from
            ' the string table to the same addresses.
            Sheet3.Range(ResourceStrings.StringTable.GetString(22216)).Formula = 100

            Sheet3.Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(645690)
            Sheet3.Range(ResourceStrings.StringTable.GetString(17976)).Formula = BoxIndex(645704)
            Sheet3.Range(ResourceStrings.StringTable.GetString(17992)).Value = 100
            Sheet3.Range(BoxIndex(18000)).Value = ResourceStrings.StringTable.GetString(645714)
            Sheet3.Range(ResourceStrings.StringTable.GetString(22230)).Formula = 100

            Sheet3.Range(BoxIndex(18064)).Value = ResourceStrings.StringTable.GetString(645728)
            Sheet3.Range(BoxIndex(18072)).Formula = ResourceStrings.StringTable.GetString(645742)
            Sheet3.Range(BoxIndex(18088)).Value = 100
            Sheet3.Range(ResourceStrings.StringTable.GetString(18096)).Value = ResourceStrings.StringTable.GetString(645752)
            Sheet3.Range(ResourceStrings.StringTable.GetString(22244)).Formula = 100

            Sheet3.Range(ResourceStrings.StringTable.GetString(18160)).Value = BoxIndex(645766)
            Sheet3.Range(ResourceStrings.StringTable.GetString(18168)).Formula = ResourceStrings.StringTable.GetString(645788)
            Sheet3.Range(BoxIndex(18184)).Value = ResourceStrings.StringTable.GetString(645814)
            Sheet3.Range(ResourceStrings.StringTable.GetString(22266)).Formula = BoxIndex(645836)
            Sheet3.Range(ResourceStrings.StringTable.GetString(18192)).Value = BoxIndex(645862)
            Sheet3.Range(ResourceStrings.StringTable.GetString(18272)).Value = BoxIndex(645918)
            Sheet3.Range(BoxIndex(22294)).Value = ResourceStrings.StringTable.GetString(646010)

            ' Alerts are off so that Merge does not stop to ask about discarding values when the
            ' merged range holds more than one value. They are turned back on at 54, after the
            ' paste.
            ExcelHost.AddinGlobals.ExcelApp.DisplayAlerts = False
            Sheet3.Rows.RowHeight = 30
            ' Sets a property, named by the string table entry, to 13 on columns 2 and 6 through
            ' late binding.
            CallByName(Sheet3.Columns(2), ResourceStrings.StringTable.GetString(12460), CallType.Let, 13)
            CallByName(Sheet3.Columns(6), ResourceStrings.StringTable.GetString(12460), CallType.Let, 13)

            Sheet3.Range(BoxIndex(646136)).Merge()
            ' Copies the merged range and pastes only its formats onto the second range. That
            ' gives the second range the same layout without overwriting the values already
            ' written there.
            Sheet3.Range(ResourceStrings.StringTable.GetString(646136)).Copy()
            Sheet3.Range(ResourceStrings.StringTable.GetString(646150)).PasteSpecial(XlPasteType.xlPasteFormats, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            ' Clears copy mode so the copied range is no longer marked and a later paste cannot
            ' reuse it.
            ExcelHost.AddinGlobals.ExcelApp.CutCopyMode = False
            ExcelHost.AddinGlobals.ExcelApp.DisplayAlerts = True

            Sheet3.Range(ResourceStrings.StringTable.GetString(22216)).Formula = ResourceStrings.StringTable.GetString(646164)
            Sheet3.Range(BoxIndex(22230)).Formula = ResourceStrings.StringTable.GetString(646174)
            Sheet3.Range(BoxIndex(22244)).Formula = ResourceStrings.StringTable.GetString(646184)

            Sheet3.Range(ResourceStrings.StringTable.GetString(646136)).Borders.LineStyle = XlLineStyle.xlContinuous
            Sheet3.Range(ResourceStrings.StringTable.GetString(646150)).Borders.LineStyle = XlLineStyle.xlContinuous
            Sheet3.Range(ResourceStrings.StringTable.GetString(646194)).Font.Bold = True
            ' Gets a property object from cell H6 (row 6, column 8) and sets one of its properties
            ' to -16776961, both by name through late binding.
            CallByName(CallByName(Sheet3.Cells(6, 8), BoxIndex(45356), CallType.Get), ResourceStrings.StringTable.GetString(107626), CallType.Let, -16776961)

            ' The active window at this point belongs to the new workbook, so only that window
            ' loses its gridlines.
            ExcelHost.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            Sheet3.Range(BoxIndex(646250)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
            ExcelHost.AddinGlobals.ExcelApp.ScreenUpdating = True
            ' Releases this method's reference to the worksheet. The workbook stays open in Excel.
            Sheet3 = Nothing

        Catch ex As Exception
        End Try

    End Sub
End Class
End Namespace
