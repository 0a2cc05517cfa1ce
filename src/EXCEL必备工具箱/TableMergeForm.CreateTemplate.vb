Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Partial Public Class TableMergeForm
    Inherits Form

    ''' <summary>
    ''' Builds a new three-sheet workbook, fills label and sample cells on each sheet, formats them,
    ''' and shows a message when done. Any exception ends the work at that point.
    ''' </summary>
    Private Sub CreateTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim FDownFileList As Excel._Worksheet
        Dim FSendsList As Excel._Worksheet
        Dim FReceivedFiles As Excel._Worksheet

        Try

            ' Turns off repainting during the many single-cell writes below. It is turned back on
            ' just before the message box, or when an exception ends the work.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            Dim FWBook As Excel.Workbook = ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add
            Dim FWS As Excel._Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet

            ' Keeps Excel from raising confirmation dialogs while sheets are removed and renamed.
            ' It is switched back on once the sheet count and names are settled.
            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False

            ' A new workbook starts with as many sheets as the user's Excel setting gives, which
            ' can be more or fewer than three. Sheets are taken from the end so sheet 1 stays in
            ' place.
            Do While FWBook.Worksheets.Count > 3
                ' This call is late-bound: the member to invoke on the last sheet comes from a
                ' resource string.
                CallByName(FWBook.Worksheets(FWBook.Worksheets.Count), ResourceStrings.StringTable.GetString(38084), CallType.Method)
            Loop
            Do While FWBook.Worksheets.Count < 3
                ' Worksheets.Add with no arguments inserts before the active sheet. The new sheets
                ' are therefore not appended, which is why naming below goes by position only.
                FWBook.Worksheets.Add()
            Loop

            ' Naming waits until there are exactly three sheets so indexes 1 to 3 all exist. Excel
            ' rejects duplicate or invalid sheet names, so these three strings must differ.
            FWBook.Worksheets(1).Name = ResourceStrings.StringTable.GetString(247452)
            FWBook.Worksheets(2).Name = ResourceStrings.StringTable.GetString(247504)
            FWBook.Worksheets(3).Name = ResourceStrings.StringTable.GetString(247512)

            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True

            FDownFileList = FWBook.Worksheets(1)
            ' Cell addresses and texts both come from the string table. Several ids here are the
            ' same ones used for the sheet names, so the cells repeat those names, and editing
            ' that resource changes both.
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(247428)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(32484)).Value = ResourceStrings.StringTable.GetString(247440)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(10812)).Value = ResourceStrings.StringTable.GetString(247520)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(32508)).Value = ResourceStrings.StringTable.GetString(247530)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(32524)).Value = ResourceStrings.StringTable.GetString(247538)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(32546)).Value = ResourceStrings.StringTable.GetString(115854)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(32564)).Value = ResourceStrings.StringTable.GetString(247552)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(247504)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(11032)).Value = ResourceStrings.StringTable.GetString(247564)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17752)).Value = ResourceStrings.StringTable.GetString(247572)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17760)).Value = ResourceStrings.StringTable.GetString(247580)
            ' CDbl stores the cell as a number rather than text. A resource value that does not
            ' parse as a number in the current culture throws, and the steps after it are skipped.
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17768)).Value = CDbl(ResourceStrings.StringTable.GetString(247592))
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(247504)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17880)).Value = ResourceStrings.StringTable.GetString(247612)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17888)).Value = ResourceStrings.StringTable.GetString(247620)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17896)).Value = ResourceStrings.StringTable.GetString(247628)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17904)).Value = CDbl(ResourceStrings.StringTable.GetString(247636))
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(247504)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(247658)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17984)).Value = ResourceStrings.StringTable.GetString(45474)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(17992)).Value = ResourceStrings.StringTable.GetString(247666)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18000)).Value = CDbl(ResourceStrings.StringTable.GetString(247678))
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18160)).Value = ResourceStrings.StringTable.GetString(247512)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18168)).Value = ResourceStrings.StringTable.GetString(247564)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18176)).Value = ResourceStrings.StringTable.GetString(247572)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(22258)).Value = ResourceStrings.StringTable.GetString(247698)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(22266)).Value = ResourceStrings.StringTable.GetString(247710)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18248)).Value = ResourceStrings.StringTable.GetString(247512)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18256)).Value = ResourceStrings.StringTable.GetString(247612)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18264)).Value = ResourceStrings.StringTable.GetString(247620)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18272)).Value = ResourceStrings.StringTable.GetString(247726)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(22286)).Value = ResourceStrings.StringTable.GetString(247734)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18344)).Value = ResourceStrings.StringTable.GetString(247512)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(18352)).Value = ResourceStrings.StringTable.GetString(247750)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(32730)).Value = ResourceStrings.StringTable.GetString(247760)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(22294)).Value = ResourceStrings.StringTable.GetString(247768)
            FDownFileList.Range(ResourceStrings.StringTable.GetString(22308)).Value = ResourceStrings.StringTable.GetString(247780)
            ' Writes the workbook's current name, which is the default name of an unsaved workbook
            ' at this point.
            FDownFileList.Range(ResourceStrings.StringTable.GetString(247796)).Value = FWBook.Name
            FDownFileList.Rows.RowHeight = 22
            FDownFileList.Range(ResourceStrings.StringTable.GetString(247822)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            ' AutoFit runs after all values are written so widths match the content. The other two
            ' sheets use a fixed width instead.
            FDownFileList.Columns.AutoFit()
            FDownFileList.Rows(1).HorizontalAlignment = Excel.Constants.xlCenter
            FDownFileList.Rows(1).font.bold = True
            ' DisplayGridlines belongs to the window and applies to whichever sheet is active.
            ' Each sheet must therefore be activated before gridlines are turned off for it.
            FDownFileList.Activate()
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            FDownFileList = Nothing

            FSendsList = FWBook.Worksheets(2)
            ' Sheets 2 and 3 reuse many label ids from sheet 1 at other cells. Row 1 holds a title
            ' and row 2 the column headings, so both rows are bold and only row 2 is centred.
            FSendsList.Range(ResourceStrings.StringTable.GetString(32484)).Value = ResourceStrings.StringTable.GetString(247836)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17668)).Value = ResourceStrings.StringTable.GetString(247520)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(247530)
            FSendsList.Range(ResourceStrings.StringTable.GetString(11032)).Value = ResourceStrings.StringTable.GetString(247538)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17752)).Value = ResourceStrings.StringTable.GetString(115854)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(247564)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(247572)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17880)).Value = ResourceStrings.StringTable.GetString(247580)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17888)).Value = CDbl(ResourceStrings.StringTable.GetString(247860))
            FSendsList.Range(ResourceStrings.StringTable.GetString(17960)).Value = ResourceStrings.StringTable.GetString(247612)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(247620)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(247628)
            FSendsList.Range(ResourceStrings.StringTable.GetString(17984)).Value = CDbl(ResourceStrings.StringTable.GetString(247636))
            FSendsList.Range(ResourceStrings.StringTable.GetString(18056)).Value = ResourceStrings.StringTable.GetString(247658)
            FSendsList.Range(ResourceStrings.StringTable.GetString(18064)).Value = ResourceStrings.StringTable.GetString(45474)
            FSendsList.Range(ResourceStrings.StringTable.GetString(18072)).Value = ResourceStrings.StringTable.GetString(247666)
            FSendsList.Range(ResourceStrings.StringTable.GetString(18080)).Value = CDbl(ResourceStrings.StringTable.GetString(247678))
            FSendsList.Rows.RowHeight = 22
            ' Sheets 2 and 3 share the same bordered-range id, so their bordered areas stay
            ' identical.
            FSendsList.Range(ResourceStrings.StringTable.GetString(247882)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            FSendsList.Columns.ColumnWidth = 12
            FSendsList.Rows(2).HorizontalAlignment = Excel.Constants.xlCenter
            FSendsList.Rows(1).font.bold = True
            FSendsList.Rows(2).font.bold = True
            FSendsList.Activate()
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            FSendsList = Nothing

            FReceivedFiles = FWBook.Worksheets(3)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(32484)).Value = ResourceStrings.StringTable.GetString(247896)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17668)).Value = ResourceStrings.StringTable.GetString(247520)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(247530)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(11032)).Value = ResourceStrings.StringTable.GetString(247538)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17752)).Value = ResourceStrings.StringTable.GetString(247552)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(247564)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(247572)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17880)).Value = ResourceStrings.StringTable.GetString(247698)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17888)).Value = ResourceStrings.StringTable.GetString(247710)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17960)).Value = ResourceStrings.StringTable.GetString(247612)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(247620)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(247726)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(17984)).Value = ResourceStrings.StringTable.GetString(247734)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(18056)).Value = ResourceStrings.StringTable.GetString(247750)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(18064)).Value = ResourceStrings.StringTable.GetString(247760)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(18072)).Value = ResourceStrings.StringTable.GetString(247768)
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(18080)).Value = ResourceStrings.StringTable.GetString(247780)
            FReceivedFiles.Rows.RowHeight = 22
            FReceivedFiles.Range(ResourceStrings.StringTable.GetString(247882)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            FReceivedFiles.Columns.ColumnWidth = 12
            FReceivedFiles.Rows(2).HorizontalAlignment = Excel.Constants.xlCenter
            FReceivedFiles.Rows(1).font.bold = True
            FReceivedFiles.Rows(2).font.bold = True
            FReceivedFiles.Activate()
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            FReceivedFiles = Nothing

            ' The last Activate left sheet 3 in front, so sheet 1 is selected to show first.
            FWBook.Worksheets(1).Select()
            ' Repainting is restored before the modal message so the finished workbook is visible
            ' behind it.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            MsgBox(ResourceStrings.StringTable.GetString(247920), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))

        Catch ex As Exception
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
        End Try
    End Sub


End Class
End Namespace
