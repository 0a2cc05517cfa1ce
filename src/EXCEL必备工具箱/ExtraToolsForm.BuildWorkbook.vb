Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ExtraToolsForm
        Inherits Form

        ''' <summary>
        ''' Builds the template in a new workbook. Any failing step ends the build at that point and
        ''' leaves the partly filled workbook open. No error is raised to the caller.
        ''' </summary>
        Private Sub BuildWorkbookClick(sender As Object, e As EventArgs)

            Dim ws As Worksheet

            Try
                ' Adding a workbook makes it the active one. The ActiveSheet read below and the
                ' ActiveWindow gridline step rely on that, so nothing that switches the active
                ' workbook should run in between.
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                ws = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet

                ' Every target address and cell text in this block comes from a string table
                ' entry, so the layout of the sheet is defined by those entries. Changing an entry
                ' id moves or rewrites the matching cell. Some arguments go through
                ' ConvertColumnIndex instead, and their result is used in the same way.
                ws.Range(ResourceStrings.StringTable.GetString(17648)).Value = ConvertColumnIndex(198260)
                ws.Range(ResourceStrings.StringTable.GetString(32524)).Value = ResourceStrings.StringTable.GetString(198274)
                ws.Range(ResourceStrings.StringTable.GetString(38162)).Value = ResourceStrings.StringTable.GetString(198298)
                ws.Range(ResourceStrings.StringTable.GetString(109554)).Value = ConvertColumnIndex(198274)
                ws.Range(ResourceStrings.StringTable.GetString(17668)).Value = ResourceStrings.StringTable.GetString(115854)
                ws.Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(198312)
                ws.Range(ConvertColumnIndex(17760)).Value = ResourceStrings.StringTable.GetString(115854)
                ws.Range(ResourceStrings.StringTable.GetString(17768)).Value = ResourceStrings.StringTable.GetString(198312)
                ws.Range(ResourceStrings.StringTable.GetString(17776)).Value = ResourceStrings.StringTable.GetString(115854)
                ws.Range(ResourceStrings.StringTable.GetString(78082)).Value = ResourceStrings.StringTable.GetString(198312)
                ws.Range(ConvertColumnIndex(17820)).Value = ResourceStrings.StringTable.GetString(115854)
                ws.Range(ConvertColumnIndex(170774)).Value = ResourceStrings.StringTable.GetString(198312)
                ws.Range(ConvertColumnIndex(17864)).Value = ResourceStrings.StringTable.GetString(198318)
                ' Integer literals are stored as numbers, not text, so these cells sort and total
                ' numerically.
                ws.Range(ConvertColumnIndex(17872)).Value = 1
                ws.Range(ResourceStrings.StringTable.GetString(17896)).Value = ConvertColumnIndex(198318)
                ws.Range(ConvertColumnIndex(17904)).Value = 1
                ws.Range(ConvertColumnIndex(17912)).Value = ResourceStrings.StringTable.GetString(47544)
                ws.Range(ResourceStrings.StringTable.GetString(17920)).Value = 1
                ws.Range(ConvertColumnIndex(17936)).Value = ConvertColumnIndex(47544)
                ws.Range(ConvertColumnIndex(17944)).Value = 1
                ws.Range(ConvertColumnIndex(17960)).Value = ResourceStrings.StringTable.GetString(198318)
                ws.Range(ResourceStrings.StringTable.GetString(17968)).Value = 2
                ws.Range(ResourceStrings.StringTable.GetString(17992)).Value = ConvertColumnIndex(198318)
                ws.Range(ResourceStrings.StringTable.GetString(18000)).Value = 2
                ws.Range(ConvertColumnIndex(18008)).Value = ConvertColumnIndex(47544)
                ws.Range(ResourceStrings.StringTable.GetString(18016)).Value = 2
                ws.Range(ResourceStrings.StringTable.GetString(18032)).Value = ConvertColumnIndex(47544)
                ws.Range(ConvertColumnIndex(18040)).Value = 2
                ws.Range(ResourceStrings.StringTable.GetString(18056)).Value = ResourceStrings.StringTable.GetString(198318)
                ws.Range(ResourceStrings.StringTable.GetString(18064)).Value = 3
                ws.Range(ResourceStrings.StringTable.GetString(18088)).Value = ConvertColumnIndex(198318)
                ws.Range(ResourceStrings.StringTable.GetString(18096)).Value = 3
                ws.Range(ResourceStrings.StringTable.GetString(18104)).Value = ConvertColumnIndex(47544)
                ws.Range(ConvertColumnIndex(18112)).Value = 3
                ws.Range(ConvertColumnIndex(18128)).Value = ResourceStrings.StringTable.GetString(47544)
                ws.Range(ConvertColumnIndex(18136)).Value = 3
                ws.Range(ResourceStrings.StringTable.GetString(18152)).Value = ResourceStrings.StringTable.GetString(198318)
                ws.Range(ConvertColumnIndex(18160)).Value = 4
                ws.Range(ResourceStrings.StringTable.GetString(22258)).Value = ResourceStrings.StringTable.GetString(198318)
                ws.Range(ConvertColumnIndex(18184)).Value = 4
                ws.Range(ResourceStrings.StringTable.GetString(18192)).Value = ResourceStrings.StringTable.GetString(47544)
                ws.Range(ResourceStrings.StringTable.GetString(18200)).Value = 4
                ws.Range(ResourceStrings.StringTable.GetString(18216)).Value = ResourceStrings.StringTable.GetString(47544)
                ws.Range(ResourceStrings.StringTable.GetString(18224)).Value = 4
                ws.Range(ConvertColumnIndex(18240)).Value = ConvertColumnIndex(198318)
                ws.Range(ConvertColumnIndex(18248)).Value = 5
                ws.Range(ResourceStrings.StringTable.GetString(18272)).Value = ResourceStrings.StringTable.GetString(198318)
                ws.Range(ResourceStrings.StringTable.GetString(18280)).Value = 5
                ws.Range(ResourceStrings.StringTable.GetString(18288)).Value = ResourceStrings.StringTable.GetString(47544)
                ws.Range(ResourceStrings.StringTable.GetString(18296)).Value = 5
                ws.Range(ConvertColumnIndex(18312)).Value = ConvertColumnIndex(47544)
                ws.Range(ConvertColumnIndex(18320)).Value = 5
                ws.Range(ConvertColumnIndex(18336)).Value = ResourceStrings.StringTable.GetString(198318)
                ws.Range(ConvertColumnIndex(18344)).Value = 6
                ws.Range(ResourceStrings.StringTable.GetString(22294)).Value = ConvertColumnIndex(198318)
                ws.Range(ConvertColumnIndex(18360)).Value = 6
                ws.Range(ResourceStrings.StringTable.GetString(18368)).Value = ConvertColumnIndex(47544)
                ws.Range(ConvertColumnIndex(18376)).Value = 6
                ws.Range(ResourceStrings.StringTable.GetString(18392)).Value = ConvertColumnIndex(47544)
                ws.Range(ConvertColumnIndex(18400)).Value = 6
                ws.Range(ConvertColumnIndex(18416)).Value = ConvertColumnIndex(198318)
                ws.Range(ResourceStrings.StringTable.GetString(18424)).Value = 7
                ws.Range(ConvertColumnIndex(18440)).Value = ResourceStrings.StringTable.GetString(198318)
                ws.Range(ResourceStrings.StringTable.GetString(18448)).Value = 7
                ws.Range(ResourceStrings.StringTable.GetString(18456)).Value = ResourceStrings.StringTable.GetString(47544)
                ws.Range(ConvertColumnIndex(18464)).Value = 7
                ws.Range(ConvertColumnIndex(18480)).Value = ResourceStrings.StringTable.GetString(47544)
                ws.Range(ResourceStrings.StringTable.GetString(18488)).Value = 7
                ws.Range(ResourceStrings.StringTable.GetString(18504)).Value = ResourceStrings.StringTable.GetString(198342)
                ws.Range(ConvertColumnIndex(32772)).Value = 8
                ws.Range(ResourceStrings.StringTable.GetString(22324)).Value = ResourceStrings.StringTable.GetString(80134)
                ' Formula is assigned here instead of Value so that the text is entered as a
                ' formula.
                ws.Range(ResourceStrings.StringTable.GetString(22334)).Formula = ResourceStrings.StringTable.GetString(198366)
                ws.Range(ResourceStrings.StringTable.GetString(18524)).Value = ConvertColumnIndex(47762)
                ws.Range(ResourceStrings.StringTable.GetString(18534)).Value = 8
                ws.Range(ResourceStrings.StringTable.GetString(18554)).Value = ResourceStrings.StringTable.GetString(80134)
                ws.Range(ResourceStrings.StringTable.GetString(18564)).Formula = ResourceStrings.StringTable.GetString(198392)
                ws.Range(ConvertColumnIndex(18584)).Value = ResourceStrings.StringTable.GetString(198342)
                ws.Range(ConvertColumnIndex(18594)).Value = 9
                ws.Range(ConvertColumnIndex(22354)).Value = ConvertColumnIndex(198342)
                ws.Range(ConvertColumnIndex(22364)).Value = 8
                ws.Range(ResourceStrings.StringTable.GetString(18604)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ResourceStrings.StringTable.GetString(18614)).Value = 9
                ws.Range(ResourceStrings.StringTable.GetString(18634)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ResourceStrings.StringTable.GetString(18644)).Value = 8
                ws.Range(ConvertColumnIndex(32830)).Value = ConvertColumnIndex(198342)
                ws.Range(ResourceStrings.StringTable.GetString(17684)).Value = 10
                ws.Range(ResourceStrings.StringTable.GetString(22384)).Value = ResourceStrings.StringTable.GetString(198342)
                ws.Range(ConvertColumnIndex(113808)).Value = 9
                ws.Range(ConvertColumnIndex(18664)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ResourceStrings.StringTable.GetString(18674)).Value = 10
                ws.Range(ResourceStrings.StringTable.GetString(18694)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ResourceStrings.StringTable.GetString(18704)).Value = 9
                ws.Range(ResourceStrings.StringTable.GetString(32880)).Value = ConvertColumnIndex(198342)
                ws.Range(ResourceStrings.StringTable.GetString(32890)).Value = 11
                ws.Range(ResourceStrings.StringTable.GetString(22478)).Value = ConvertColumnIndex(198342)
                ws.Range(ResourceStrings.StringTable.GetString(22488)).Value = 10
                ws.Range(ResourceStrings.StringTable.GetString(18724)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ConvertColumnIndex(18734)).Value = 11
                ws.Range(ResourceStrings.StringTable.GetString(18754)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ConvertColumnIndex(18764)).Value = 10
                ws.Range(ConvertColumnIndex(32942)).Value = ConvertColumnIndex(198342)
                ws.Range(ConvertColumnIndex(32952)).Value = 12
                ws.Range(ResourceStrings.StringTable.GetString(113840)).Value = ConvertColumnIndex(198342)
                ws.Range(ResourceStrings.StringTable.GetString(22508)).Value = 11
                ws.Range(ConvertColumnIndex(18784)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ResourceStrings.StringTable.GetString(18794)).Value = 12
                ws.Range(ResourceStrings.StringTable.GetString(18814)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ConvertColumnIndex(18824)).Value = 11
                ws.Range(ResourceStrings.StringTable.GetString(33000)).Value = ConvertColumnIndex(198418)
                ws.Range(ResourceStrings.StringTable.GetString(33010)).Value = 13
                ws.Range(ConvertColumnIndex(113850)).Value = ResourceStrings.StringTable.GetString(198342)
                ws.Range(ConvertColumnIndex(22528)).Value = 12
                ws.Range(ResourceStrings.StringTable.GetString(18844)).Value = ConvertColumnIndex(198442)
                ws.Range(ConvertColumnIndex(18854)).Value = 13
                ws.Range(ConvertColumnIndex(18874)).Value = ResourceStrings.StringTable.GetString(47762)
                ws.Range(ResourceStrings.StringTable.GetString(18884)).Value = 12
                ws.Range(ConvertColumnIndex(33050)).Value = ResourceStrings.StringTable.GetString(198418)
                ws.Range(ConvertColumnIndex(33060)).Value = 14
                ws.Range(ResourceStrings.StringTable.GetString(113870)).Value = ConvertColumnIndex(80134)
                ws.Range(ResourceStrings.StringTable.GetString(22548)).Formula = ConvertColumnIndex(198452)
                ws.Range(ResourceStrings.StringTable.GetString(18904)).Value = ResourceStrings.StringTable.GetString(198442)
                ws.Range(ResourceStrings.StringTable.GetString(18914)).Value = 14
                ws.Range(ConvertColumnIndex(18934)).Value = ResourceStrings.StringTable.GetString(80134)
                ws.Range(ResourceStrings.StringTable.GetString(18944)).Formula = ResourceStrings.StringTable.GetString(198482)
                ws.Range(ResourceStrings.StringTable.GetString(33106)).Value = ResourceStrings.StringTable.GetString(198418)
                ws.Range(ResourceStrings.StringTable.GetString(33116)).Value = 15
                ws.Range(ConvertColumnIndex(22568)).Value = ConvertColumnIndex(198418)
                ws.Range(ConvertColumnIndex(103906)).Value = 13
                ws.Range(ConvertColumnIndex(18964)).Value = ResourceStrings.StringTable.GetString(198442)
                ws.Range(ResourceStrings.StringTable.GetString(18974)).Value = 15
                ws.Range(ResourceStrings.StringTable.GetString(18994)).Value = ConvertColumnIndex(198442)
                ws.Range(ResourceStrings.StringTable.GetString(19004)).Value = 13
                ws.Range(ConvertColumnIndex(33164)).Value = ConvertColumnIndex(198418)
                ws.Range(ConvertColumnIndex(33174)).Value = 16
                ws.Range(ResourceStrings.StringTable.GetString(113880)).Value = ResourceStrings.StringTable.GetString(198418)
                ws.Range(ResourceStrings.StringTable.GetString(104070)).Value = 14
                ws.Range(ResourceStrings.StringTable.GetString(19024)).Value = ConvertColumnIndex(198442)
                ws.Range(ResourceStrings.StringTable.GetString(19034)).Value = 16
                ws.Range(ResourceStrings.StringTable.GetString(19054)).Value = ResourceStrings.StringTable.GetString(198442)
                ws.Range(ConvertColumnIndex(19064)).Value = 14
                ws.Range(ResourceStrings.StringTable.GetString(33224)).Value = ConvertColumnIndex(198418)
                ws.Range(ResourceStrings.StringTable.GetString(33234)).Value = 17
                ws.Range(ConvertColumnIndex(194968)).Value = ConvertColumnIndex(198418)
                ws.Range(ConvertColumnIndex(104234)).Value = 15
                ws.Range(ConvertColumnIndex(198512)).Value = ResourceStrings.StringTable.GetString(198442)
                ws.Range(ResourceStrings.StringTable.GetString(198522)).Value = 17
                ws.Range(ResourceStrings.StringTable.GetString(198532)).Value = ResourceStrings.StringTable.GetString(198442)
                ws.Range(ConvertColumnIndex(198542)).Value = 15
                ws.Range(ResourceStrings.StringTable.GetString(33284)).Value = ResourceStrings.StringTable.GetString(198552)
                ws.Range(ResourceStrings.StringTable.GetString(33294)).Value = 18
                ws.Range(ConvertColumnIndex(198576)).Value = ResourceStrings.StringTable.GetString(198418)
                ws.Range(ResourceStrings.StringTable.GetString(104398)).Value = 16
                ws.Range(ConvertColumnIndex(198586)).Value = ConvertColumnIndex(198596)
                ws.Range(ResourceStrings.StringTable.GetString(198604)).Value = 18
                ws.Range(ResourceStrings.StringTable.GetString(198614)).Value = ConvertColumnIndex(198442)
                ws.Range(ResourceStrings.StringTable.GetString(198624)).Value = 16
                ws.Range(ResourceStrings.StringTable.GetString(33342)).Value = ResourceStrings.StringTable.GetString(198552)
                ws.Range(ConvertColumnIndex(19084)).Value = 19
                ws.Range(ResourceStrings.StringTable.GetString(198634)).Value = ConvertColumnIndex(198418)
                ws.Range(ResourceStrings.StringTable.GetString(198644)).Value = 17
                ws.Range(ResourceStrings.StringTable.GetString(198654)).Value = ConvertColumnIndex(198596)
                ws.Range(ConvertColumnIndex(198664)).Value = 19
                ws.Range(ResourceStrings.StringTable.GetString(198674)).Value = ResourceStrings.StringTable.GetString(198442)
                ws.Range(ConvertColumnIndex(198684)).Value = 17
                ws.Range(ResourceStrings.StringTable.GetString(33392)).Value = ResourceStrings.StringTable.GetString(198552)
                ws.Range(ResourceStrings.StringTable.GetString(19130)).Value = 20
                ws.Range(ConvertColumnIndex(19160)).Value = ResourceStrings.StringTable.GetString(80134)
                ws.Range(ResourceStrings.StringTable.GetString(19170)).Formula = ConvertColumnIndex(198694)
                ws.Range(ConvertColumnIndex(19190)).Value = ConvertColumnIndex(198596)
                ws.Range(ResourceStrings.StringTable.GetString(19200)).Value = 20
                ws.Range(ConvertColumnIndex(198724)).Value = ResourceStrings.StringTable.GetString(80134)
                ws.Range(ConvertColumnIndex(198734)).Formula = ConvertColumnIndex(198744)
                ws.Range(ResourceStrings.StringTable.GetString(19260)).Value = ConvertColumnIndex(198552)
                ws.Range(ResourceStrings.StringTable.GetString(19270)).Value = 18
                ws.Range(ResourceStrings.StringTable.GetString(198774)).Value = ResourceStrings.StringTable.GetString(198596)
                ws.Range(ConvertColumnIndex(198784)).Value = 18
                ws.Range(ConvertColumnIndex(33432)).Value = ConvertColumnIndex(198794)
                ws.Range(ResourceStrings.StringTable.GetString(19360)).Value = ResourceStrings.StringTable.GetString(198552)
                ws.Range(ConvertColumnIndex(19370)).Value = 19
                ws.Range(ResourceStrings.StringTable.GetString(19390)).Value = ResourceStrings.StringTable.GetString(198794)
                ws.Range(ConvertColumnIndex(198814)).Value = ConvertColumnIndex(198596)
                ws.Range(ResourceStrings.StringTable.GetString(198824)).Value = 19
                ws.Range(ResourceStrings.StringTable.GetString(33452)).Value = ResourceStrings.StringTable.GetString(198834)
                ws.Range(ConvertColumnIndex(19460)).Value = ResourceStrings.StringTable.GetString(198552)
                ws.Range(ConvertColumnIndex(19470)).Value = 20
                ws.Range(ConvertColumnIndex(19490)).Value = ResourceStrings.StringTable.GetString(198862)
                ws.Range(ResourceStrings.StringTable.GetString(198890)).Value = ResourceStrings.StringTable.GetString(198596)
                ws.Range(ConvertColumnIndex(198900)).Value = 20
                ws.Range(ConvertColumnIndex(33462)).Value = ResourceStrings.StringTable.GetString(198910)
                ws.Range(ConvertColumnIndex(19560)).Value = ResourceStrings.StringTable.GetString(80134)
                ws.Range(ConvertColumnIndex(19570)).Formula = ResourceStrings.StringTable.GetString(198932)
                ws.Range(ConvertColumnIndex(19590)).Value = ConvertColumnIndex(198962)
                ws.Range(ResourceStrings.StringTable.GetString(198984)).Value = ConvertColumnIndex(80134)
                ws.Range(ResourceStrings.StringTable.GetString(198994)).Formula = ResourceStrings.StringTable.GetString(199004)

                ' The sheet-wide width is set first on purpose, because the narrower range and
                ' column 7 below override it. Reversing the order would reset them to 11.
                ws.Columns.ColumnWidth = 11
                ws.Range(ResourceStrings.StringTable.GetString(199034)).ColumnWidth = 3
                ' Sets a property chosen by name at run time on column 7 to 22. It comes after the
                ' sheet-wide settings so that, if it touches the same property, it is not
                ' overwritten.
                CallByName(ws.Columns(7), ResourceStrings.StringTable.GetString(12460), CallType.Let, 22)
                ' Applies a height of 15 points to every row on the sheet.
                ws.Rows.RowHeight = 15
                ' Sets the font on every cell before the bold and fill steps below. Those steps
                ' change only bold and fill, so the font name still applies to every cell.
                ws.Cells.Font.Name = LoadDefaultValue()

                ' Centring and a continuous line style apply to every cell in this range, inside
                ' lines included.
                With ws.Range(ConvertColumnIndex(199052))
                    .HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
                    .Borders.LineStyle = XlLineStyle.xlContinuous
                End With

                ' Gridlines belong to the window, not the sheet, so this acts on whichever window
                ' is active, which is the new workbook's window only while it stays active.
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False

                With ws.Range(ConvertColumnIndex(199110))
                    .Font.Bold = True
                    With .Interior
                        ' The theme colour is set before TintAndShade because the tint adjusts
                        ' that colour. TintAndShade runs from -1 to 1, and positive values lighten
                        ' toward white, so 0.8 gives a very pale fill.
                        .ThemeColor = XlThemeColor.xlThemeColorAccent5
                        .TintAndShade = 0.8
                    End With
                End With

                With ws.Range(ConvertColumnIndex(199160))
                    .Font.Bold = True
                    With .Interior
                        ' The same rule applies with 0.5, which sits halfway between the accent
                        ' colour and white, so this fill is stronger than the 0.8 fill above.
                        .ThemeColor = XlThemeColor.xlThemeColorAccent6
                        .TintAndShade = 0.5
                    End With
                End With

                ' Bold is applied to this range on its own, with no fill.
                ws.Range(ResourceStrings.StringTable.GetString(199290)).Font.Bold = True
                ws.Range(ResourceStrings.StringTable.GetString(199332)).Font.Color = -6279056
                ' Clears only the local reference; the workbook stays open for the user.
                ws = Nothing

            Catch ex As Exception
                ' The exception is not reported from here. RunStartup runs in its place, and no
                ' further formatting is attempted.
                RunStartup()
            End Try
        End Sub

    End Class
End Namespace
