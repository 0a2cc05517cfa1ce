' Builds, in each chosen workbook, a list sheet at the front that gives every later sheet a
' numbered row, an entry text and, on request, a starting page number, with optional links between
' the list and the sheets. The form's controls decide which workbooks are used (FilePaths or only
' the active one), where each entry text comes from, which of three linking styles applies,
' whether page numbers are written and whether sheet formatting is reset. The form is hidden and a
' progress window shown while Excel screen updating is off. Work runs as one pass per workbook
' with an inner pass per sheet, then returns to Excel with the form closed. Three things carry
' across workbooks: the one-time answer about an existing list sheet, the running page number, and
' a flag for sheets whose property 125408 is set.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Any exception ends the whole run: the progress window is closed and ShowStartupPanel is
        ''' called, with no recovery for the workbook being processed.
        ''' </summary>
        Public Sub 编制目录()
            Dim wb_gzbf As Excel.Workbook
            Dim oldFontName As String
            Dim hasProtected As Boolean
            Dim fontName As String
            Dim ExcelApp As Excel.Application
            Dim pageNo As Integer
            Dim backCell As String
            Dim wb_active As Excel.Workbook
            Dim xsmljd As 进度
            Dim asked As Boolean
            Dim answer As Integer
            Dim titleCell As String
            Dim keyword As String
            Dim sheetCount As Integer
            Dim i As Integer
            Dim quotedName As String
            Dim mlrng As Excel.Range
            Dim textShape As Object
            Dim oldColor As Integer
            Dim pageCount As Integer
            Dim pageSetup As Object
            Dim oldValue As Object
            Dim oldSize As Integer
            Dim shape As Object
            Try
                Dim mltext As String = ""
                wb_gzbf = Nothing
                oldFontName = ""
                shape = Nothing
                hasProtected = False
                ' fontName is later applied to the title range and to the text of the shapes made
                ' in the FH1 style.
                fontName = GetActiveSelection()
                ExcelApp = ExcelHost.AddinGlobals.ExcelApp
                ' Start page for the first listed sheet. It only grows, by each sheet's page count
                ' when Check1 is on, and is never reset between workbooks, so numbering carries on
                ' from one workbook into the next.
                pageNo = CInt(QSYM.Value)
                ' Address of the cell on each listed sheet that FH2 and FH3 point to; FH2 also
                ' writes a link back from this cell to the list.
                backCell = Trim(GetText3(Me).Text)
                ' Adding a workbook when none is open gives ActiveSheet and ActiveWorkbook
                ' something to refer to in the next lines.
                If ExcelHost.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    ExcelHost.AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                Validation.ExcelHelper.PrepareSheet(CType(ExcelHost.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet), True)
                wb_active = ExcelApp.ActiveWorkbook
                ' When RangeMode matches resource 39024, FilePaths is rebuilt with two slots and
                ' only index 1 filled, because the outer loop starts at 1 and never reads index 0.
                If RangeMode = StringResources.StringResources.GetString(39024) Then
                    ReDim FilePaths(1)
                    FilePaths(1) = wb_active.FullName
                End If
                ' The form hides and the progress window shows before the work starts; DoEvents
                ' lets the window paint, and turning ScreenUpdating off stops Excel from redrawing
                ' after every change.
                Me.Hide()
                xsmljd = New 进度
                xsmljd.Show()
                Application.DoEvents()
                ExcelApp.ScreenUpdating = False
                ' asked and answer live outside the workbook loop, so the question about an
                ' existing list sheet is put only once, and its answer applies to every later
                ' workbook that already has one.
                asked = False
                answer = 0
                For FileIndex = 1 To UBound(FilePaths)
                    ' A path equal to the active workbook's reuses that workbook instead of
                    ' opening it again. From here on, ExcelApp.Sheets, Cells, Rows and Columns
                    ' refer to the active workbook, not directly to wb_gzbf.
                    If FilePaths(FileIndex) <> wb_active.FullName Then
                        wb_gzbf = ExcelApp.Workbooks.Open(FilePaths(FileIndex), False)
                    Else
                        wb_gzbf = wb_active
                    End If
                    ' A workbook with protected structure cannot take a new sheet at the front, so
                    ' it is skipped after a message. Only files opened here are closed, without
                    ' saving.
                    If IsWorkbookStructureProtected(wb_gzbf) Then
                        MsgBox(StringResources.StringResources.GetString(608312), MsgBoxStyle.Information, GetResourceString(380))
                        If wb_gzbf.FullName <> wb_active.FullName Then
                            wb_gzbf.Close(False)
                        End If
                        Continue For
                    End If
                    xsmljd.Show()
                    GetProgressValue(xsmljd).Text = StringResources.StringResources.GetString(7406) & wb_gzbf.Name
                    Application.DoEvents()
                    ' If no sheet has the resource 608356 text yet, a new sheet goes in front of
                    ' sheet 1 and gets that text through property 8238, so it becomes Sheets(1)
                    ' for everything below.
                    If Not Validation.ExcelHelper.SheetExists(wb_gzbf, StringResources.StringResources.GetString(608356)) Then
                        ExcelApp.Sheets.Add(ExcelApp.Sheets(1), , 1)
                        CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(8238), CallType.Let, StringResources.StringResources.GetString(608356))
                    Else
                        If Not asked Then
                            asked = True
                            answer = MsgBox(StringResources.StringResources.GetString(13208) & wb_gzbf.Name & GetResourceString(608364), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                        End If
                        ' Cancel skips only this workbook, closing it unsaved if it was opened
                        ' here. Because the answer is kept, every later workbook that has the
                        ' sheet is skipped too.
                        If answer = MsgBoxResult.Cancel Then
                            If wb_gzbf.FullName <> wb_active.FullName Then
                                wb_gzbf.Close(False)
                            End If
                            Continue For
                        End If
                        ' Yes keeps the existing sheet and runs method 68056 on the part returned
                        ' by its property 193948 with resource 206050; the rebuild below then
                        ' writes over that sheet.
                        If answer = MsgBoxResult.Yes Then
                            CallByName(CallByName(ExcelApp.Sheets(StringResources.StringResources.GetString(608356)), GetResourceString(193948), CallType.Get, StringResources.StringResources.GetString(206050)), StringResources.StringResources.GetString(68056), CallType.Method)
                        End If
                        ' No runs method 38084 on the existing sheet with DisplayAlerts off so no
                        ' prompt stops the run. It then restores alerts, adds a fresh sheet in
                        ' front and gives it the same resource text as the first branch.
                        If answer = MsgBoxResult.No Then
                            ExcelHost.AddinGlobals.ExcelApp.DisplayAlerts = False
                            CallByName(wb_gzbf.Sheets(StringResources.StringResources.GetString(608356)), GetResourceString(38084), CallType.Method)
                            ExcelHost.AddinGlobals.ExcelApp.DisplayAlerts = True
                            ExcelApp.Sheets.Add(ExcelApp.Sheets(1), , 1)
                            CallByName(ExcelApp.Sheets(1), GetResourceString(8238), CallType.Let, StringResources.StringResources.GetString(608356))
                        End If
                    End If
                    ' Cells, Rows, Columns and Range on ExcelApp act on the active sheet, so this
                    ' block formats whichever sheet is active after method 114380 runs on the list
                    ' sheet. It sets row height 20 everywhere, row 2 to 40 and column B to 58,
                    ' writes a title into the resource 17668 range, and merges and centres the
                    ' resource 170484 range.
                    CallByName(ExcelApp.Sheets(GetResourceString(608356)), StringResources.StringResources.GetString(114380), CallType.Method)
                    ExcelApp.ActiveWindow.DisplayGridlines = False
                    SetWindowDisplay(ExcelApp.ActiveWindow, False)
                    ExcelApp.Cells.VerticalAlignment = Excel.Constants.xlCenter
                    CallByName(ExcelApp.Columns(1), StringResources.StringResources.GetString(37132), CallType.Let, Excel.Constants.xlCenter)
                    ExcelApp.Rows.RowHeight = 20
                    CallByName(ExcelApp.Rows(2), GetResourceString(12486), CallType.Let, 40)
                    ExcelApp.Cells.Font.Name = GetResourceString(5902)
                    ExcelApp.Cells.Font.Size = 11
                    CallByName(ExcelApp.Columns(2), GetResourceString(12460), CallType.Let, 58)
                    ExcelApp.Range(StringResources.StringResources.GetString(17668)).Value = GetResourceString(608540)
                    ExcelApp.Range(StringResources.StringResources.GetString(17668)).Font.Name = fontName
                    ExcelApp.Range(StringResources.StringResources.GetString(17668)).Font.Size = 18
                    ExcelApp.Range(StringResources.StringResources.GetString(170484)).Merge()
                    ExcelApp.Range(StringResources.StringResources.GetString(170484)).HorizontalAlignment = Excel.Constants.xlCenter
                    ' Both values are read from the form once per workbook: titleCell is the
                    ' address read on every sheet for Option2, and keyword is the search text for
                    ' Option3.
                    titleCell = GetText1(Me).Text
                    keyword = GetText2(Me).Text
                    ' Counting starts at 2 because Sheets(1) is the list sheet. Sheet i is listed
                    ' on row i+1 under number i-1, so sheet 2 lands on row 3 as number 1, and rows
                    ' 1 and 2 hold no entries.
                    sheetCount = ExcelApp.Sheets.Count
                    For i = 2 To sheetCount
                        GetProgressValue(xsmljd).Text = wb_gzbf.Name
                        xsmljd.TitleLabel.Text = CStr(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(8238), CallType.Get))
                        Application.DoEvents()
                        ' hasProtected is only ever set, never cleared, so one such sheet anywhere
                        ' in the run brings up the closing message. The same property keeps the
                        ' steps below from changing that sheet.
                        If CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(125408), CallType.Get) Then
                            hasProtected = True
                        End If
                        ' The entry text comes from the checked option: Option1 reads the sheet's
                        ' property 8238, Option2 reads the value at titleCell, and Option3
                        ' searches the sheet's cells.
                        If GetOption1(Me).Checked Then
                            mltext = CStr(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(8238), CallType.Get))
                        End If
                        If Option2.Checked Then
                            mltext = CStr(CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(8906), CallType.Get, Trim(titleCell)), StringResources.StringResources.GetString(21678), CallType.Get))
                        End If
                        If Option3.Checked Then
                            ' Searches cell values (xlValues) for keyword anywhere within a cell
                            ' (xlPart). The match returned supplies the entry text; no match gives
                            ' an empty entry.
                            mlrng = CType(CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(125292), CallType.Get), StringResources.StringResources.GetString(608558), CallType.Get, Trim(keyword), Type.Missing, Excel.XlFindLookIn.xlValues, Excel.XlLookAt.xlPart), Excel.Range)
                            If mlrng Is Nothing Then
                                mltext = ""
                            Else
                                ' Keeps the last Len(value) - Len(keyword) characters. With
                                ' keyword "No." and the cell "No. 12 Sales", 12 - 3 = 9 characters
                                ' give " 12 Sales", which Trim later turns into "12 Sales". The
                                ' result is the text after the keyword only when the cell begins
                                ' with it.
                                mltext = Strings.Right(CStr(mlrng.Value), Len(mlrng.Value) - Len(Trim(keyword)))
                            End If
                        End If
                        mltext = mltext
                        ' The sheet's property 8238 text is wrapped on both sides in resource
                        ' 21076's text before it is joined into the link targets below.
                        quotedName = CStr(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(8238), CallType.Get))
                        quotedName = GetResourceString(21076) & quotedName & GetResourceString(21076)
                        ' Column A of row i+1 gets i - 1, so numbering starts at 1 whatever the
                        ' sheet's position.
                        CallByName(CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(125292), CallType.Get, i + 1, 1), StringResources.StringResources.GetString(21678), CallType.Let, i - 1)
                        ' Links are added only for sheets with a non-empty entry text. A sheet
                        ' without one still gets its number, and Check1 and Check2 below still
                        ' apply to it.
                        If mltext <> "" Then
                            If FH1.Checked Then
                                ' Each style calls method 8340 on sheet 1's property 608614 with
                                ' cell B of row i+1, an empty string, the quoted name plus a
                                ' suffix, the trimmed entry text, and resource 21076 plus that
                                ' text. FH1 uses suffix 608638; FH2 and FH3 use resource 50220
                                ' plus backCell.
                                CallByName(CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(608614), CallType.Get), GetResourceString(8340), CallType.Method, CallByName(ExcelApp.Sheets(1), GetResourceString(125292), CallType.Get, i + 1, 2), "", quotedName & StringResources.StringResources.GetString(608638), Trim(mltext), StringResources.StringResources.GetString(21076) & Trim(mltext))
                                If CallByName(ExcelApp.Sheets(i), GetResourceString(125408), CallType.Get) = False Then
                                    ' Before a new shape is made, the first shape on the sheet
                                    ' whose property 8238 equals resource 608734 gets method
                                    ' 38084, so a rerun deals with the earlier shape before adding
                                    ' another.
                                    For Each shape In CallByName(ExcelApp.Sheets(i), GetResourceString(608718), CallType.Get)
                                        If CallByName(shape, GetResourceString(8238), CallType.Get) = StringResources.StringResources.GetString(608734) Then
                                            CallByName(shape, StringResources.StringResources.GetString(38084), CallType.Method)
                                            Exit For
                                        End If
                                    Next
                                    ' Creates a horizontal-text shape, 60 by 16, at position (0,
                                    ' 0) on sheet i. It takes resource 608734 as both its property
                                    ' 8238 and its nested text setting, then gets properties 17058
                                    ' = 5, 78046 = 11 and 43576 = fontName on its nested part.
                                    shape = CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(608718), CallType.Get), StringResources.StringResources.GetString(608746), CallType.Get, Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, 0, 0, 60, 16)
                                    textShape = shape
                                    CallByName(textShape, GetResourceString(8238), CallType.Let, StringResources.StringResources.GetString(608734))
                                    CallByName(CallByName(CallByName(textShape, StringResources.StringResources.GetString(608770), CallType.Get), GetResourceString(608792), CallType.Get), StringResources.StringResources.GetString(10214), CallType.Let, GetResourceString(608734))
                                    CallByName(CallByName(CallByName(CallByName(textShape, GetResourceString(608770), CallType.Get), StringResources.StringResources.GetString(608792), CallType.Get), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(17058), CallType.Let, 5)
                                    CallByName(CallByName(CallByName(CallByName(textShape, StringResources.StringResources.GetString(608770), CallType.Get), StringResources.StringResources.GetString(608792), CallType.Get), GetResourceString(45356), CallType.Get), StringResources.StringResources.GetString(78046), CallType.Let, 11)
                                    CallByName(CallByName(CallByName(CallByName(textShape, StringResources.StringResources.GetString(608770), CallType.Get), StringResources.StringResources.GetString(608792), CallType.Get), GetResourceString(45356), CallType.Get), GetResourceString(43576), CallType.Let, fontName)
                                    CallByName(CallByName(textShape, StringResources.StringResources.GetString(608816), CallType.Get), StringResources.StringResources.GetString(608840), CallType.Let, 0)
                                    ' xlFreeFloating keeps the shape from moving or resizing with
                                    ' the cells beneath it, so it stays in the corner when rows or
                                    ' columns change.
                                    CallByName(textShape, GetResourceString(528316), CallType.Let, Excel.XlPlacement.xlFreeFloating)
                                    CallByName(CallByName(textShape, GetResourceString(608862), CallType.Get), GetResourceString(528338), CallType.Let, Microsoft.Office.Core.MsoTriState.msoFalse)
                                    CallByName(CallByName(textShape, GetResourceString(435078), CallType.Get), StringResources.StringResources.GetString(133964), CallType.Let, Microsoft.Office.Core.MsoTriState.msoFalse)
                                    textShape = Nothing
                                    ' The shape is registered through method 8340 on sheet i,
                                    ' using resource 608892 joined to property 44612 of list cell
                                    ' B(i+1), which ties the shape to this sheet's own row in the
                                    ' list.
                                    CallByName(CallByName(ExcelApp.Sheets(i), GetResourceString(608614), CallType.Get), GetResourceString(8340), CallType.Method, shape, "", StringResources.StringResources.GetString(608892) & CallByName(CallByName(ExcelApp.Sheets(1), GetResourceString(125292), CallType.Get, i + 1, 2), GetResourceString(44612), CallType.Get), StringResources.StringResources.GetString(608734))
                                End If
                            End If
                            If FH2.Checked Then
                                CallByName(CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(608614), CallType.Get), GetResourceString(8340), CallType.Method, CallByName(ExcelApp.Sheets(1), GetResourceString(125292), CallType.Get, i + 1, 2), "", quotedName & StringResources.StringResources.GetString(50220) & backCell, Trim(mltext), StringResources.StringResources.GetString(21076) & Trim(mltext))
                                If CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(125408), CallType.Get) = False Then
                                    ' For FH2, four settings of backCell are saved first and
                                    ' reapplied after the back-link is added: properties 78046 and
                                    ' 17058 of its part 45356 into oldSize and oldColor, the
                                    ' part's 8238 into oldFontName, and the cell value into
                                    ' oldValue.
                                    oldSize = CInt(CallByName(CallByName(CallByName(ExcelApp.Sheets(i), GetResourceString(8906), CallType.Get, backCell), StringResources.StringResources.GetString(45356), CallType.Get), GetResourceString(78046), CallType.Get))
                                    ' A DBNull reading leaves oldFontName empty, and an empty
                                    ' oldFontName is not written back below.
                                    If IsDBNull(CallByName(CallByName(CallByName(ExcelApp.Sheets(i), GetResourceString(8906), CallType.Get, backCell), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(8238), CallType.Get)) Then
                                        oldFontName = ""
                                    Else
                                        oldFontName = CStr(CallByName(CallByName(CallByName(ExcelApp.Sheets(i), GetResourceString(8906), CallType.Get, backCell), GetResourceString(45356), CallType.Get), GetResourceString(8238), CallType.Get))
                                    End If
                                    oldColor = CInt(CallByName(CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(8906), CallType.Get, backCell), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(17058), CallType.Get))
                                    oldValue = CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(8906), CallType.Get, backCell), StringResources.StringResources.GetString(21678), CallType.Get)
                                    ' A cell that already holds a value gets the back-link with
                                    ' four arguments; an empty cell also gets a fifth, resource
                                    ' 7406.
                                    If CStr(oldValue) <> "" Then
                                        CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(608614), CallType.Get), GetResourceString(8340), CallType.Method, CallByName(ExcelApp.Sheets(i), GetResourceString(8906), CallType.Get, backCell), "", GetResourceString(608892) & CallByName(CallByName(ExcelApp.Sheets(1), GetResourceString(125292), CallType.Get, i + 1, 2), GetResourceString(44612), CallType.Get), GetResourceString(608902))
                                    End If
                                    If CStr(oldValue) = "" Then
                                        CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(608614), CallType.Get), GetResourceString(8340), CallType.Method, CallByName(ExcelApp.Sheets(i), GetResourceString(8906), CallType.Get, backCell), "", GetResourceString(608892) & CallByName(CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(125292), CallType.Get, i + 1, 2), StringResources.StringResources.GetString(44612), CallType.Get), GetResourceString(608902), StringResources.StringResources.GetString(7406))
                                    End If
                                    ' Reapplying the saved settings after method 8340 restores
                                    ' backCell's earlier look. oldSize and oldColor are always put
                                    ' back; the font text only when one was read.
                                    If oldFontName <> "" Then
                                        CallByName(CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(8906), CallType.Get, backCell), GetResourceString(45356), CallType.Get), GetResourceString(8238), CallType.Let, oldFontName)
                                    End If
                                    CallByName(CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(8906), CallType.Get, backCell), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(78046), CallType.Let, oldSize)
                                    CallByName(CallByName(CallByName(ExcelApp.Sheets(i), GetResourceString(8906), CallType.Get, backCell), GetResourceString(45356), CallType.Get), StringResources.StringResources.GetString(17058), CallType.Let, oldColor)
                                End If
                            End If
                            ' FH3 adds only the list entry pointing at backCell and leaves sheet i
                            ' unchanged.
                            If FH3.Checked Then
                                CallByName(CallByName(ExcelApp.Sheets(1), GetResourceString(608614), CallType.Get), GetResourceString(8340), CallType.Method, CallByName(ExcelApp.Sheets(1), GetResourceString(125292), CallType.Get, i + 1, 2), "", quotedName & StringResources.StringResources.GetString(50220) & backCell, Trim(mltext), StringResources.StringResources.GetString(21076) & Trim(mltext))
                            End If
                        End If
                        ' Method 114380 runs on sheet i first. The page count is then read from
                        ' sheet i, but the page setup is fetched through ActiveSheet, so the
                        ' changes reach sheet i only while it is the active sheet.
                        If GetCheck1(Me).Checked Then
                            CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(114380), CallType.Method)
                            pageCount = CInt(CallByName(CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(132538), CallType.Get), GetResourceString(608924), CallType.Get), GetResourceString(51180), CallType.Get))
                            pageSetup = CallByName(ExcelApp.ActiveSheet, GetResourceString(132538), CallType.Get)
                            ' Property 608938 gets 0.7 cm converted to points, 608966 gets the
                            ' current start page, and 609000 gets a resource text.
                            CallByName(pageSetup, StringResources.StringResources.GetString(608938), CallType.Let, ExcelHost.AddinGlobals.ExcelApp.CentimetersToPoints(0.7))
                            CallByName(pageSetup, StringResources.StringResources.GetString(608966), CallType.Let, pageNo)
                            CallByName(pageSetup, StringResources.StringResources.GetString(609000), CallType.Let, StringResources.StringResources.GetString(609028))
                            pageSetup = Nothing
                            ' Column C of the list shows pageNo between two resource texts, then
                            ' pageNo moves past this sheet. Starting at 1, a 3-page sheet 2 shows
                            ' 1 and sheet 3 starts at 4.
                            CallByName(CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(125292), CallType.Get, i + 1, 3), GetResourceString(44630), CallType.Let, GetResourceString(13256) & pageNo & GetResourceString(40368))
                            pageNo = pageNo + pageCount
                        End If
                        ' On sheets without property 125408 set, Check2 sets property 17058 of
                        ' part 45356 to 0 and property 17058 of part 17038 to xlNone, across all
                        ' the sheet's cells.
                        If GetCheck2(Me).Checked Then
                            If CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(125408), CallType.Get) = False Then
                                CallByName(CallByName(CallByName(ExcelApp.Sheets(i), StringResources.StringResources.GetString(125292), CallType.Get), GetResourceString(45356), CallType.Get), StringResources.StringResources.GetString(17058), CallType.Let, 0)
                                CallByName(CallByName(CallByName(ExcelApp.Sheets(i), GetResourceString(125292), CallType.Get), GetResourceString(17038), CallType.Get), StringResources.StringResources.GetString(17058), CallType.Let, Excel.Constants.xlNone)
                            End If
                        End If
                    Next
                    ' After all sheets, method 114380 runs on the list sheet again. The border
                    ' range ends on row GetSheetCount(...) + 1, following the same i+1 row scheme
                    ' as the entries.
                    CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(114380), CallType.Method)
                    CallByName(CallByName(CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(8906), CallType.Get, GetResourceString(609044) & (GetSheetCount(ExcelApp.Sheets) + 1)), StringResources.StringResources.GetString(129182), CallType.Get), StringResources.StringResources.GetString(129200), CallType.Let, Excel.XlLineStyle.xlContinuous)
                    CallByName(CallByName(ExcelApp.Sheets(1), StringResources.StringResources.GetString(193948), CallType.Get, 2), StringResources.StringResources.GetString(609056), CallType.Method)
                    ' Workbooks opened here are closed with their changes saved; the active
                    ' workbook stays open and is not saved.
                    If wb_gzbf.FullName <> wb_active.FullName Then
                        wb_gzbf.Close(True)
                    End If
                Next
                ' Both windows close before ScreenUpdating is turned back on; the protected-sheet
                ' message comes last, once for the whole run.
                xsmljd.Close()
                Me.Close()
                ExcelApp.ScreenUpdating = True
                If hasProtected Then
                    MsgBox(StringResources.StringResources.GetString(609074), MsgBoxStyle.Information, GetResourceString(380))
                End If
                ExcelApp = Nothing
            Catch ex As Exception
                ' xsmljd is Nothing if the error came before the progress window was created, and
                ' may already be disposed if the error came after it closed, so both cases are
                ' checked before closing it.
                If xsmljd IsNot Nothing AndAlso Not xsmljd.IsDisposed Then
                    xsmljd.Close()
                End If
                ' ShowStartupPanel runs after any failure, whatever stage the run had reached.
                ShowStartupPanel()
            End Try
        End Sub
    End Class
End Namespace
