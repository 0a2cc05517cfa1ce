Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class StatementPresetForm
        Inherits Form

        ''' <summary>
        ''' Builds a new workbook with three sample sheets, placed left to right in the order they
        ''' are built. Any failure at any step goes to ReportError, and the workbook stays as far as
        ''' it had been built.
        ''' </summary>
        Private Sub BuildWorkbook_Click(sender As Object, e As EventArgs) Handles Button7.Click
            Dim sh As Excel.Worksheet, wk2 As Excel.Worksheet, wk3 As Excel.Worksheet
            Try
                ' Turned off so the many single-cell writes below do not each redraw the window.
                ' It is turned back on only as the last step of the Try block.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                ' Right after Workbooks.Add, the active sheet is the first sheet of the new
                ' workbook, so all writes until the next Sheets.Add go there.
                sh = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                ' This runs before any cell on the sheet is written, so the assignments that
                ' follow overwrite anything it put in the same cells.
                _dataStore.ZHQSL(sh)
                With sh
                    ' The address and string pairs from here down recur on all three sheets at
                    ' different addresses: 118258, 118274, a number, 118286, and then label groups
                    ' ending in 116188. If the block is moved on one sheet, the bold and
                    ' left-align targets at the end of that sheet must move with it.
                    .Range(ResourceStrings.StringTable.GetString(18584)).Value = ResourceStrings.StringTable.GetString(118258)
                    .Range(ResourceStrings.StringTable.GetString(32830)).Value = ResourceStrings.StringTable.GetString(118274)
                    ' Each sheet's copy of the block holds its own number here: 5 on this sheet, 8
                    ' on the second, 3 on the third. On the second and third sheets it equals the
                    ' row index that gets centered and styled later.
                    .Range(ResourceStrings.StringTable.GetString(17684)).Value = 5
                    .Range(ResourceStrings.StringTable.GetString(32880)).Value = ResourceStrings.StringTable.GetString(118286)
                    .Range(ResourceStrings.StringTable.GetString(32890)).Value = ResourceStrings.StringTable.GetString(22204)
                    .Range(ResourceStrings.StringTable.GetString(32910)).Value = ResourceStrings.StringTable.GetString(116188)
                    .Range(ResourceStrings.StringTable.GetString(32920)).Value = ResourceStrings.StringTable.GetString(115854)
                    .Range(ResourceStrings.StringTable.GetString(32942)).Value = ResourceStrings.StringTable.GetString(118302)
                    .Range(ResourceStrings.StringTable.GetString(32952)).Value = ResourceStrings.StringTable.GetString(22280)
                    .Range(ResourceStrings.StringTable.GetString(32972)).Value = ResourceStrings.StringTable.GetString(116188)
                    .Range(ResourceStrings.StringTable.GetString(32982)).Value = ResourceStrings.StringTable.GetString(115792)
                    .Range(ResourceStrings.StringTable.GetString(33000)).Value = ResourceStrings.StringTable.GetString(116600)
                    ' This cell gets the same string used as this sheet's name below. The left
                    ' alignment that follows targets this same address.
                    .Range(ResourceStrings.StringTable.GetString(33010)).Value = ResourceStrings.StringTable.GetString(116462)
                    .Range(ResourceStrings.StringTable.GetString(33050)).Value = ResourceStrings.StringTable.GetString(118318)
                    .Range(ResourceStrings.StringTable.GetString(33060)).Value = ResourceStrings.StringTable.GetString(64248)
                    .Range(ResourceStrings.StringTable.GetString(33078)).Value = ResourceStrings.StringTable.GetString(116188)
                    .Range(ResourceStrings.StringTable.GetString(33088)).Value = ResourceStrings.StringTable.GetString(115738)
                    .Range(ResourceStrings.StringTable.GetString(33106)).Value = ResourceStrings.StringTable.GetString(118338)
                    .Range(ResourceStrings.StringTable.GetString(33116)).Value = ResourceStrings.StringTable.GetString(22302)
                    .Range(ResourceStrings.StringTable.GetString(33134)).Value = ResourceStrings.StringTable.GetString(116188)
                    .Range(ResourceStrings.StringTable.GetString(33144)).Value = ResourceStrings.StringTable.GetString(116036)
                    ' Targets the cell holding this sheet's own name, written a few lines above.
                    .Range(ResourceStrings.StringTable.GetString(33010)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlLeft
                    ' Targets the cell holding 118258, the first cell of the repeated block. The
                    ' other sheets bold their copy of that cell in the same way.
                    .Range(ResourceStrings.StringTable.GetString(18584)).Font.Bold = True
                    ' Excel rejects a sheet name that is already used in the workbook, longer than
                    ' 31 characters, or made of forbidden characters. It raises an error that ends
                    ' in the catch with the rest of the workbook unbuilt.
                    .Name = ResourceStrings.StringTable.GetString(116462)
                End With

                ' The second argument is After. Passing the sheet just built puts the new sheet to
                ' its right, and reassigning sh keeps the next Add anchored on the newest sheet.
                sh = ExcelExport.AddinGlobals.ExcelApp.Sheets.Add(, sh)
                wk2 = sh
                wk2.Name = ResourceStrings.StringTable.GetString(116488)
                wk2.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(118358)
                wk2.Range(ResourceStrings.StringTable.GetString(32484)).Value = ResourceStrings.StringTable.GetString(118424)
                wk2.Range(ResourceStrings.StringTable.GetString(17668)).Value = ResourceStrings.StringTable.GetString(118448)
                wk2.Range(ResourceStrings.StringTable.GetString(17676)).Value = 20
                wk2.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(118490)
                wk2.Range(ResourceStrings.StringTable.GetString(17872)).Value = 17
                wk2.Range(ResourceStrings.StringTable.GetString(17960)).Value = ResourceStrings.StringTable.GetString(118582)
                ' These are plain numbers, not formulas, so they do not follow any edit to the
                ' cells around them.
                wk2.Range(ResourceStrings.StringTable.GetString(17968)).Value = 196763.71
                wk2.Range(ResourceStrings.StringTable.GetString(18056)).Value = ResourceStrings.StringTable.GetString(118666)
                wk2.Range(ResourceStrings.StringTable.GetString(18064)).Value = 3
                wk2.Range(ResourceStrings.StringTable.GetString(18152)).Value = ResourceStrings.StringTable.GetString(118760)
                wk2.Range(ResourceStrings.StringTable.GetString(18160)).Value = 300060.22
                wk2.Range(ResourceStrings.StringTable.GetString(18240)).Value = ResourceStrings.StringTable.GetString(118846)
                wk2.Range(ResourceStrings.StringTable.GetString(18248)).Value = ResourceStrings.StringTable.GetString(118890)
                wk2.Range(ResourceStrings.StringTable.GetString(18336)).Value = ResourceStrings.StringTable.GetString(118928)
                wk2.Range(ResourceStrings.StringTable.GetString(18344)).Value = ResourceStrings.StringTable.GetString(118980)
                wk2.Range(ResourceStrings.StringTable.GetString(18352)).Value = ResourceStrings.StringTable.GetString(119026)
                wk2.Range(ResourceStrings.StringTable.GetString(32730)).Value = ResourceStrings.StringTable.GetString(119124)
                wk2.Range(ResourceStrings.StringTable.GetString(22294)).Value = ResourceStrings.StringTable.GetString(119186)
                wk2.Range(ResourceStrings.StringTable.GetString(18360)).Value = ResourceStrings.StringTable.GetString(119242)
                wk2.Range(ResourceStrings.StringTable.GetString(22308)).Value = ResourceStrings.StringTable.GetString(119288)
                wk2.Range(ResourceStrings.StringTable.GetString(18368)).Value = ResourceStrings.StringTable.GetString(119400)
                wk2.Range(ResourceStrings.StringTable.GetString(18376)).Value = ResourceStrings.StringTable.GetString(119474)
                wk2.Range(ResourceStrings.StringTable.GetString(18384)).Value = ResourceStrings.StringTable.GetString(119540)
                wk2.Range(ResourceStrings.StringTable.GetString(78804)).Value = ResourceStrings.StringTable.GetString(115884)
                wk2.Range(ResourceStrings.StringTable.GetString(18392)).Value = ResourceStrings.StringTable.GetString(119586)
                wk2.Range(ResourceStrings.StringTable.GetString(18400)).Value = ResourceStrings.StringTable.GetString(119638)
                wk2.Range(ResourceStrings.StringTable.GetString(18408)).Value = ResourceStrings.StringTable.GetString(115662)
                wk2.Range(ResourceStrings.StringTable.GetString(78860)).Value = ResourceStrings.StringTable.GetString(119686)
                wk2.Range(ResourceStrings.StringTable.GetString(18416)).Value = ResourceStrings.StringTable.GetString(119758)
                wk2.Range(ResourceStrings.StringTable.GetString(18424)).Value = ResourceStrings.StringTable.GetString(119766)
                wk2.Range(ResourceStrings.StringTable.GetString(18456)).Value = ResourceStrings.StringTable.GetString(119778)
                wk2.Range(ResourceStrings.StringTable.GetString(18472)).Value = ResourceStrings.StringTable.GetString(119790)
                wk2.Range(ResourceStrings.StringTable.GetString(79134)).Value = ResourceStrings.StringTable.GetString(119802)
                wk2.Range(ResourceStrings.StringTable.GetString(18480)).Value = ResourceStrings.StringTable.GetString(119824)
                wk2.Range(ResourceStrings.StringTable.GetString(18488)).Value = ResourceStrings.StringTable.GetString(119846)
                ' The amount and balance pairs from here down form a running balance. Each balance
                ' is the previous balance plus its amount. For example, 202846.27 + (-3060) =
                ' 199786.27, then + (-1999) = 197787.27, then + (-30) = 197757.27. Changing one
                ' amount means changing every later balance by hand.
                wk2.Range(ResourceStrings.StringTable.GetString(18496)).Value = 200000
                wk2.Range(ResourceStrings.StringTable.GetString(119858)).Value = 202846.27
                wk2.Range(ResourceStrings.StringTable.GetString(18504)).Value = ResourceStrings.StringTable.GetString(119866)
                wk2.Range(ResourceStrings.StringTable.GetString(32772)).Value = ResourceStrings.StringTable.GetString(119874)
                wk2.Range(ResourceStrings.StringTable.GetString(18524)).Value = ResourceStrings.StringTable.GetString(119778)
                wk2.Range(ResourceStrings.StringTable.GetString(18544)).Value = ResourceStrings.StringTable.GetString(47544)
                wk2.Range(ResourceStrings.StringTable.GetString(103724)).Value = ResourceStrings.StringTable.GetString(119802)
                wk2.Range(ResourceStrings.StringTable.GetString(18554)).Value = ResourceStrings.StringTable.GetString(119886)
                wk2.Range(ResourceStrings.StringTable.GetString(18564)).Value = ResourceStrings.StringTable.GetString(119846)
                wk2.Range(ResourceStrings.StringTable.GetString(18574)).Value = -3060
                wk2.Range(ResourceStrings.StringTable.GetString(119908)).Value = 199786.27
                wk2.Range(ResourceStrings.StringTable.GetString(18584)).Value = ResourceStrings.StringTable.GetString(119866)
                wk2.Range(ResourceStrings.StringTable.GetString(18594)).Value = ResourceStrings.StringTable.GetString(119874)
                wk2.Range(ResourceStrings.StringTable.GetString(18604)).Value = ResourceStrings.StringTable.GetString(119778)
                wk2.Range(ResourceStrings.StringTable.GetString(18624)).Value = ResourceStrings.StringTable.GetString(47762)
                wk2.Range(ResourceStrings.StringTable.GetString(103758)).Value = ResourceStrings.StringTable.GetString(119802)
                wk2.Range(ResourceStrings.StringTable.GetString(18634)).Value = ResourceStrings.StringTable.GetString(119918)
                wk2.Range(ResourceStrings.StringTable.GetString(18644)).Value = ResourceStrings.StringTable.GetString(119846)
                wk2.Range(ResourceStrings.StringTable.GetString(18654)).Value = -1999
                wk2.Range(ResourceStrings.StringTable.GetString(119940)).Value = 197787.27
                wk2.Range(ResourceStrings.StringTable.GetString(32830)).Value = ResourceStrings.StringTable.GetString(119866)
                wk2.Range(ResourceStrings.StringTable.GetString(17684)).Value = ResourceStrings.StringTable.GetString(119950)
                wk2.Range(ResourceStrings.StringTable.GetString(32870)).Value = ResourceStrings.StringTable.GetString(119962)
                wk2.Range(ResourceStrings.StringTable.GetString(18664)).Value = ResourceStrings.StringTable.GetString(119962)
                wk2.Range(ResourceStrings.StringTable.GetString(18684)).Value = ResourceStrings.StringTable.GetString(47780)
                wk2.Range(ResourceStrings.StringTable.GetString(103800)).Value = ResourceStrings.StringTable.GetString(119968)
                wk2.Range(ResourceStrings.StringTable.GetString(18694)).Value = ResourceStrings.StringTable.GetString(119990)
                wk2.Range(ResourceStrings.StringTable.GetString(18704)).Value = ResourceStrings.StringTable.GetString(119846)
                wk2.Range(ResourceStrings.StringTable.GetString(18714)).Value = -30
                wk2.Range(ResourceStrings.StringTable.GetString(120012)).Value = 197757.27
                wk2.Range(ResourceStrings.StringTable.GetString(32942)).Value = ResourceStrings.StringTable.GetString(118258)
                wk2.Range(ResourceStrings.StringTable.GetString(33000)).Value = ResourceStrings.StringTable.GetString(118274)
                ' This 8 equals the row passed to wk2.Rows(8) in the formatting steps below.
                wk2.Range(ResourceStrings.StringTable.GetString(33010)).Value = 8
                wk2.Range(ResourceStrings.StringTable.GetString(33050)).Value = ResourceStrings.StringTable.GetString(118286)
                wk2.Range(ResourceStrings.StringTable.GetString(33060)).Value = ResourceStrings.StringTable.GetString(38306)
                wk2.Range(ResourceStrings.StringTable.GetString(33078)).Value = ResourceStrings.StringTable.GetString(116188)
                wk2.Range(ResourceStrings.StringTable.GetString(33088)).Value = ResourceStrings.StringTable.GetString(115884)
                wk2.Range(ResourceStrings.StringTable.GetString(33106)).Value = ResourceStrings.StringTable.GetString(118302)
                wk2.Range(ResourceStrings.StringTable.GetString(33116)).Value = ResourceStrings.StringTable.GetString(56678)
                wk2.Range(ResourceStrings.StringTable.GetString(33134)).Value = ResourceStrings.StringTable.GetString(116188)
                wk2.Range(ResourceStrings.StringTable.GetString(33144)).Value = ResourceStrings.StringTable.GetString(115800)
                wk2.Range(ResourceStrings.StringTable.GetString(33164)).Value = ResourceStrings.StringTable.GetString(116600)
                ' This cell gets the same string as this sheet's name. It is the target of the
                ' left alignment at the end of this sheet.
                wk2.Range(ResourceStrings.StringTable.GetString(33174)).Value = ResourceStrings.StringTable.GetString(116488)
                wk2.Range(ResourceStrings.StringTable.GetString(33224)).Value = ResourceStrings.StringTable.GetString(120022)
                wk2.Range(ResourceStrings.StringTable.GetString(33234)).Value = ResourceStrings.StringTable.GetString(38604)
                wk2.Range(ResourceStrings.StringTable.GetString(33254)).Value = ResourceStrings.StringTable.GetString(116188)
                wk2.Range(ResourceStrings.StringTable.GetString(33264)).Value = ResourceStrings.StringTable.GetString(115662)
                ' Applies to every row and column of the sheet. It must come before the per-column
                ' and per-row settings, or it would overwrite them.
                wk2.Rows.RowHeight = 25
                wk2.Columns.ColumnWidth = 25
                ' CallByName sets the property late-bound, by a name read from the string table at
                ' run time. A name the target object does not have fails here, not at compile
                ' time, and the error lands in the catch. The third sheet uses the same property
                ' and value on its own column reference.
                CallByName(wk2.Columns(ResourceStrings.StringTable.GetString(120042)), ResourceStrings.StringTable.GetString(80872), CallType.Let, ResourceStrings.StringTable.GetString(78058))
                CallByName(wk2.Columns(ResourceStrings.StringTable.GetString(120052)), ResourceStrings.StringTable.GetString(79374), CallType.Let, True)
                CallByName(wk2.Rows(8), ResourceStrings.StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlCenter)
                ' This centers column 2 as a whole, including the rows of the repeated block below
                ' the table.
                CallByName(wk2.Columns(2), ResourceStrings.StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlCenter)
                ' The inner call gets a child object of row 8. The outer call sets one of that
                ' child's properties to True. The third sheet does the same for its row 3.
                CallByName(CallByName(wk2.Rows(8), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(45368), CallType.Let, True)
                wk2.Range(ResourceStrings.StringTable.GetString(32942)).Font.Bold = True
                ' This comes after the column-wide centering on purpose, so the sheet-name cell
                ' ends up left-aligned. Moving it earlier would let the centering win if the
                ' ranges overlap.
                wk2.Range(ResourceStrings.StringTable.GetString(33174)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlLeft
                ' This only drops this variable. sh still refers to the same sheet and is needed
                ' as the After anchor for the next Sheets.Add.
                wk2 = Nothing

                sh = ExcelExport.AddinGlobals.ExcelApp.Sheets.Add(, sh)
                wk3 = sh
                wk3.Name = ResourceStrings.StringTable.GetString(120062)
                wk3.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(120110)
                wk3.Range(ResourceStrings.StringTable.GetString(17668)).Value = ResourceStrings.StringTable.GetString(120126)
                wk3.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(115872)
                wk3.Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(115936)
                wk3.Range(ResourceStrings.StringTable.GetString(17880)).Value = ResourceStrings.StringTable.GetString(120148)
                wk3.Range(ResourceStrings.StringTable.GetString(17888)).Value = ResourceStrings.StringTable.GetString(116262)
                wk3.Range(ResourceStrings.StringTable.GetString(17896)).Value = ResourceStrings.StringTable.GetString(115650)
                wk3.Range(ResourceStrings.StringTable.GetString(17904)).Value = ResourceStrings.StringTable.GetString(120156)
                wk3.Range(ResourceStrings.StringTable.GetString(22216)).Value = ResourceStrings.StringTable.GetString(120168)
                wk3.Range(ResourceStrings.StringTable.GetString(17912)).Value = ResourceStrings.StringTable.GetString(120180)
                wk3.Range(ResourceStrings.StringTable.GetString(17920)).Value = ResourceStrings.StringTable.GetString(115792)
                wk3.Range(ResourceStrings.StringTable.GetString(17928)).Value = ResourceStrings.StringTable.GetString(120192)
                wk3.Range(ResourceStrings.StringTable.GetString(17960)).Value = ResourceStrings.StringTable.GetString(120206)
                wk3.Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(120232)
                wk3.Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(120252)
                wk3.Range(ResourceStrings.StringTable.GetString(17984)).Value = ResourceStrings.StringTable.GetString(115706)
                wk3.Range(ResourceStrings.StringTable.GetString(17992)).Value = ResourceStrings.StringTable.GetString(120262)
                wk3.Range(ResourceStrings.StringTable.GetString(18000)).Value = ResourceStrings.StringTable.GetString(120294)
                wk3.Range(ResourceStrings.StringTable.GetString(18016)).Value = ResourceStrings.StringTable.GetString(120326)
                wk3.Range(ResourceStrings.StringTable.GetString(18056)).Value = ResourceStrings.StringTable.GetString(120206)
                wk3.Range(ResourceStrings.StringTable.GetString(18064)).Value = ResourceStrings.StringTable.GetString(120342)
                wk3.Range(ResourceStrings.StringTable.GetString(18072)).Value = ResourceStrings.StringTable.GetString(120252)
                wk3.Range(ResourceStrings.StringTable.GetString(18080)).Value = ResourceStrings.StringTable.GetString(115706)
                wk3.Range(ResourceStrings.StringTable.GetString(18088)).Value = ResourceStrings.StringTable.GetString(120262)
                wk3.Range(ResourceStrings.StringTable.GetString(18096)).Value = ResourceStrings.StringTable.GetString(120362)
                wk3.Range(ResourceStrings.StringTable.GetString(18112)).Value = ResourceStrings.StringTable.GetString(120326)
                wk3.Range(ResourceStrings.StringTable.GetString(18152)).Value = ResourceStrings.StringTable.GetString(120394)
                wk3.Range(ResourceStrings.StringTable.GetString(18160)).Value = ResourceStrings.StringTable.GetString(120420)
                wk3.Range(ResourceStrings.StringTable.GetString(18168)).Value = ResourceStrings.StringTable.GetString(120252)
                wk3.Range(ResourceStrings.StringTable.GetString(18176)).Value = ResourceStrings.StringTable.GetString(116004)
                wk3.Range(ResourceStrings.StringTable.GetString(22258)).Value = ResourceStrings.StringTable.GetString(120440)
                wk3.Range(ResourceStrings.StringTable.GetString(18184)).Value = ResourceStrings.StringTable.GetString(120472)
                wk3.Range(ResourceStrings.StringTable.GetString(18200)).Value = ResourceStrings.StringTable.GetString(120488)
                wk3.Range(ResourceStrings.StringTable.GetString(18240)).Value = ResourceStrings.StringTable.GetString(120394)
                wk3.Range(ResourceStrings.StringTable.GetString(18248)).Value = ResourceStrings.StringTable.GetString(120500)
                wk3.Range(ResourceStrings.StringTable.GetString(18256)).Value = ResourceStrings.StringTable.GetString(120252)
                wk3.Range(ResourceStrings.StringTable.GetString(18264)).Value = ResourceStrings.StringTable.GetString(115706)
                wk3.Range(ResourceStrings.StringTable.GetString(18272)).Value = ResourceStrings.StringTable.GetString(120520)
                wk3.Range(ResourceStrings.StringTable.GetString(18280)).Value = ResourceStrings.StringTable.GetString(120542)
                wk3.Range(ResourceStrings.StringTable.GetString(18296)).Value = ResourceStrings.StringTable.GetString(120564)
                wk3.Range(ResourceStrings.StringTable.GetString(18416)).Value = ResourceStrings.StringTable.GetString(118258)
                wk3.Range(ResourceStrings.StringTable.GetString(18504)).Value = ResourceStrings.StringTable.GetString(118274)
                ' This 3 equals the row passed to wk3.Rows(3) in the formatting steps below.
                wk3.Range(ResourceStrings.StringTable.GetString(32772)).Value = 3
                wk3.Range(ResourceStrings.StringTable.GetString(18584)).Value = ResourceStrings.StringTable.GetString(118286)
                wk3.Range(ResourceStrings.StringTable.GetString(18594)).Value = ResourceStrings.StringTable.GetString(22204)
                wk3.Range(ResourceStrings.StringTable.GetString(32810)).Value = ResourceStrings.StringTable.GetString(116188)
                wk3.Range(ResourceStrings.StringTable.GetString(32820)).Value = ResourceStrings.StringTable.GetString(115872)
                wk3.Range(ResourceStrings.StringTable.GetString(32830)).Value = ResourceStrings.StringTable.GetString(118302)
                wk3.Range(ResourceStrings.StringTable.GetString(17684)).Value = ResourceStrings.StringTable.GetString(64248)
                wk3.Range(ResourceStrings.StringTable.GetString(32850)).Value = ResourceStrings.StringTable.GetString(116188)
                wk3.Range(ResourceStrings.StringTable.GetString(32860)).Value = ResourceStrings.StringTable.GetString(115792)
                wk3.Range(ResourceStrings.StringTable.GetString(32880)).Value = ResourceStrings.StringTable.GetString(116600)
                ' This is the same string as this sheet's name, and the same cell that is
                ' left-aligned at the end.
                wk3.Range(ResourceStrings.StringTable.GetString(32890)).Value = ResourceStrings.StringTable.GetString(120062)
                wk3.Range(ResourceStrings.StringTable.GetString(32942)).Value = ResourceStrings.StringTable.GetString(120572)
                wk3.Range(ResourceStrings.StringTable.GetString(32952)).Value = ResourceStrings.StringTable.GetString(22238)
                wk3.Range(ResourceStrings.StringTable.GetString(32972)).Value = ResourceStrings.StringTable.GetString(116188)
                wk3.Range(ResourceStrings.StringTable.GetString(32982)).Value = ResourceStrings.StringTable.GetString(116262)
                wk3.Range(ResourceStrings.StringTable.GetString(33000)).Value = ResourceStrings.StringTable.GetString(120022)
                wk3.Range(ResourceStrings.StringTable.GetString(33010)).Value = ResourceStrings.StringTable.GetString(22252)
                wk3.Range(ResourceStrings.StringTable.GetString(33030)).Value = ResourceStrings.StringTable.GetString(116188)
                wk3.Range(ResourceStrings.StringTable.GetString(33040)).Value = ResourceStrings.StringTable.GetString(115650)
                wk3.Rows.RowHeight = 25
                ' This is narrower than the 25 used on the second sheet. Only the column set by
                ' CallByName below differs from this width.
                wk3.Columns.ColumnWidth = 15
                CallByName(wk3.Columns(ResourceStrings.StringTable.GetString(120592)), ResourceStrings.StringTable.GetString(80872), CallType.Let, ResourceStrings.StringTable.GetString(78058))
                CallByName(wk3.Rows(3), ResourceStrings.StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlCenter)
                ' This centers every column of the sheet, so it overrides any horizontal alignment
                ' set earlier on individual cells. The left alignment below must stay after it.
                wk3.Columns.HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
                CallByName(CallByName(wk3.Rows(3), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(45368), CallType.Let, True)
                wk3.Range(ResourceStrings.StringTable.GetString(18416)).Font.Bold = True
                ' Targets the cell holding this sheet's own name. It must run after the
                ' column-wide centering, or it would be overwritten.
                wk3.Range(ResourceStrings.StringTable.GetString(32890)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlLeft
                wk3 = Nothing
                ' This is reached only when every step above succeeded.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            Catch ex As Exception
                ' Only the error handler is called here. The partly built workbook is not closed
                ' or removed.
                ReportError()
            End Try
        End Sub

    End Class
End Namespace
