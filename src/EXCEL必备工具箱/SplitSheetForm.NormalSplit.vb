Imports ExcelExport
Imports ResourceStrings
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class SplitSheetForm
        Inherits System.Windows.Forms.Form

        Private Sub RunSplitClick(sender As Object, e As EventArgs)
            Dim deleteRange As String, folderPath As String, sheetName As String
            Dim headStart As Integer, chunkSize As Integer, i As Integer, headEnd As Integer
            Dim pieceStart As Integer, pieceEnd As Integer, lastColumn As Integer
            Dim groupStarts() As Integer, groupEnds() As Integer
            Dim groupCount As Integer
            Dim cellValue As Object
            Dim originalName As String
            Dim sheetNames As Dictionary(Of String, String)
            Dim fileNames As Dictionary(Of String, String)
            Dim suffix As Integer
            Dim itemName As String, fileFormat As String, rawName As String, bookName As String, targetPath As String
            Dim appendMode As Boolean, customNaming As Boolean, shouldExport As Boolean, matched As Boolean, showGridlines As Boolean
            Dim maxRow As Integer, itemCount As Integer, firstDataRow As Integer, keyColumn As Integer
            Dim lastRow As Integer, pieceCount As Integer, totalCount As Integer
            Dim folderDialog As FolderBrowserDialog
            Dim restRange As String, tailRange As String
            Dim app As Excel.Application
            Dim sourceSheet As Excel.Worksheet
            Dim pageSetup As Excel.PageSetup
            Dim groupValues() As Object
            Dim newBook As Excel.Workbook
            Dim calcMode As Integer = 0
            Try
                ' If state is missing, one reinitialisation is tried. If it still fails, the form
                ' closes and a tip window opens.
                If AddinGlobals.LastSheetName = "" Then
                    AddinGlobals.InitializeState()
                    If AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().Show()
                        Return
                    End If
                End If
                If AddinGlobals.LastSheetName = "" Then Return
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Return
                ' The mode is saved before anything changes, so the exits, including the Catch,
                ' can restore it.
                calcMode = CInt(AddinGlobals.ExcelApp.Calculation)
                targetPath = ""
                If AddinGlobals.IsWpsHost Then
                    If LCase(AddinGlobals.GetExtension(AddinGlobals.ExcelApp.ActiveWorkbook.Name, False)) = StringTable.GetString(24560) Then
                        If MsgBox(GetLocalizedText(617274), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "") = MsgBoxResult.Yes Then Return
                    End If
                End If
                deleteRange = ""
                folderPath = ""
                ' Indexes 0 and 1 must exist before grouping, because index 0 of groupValues
                ' serves as the previous value for the first row.
                ReDim groupStarts(1)
                ReDim groupEnds(1)
                ReDim groupValues(1)
                originalName = ""
                sheetNames = New Dictionary(Of String, String)
                fileNames = New Dictionary(Of String, String)
                suffix = 0
                fileFormat = ""
                If RadioButton1.Checked Then fileFormat = CStr(GetLocalizedText(28808))
                If GetXlsOption(Me).Checked Then fileFormat = StringTable.GetString(24560)
                If RadioButton3.Checked Then fileFormat = StringTable.GetString(617522)
                appendMode = chkADD.Checked
                customNaming = GetNamingOption(Me).Checked
                bookName = IO.Path.GetFileNameWithoutExtension(AddinGlobals.ExcelApp.ActiveWorkbook.Name)
                If customNaming Then
                    If CStr(ReadSetting(StringTable.GetString(86712))) = "" Then
                        MsgBox(StringTable.GetString(424990), MsgBoxStyle.Information, StringTable.GetString(11940))
                        Return
                    End If
                End If
                If GetHeaderRowsCheck(Me).Checked Then
                    headStart = CInt(StartCounter.Value)
                    headEnd = CInt(EndCounter.Value)
                Else
                    headStart = 0
                    headEnd = 0
                End If
                maxRow = CInt(ND21.Value)
                firstDataRow = CInt(GetSplitPanel(Me).Value)
                If Option3.Checked Then chunkSize = CInt(GetNumericUpDown1(Me).Value)
                If ModeRadio.Checked Then
                    keyColumn = Validation.ExcelHelper.ColumnLettersToIndex(cCOL.Text)
                    If keyColumn = 0 Then
                        MsgBox(StringTable.GetString(617532), MsgBoxStyle.Information, StringTable.GetString(380))
                        cCOL.Focus()
                        Return
                    End If
                End If
                ' Data must begin below the header, because the delete ranges assume the header
                ' ends before the first piece starts.
                If firstDataRow <= headEnd Then
                    MsgBox(StringTable.GetString(617568), MsgBoxStyle.Information, GetLocalizedText(11940))
                    GetSplitPanel(Me).Focus()
                    Return
                End If
                app = AddinGlobals.ExcelApp
                sourceSheet = CType(app.ActiveSheet, Excel.Worksheet)
                originalName = sourceSheet.Name
                sheetName = sourceSheet.Name
                If sourceSheet.UsedRange.Columns.Count + CallByName(sourceSheet.UsedRange.Columns(1), CStr(GetLocalizedText(8954)), CallType.Get) - 1 = sourceSheet.Columns.Count Then
                    ' Answering Yes closes the form without splitting.
                    If MsgBox(StringTable.GetString(617616) & CStr(FormatCount(sourceSheet.Columns.Count)) & CStr(GetLocalizedText(617652)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Me.Close()
                        Return
                    End If
                End If
                If Not Check3.Checked Then
                    Me.Hide()
                    folderDialog = New FolderBrowserDialog()
                    folderDialog.Description = CStr(GetLocalizedText(137152))
                    ' The dialog starts at the workbook's folder only when the workbook has been
                    ' saved, since an unsaved workbook has an empty Path.
                    If app.ActiveWorkbook.Path <> "" Then folderDialog.SelectedPath = app.ActiveWorkbook.Path
                    folderDialog.ShowNewFolderButton = True
                    If folderDialog.ShowDialog() <> DialogResult.OK Then
                        Me.Show()
                        Return
                    End If
                    folderPath = folderDialog.SelectedPath
                    ' Paths below are built by concatenation, so the folder must end with a
                    ' separator.
                    If Strings.Right(folderPath, 1) <> CStr(GetLocalizedText(400)) Then folderPath = folderPath & StringTable.GetString(400)
                    DialogRequestSetter.Bind(PropertyReader.GetResource(GetSettings(), PropertyReader.FileSystem), folderPath, DialogRequestSetter.CreateDirectory)
                    Me.Show()
                End If
                showGridlines = app.ActiveWindow.DisplayGridlines
                ' Calculation stays manual while the pieces are built, so each delete does not
                ' recalculate. The saved mode is put back on the early returns below and at the
                ' end.
                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual

                '按行拆分
                If GetOption1(Me).Checked Then
                    lastRow = Validation.ExcelHelper.GetLastRow(sourceSheet, 0)
                    ' More than 100,000 rows needs explicit confirmation. Any answer but Yes
                    ' restores calculation and stops.
                    If lastRow > 100000 Then
                        If MsgBox(String.Format(StringTable.GetString(617712), lastRow), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                            AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                            Return
                        End If
                    End If
                    If lastRow <= 0 Then
                        MsgBox(GetLocalizedText(617798), MsgBoxStyle.Information, GetLocalizedText(380))
                        AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                        Return
                    End If
                    If GetCheckBox1(Me).Checked Then
                        ' The cap keeps only data above maxRow: with maxRow 501, lastRow becomes
                        ' at most 500. It can push lastRow to 0 or below, so the emptiness check
                        ' is repeated after it.
                        If lastRow >= maxRow Then lastRow = maxRow - 1
                    End If
                    If lastRow <= 0 Then
                        MsgBox(GetLocalizedText(617834), MsgBoxStyle.Information, StringTable.GetString(380))
                        AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                        Return
                    End If
                    If Option3.Checked Then
                        ' The piece count is the number of data rows divided by chunkSize, rounded
                        ' up. Example: firstDataRow 2, lastRow 105, chunkSize 10 gives 104 rows,
                        ' so 11 pieces, and the last holds 4 rows.
                        If (lastRow - (firstDataRow - 1)) Mod chunkSize <> 0 Then
                            pieceCount = (lastRow - (firstDataRow - 1)) \ chunkSize + 1
                        Else
                            pieceCount = (lastRow - (firstDataRow - 1)) \ chunkSize
                        End If
                        i = MsgBox(CStr(GetLocalizedText(617886)) & pieceCount & StringTable.GetString(617912), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetLocalizedText(380))
                        If i <> MsgBoxResult.Yes Then
                            AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                            Return
                        End If
                    End If
                    If ModeRadio.Checked Then
                        ' Sorting is offered only when cell contents are not protected.
                        If Not sourceSheet.ProtectContents Then
                            If MsgBox(StringTable.GetString(617932), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                Try
                                    With sourceSheet
                                        .Sort.SortFields.Clear()
                                        ' This sorts the source sheet in place by the key column,
                                        ' so equal keys become contiguous and form one group each.
                                        ' Whole rows from firstDataRow to lastRow are sorted with
                                        ' no header, so header rows never move.
                                        .Sort.SortFields.Add(.Range(.Cells(firstDataRow, keyColumn), .Cells(lastRow, keyColumn)), , Excel.XlSortOrder.xlAscending)
                                        With .Sort
                                            .SetRange(sourceSheet.Rows(firstDataRow & StringTable.GetString(8970) & lastRow))
                                            .Header = Excel.XlYesNoGuess.xlNo
                                            .Apply()
                                        End With
                                    End With
                                Catch ex As Exception
                                    ' If sorting fails the user may continue unsorted, and then
                                    ' repeated keys produce separate groups.
                                    If MsgBox(GetLocalizedText(618092), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                                        AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                                        Return
                                    End If
                                End Try
                            End If
                        End If
                        ' groupValues(0) stays Nothing, whose text is empty. The first non-blank
                        ' key therefore always differs from it and opens group 1.
                        groupStarts(0) = 0
                        groupValues(1) = Nothing
                        groupCount = 0
                        ' Blank and error keys never open a group; those rows stay in the group
                        ' above them. Rows before the first non-blank key belong to no exported
                        ' group, because export starts at group 1 and index 0 is never used.
                        For i = firstDataRow To lastRow
                            ' app.Cells reads from the active sheet, which is still sourceSheet
                            ' here. No sheet or workbook is added until the export loop.
                            cellValue = CallByName(app.Cells(i, keyColumn), StringTable.GetString(21678), CallType.Get)
                            ' Error values and one marker text are treated like blanks.
                            If Not IsErrorValue(cellValue) And CStr(cellValue) <> CStr(GetLocalizedText(92380)) Then
                                If CStr(cellValue) <> "" Then
                                    ' A new group opens when the key's text changes, or when the
                                    ' text is the same but the raw values compare unequal. Only
                                    ' the previous group's value is compared, so a key that
                                    ' reappears after a different key opens a second group with
                                    ' the same value. Sorting is offered above so that equal keys
                                    ' become one run.
                                    If CStr(cellValue) <> CStr(groupValues(groupCount)) Or (CStr(cellValue) = CStr(groupValues(groupCount)) AndAlso cellValue <> groupValues(groupCount)) Then
                                        groupCount = groupCount + 1
                                        ReDim Preserve groupEnds(groupCount)
                                        ' Closing the previous group here keeps the rule that
                                        ' group k covers groupStarts(k) through groupEnds(k).
                                        ' Example: key A at rows 2-4, B at rows 5-9 and lastRow 9
                                        ' give starts {_,2,5} and ends {1,4,9}. The slot at index
                                        ' 0 is not used.
                                        groupEnds(groupCount - 1) = i - 1
                                        ReDim Preserve groupStarts(groupCount)
                                        groupStarts(groupCount) = i
                                        ReDim Preserve groupValues(groupCount)
                                        groupValues(groupCount) = cellValue
                                    End If
                                End If
                            End If
                        Next
                        ' The last group has no later key to close it, so it runs to lastRow.
                        groupEnds(groupCount) = lastRow
                        itemCount = 0
                        ' itemCount counts the comma-separated selection when there is one,
                        ' otherwise the groups. It only feeds the prompt. The loop still walks
                        ' every group and filters it against the selection.
                        If SelectedSheetName <> "" Then
                            itemCount = UBound(SelectedSheetName.Split(New Char() {","c})) + 1
                        Else
                            itemCount = groupCount
                        End If
                        If itemCount = 0 Then
                            MsgBox(CStr(GetLocalizedText(42350)) & Validation.ExcelHelper.ColumnIndexToLetters(keyColumn) & StringTable.GetString(618188) & Validation.ExcelHelper.ColumnIndexToLetters(keyColumn) & StringTable.GetString(618292), MsgBoxStyle.Information, StringTable.GetString(380))
                            AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                            Return
                        End If
                        i = MsgBox(StringTable.GetString(617886) & itemCount & StringTable.GetString(617912), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringTable.GetString(380))
                        If i <> MsgBoxResult.Yes Then
                            AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                            Return
                        End If
                    End If
                    app.ScreenUpdating = False
                    app.DisplayAlerts = False
                    If GetOption3(Me).Checked Then totalCount = pieceCount
                    ' totalCount follows the mode: pieceCount for fixed-size pieces and groupCount
                    ' for key groups.
                    If ModeRadio.Checked Then totalCount = groupCount
                    app.ScreenUpdating = False
                    ApplyFrameVisibility(True)
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = totalCount
                    If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized
                    ' This is skipped when the sheet is protected.
                    If Not IsSheetProtected(sourceSheet) Then
                        If ChkYXX.Checked Then
                            ' Shapes are set to move and size with their cells so that they follow
                            ' their rows when rows are deleted from a copy. This changes placement
                            ' on the source sheet itself. Ink, comments and form controls are left
                            ' alone, and a shape that refuses the change is skipped.
                            For Each shape As Excel.Shape In sourceSheet.Shapes
                                If shape.Type <> Microsoft.Office.Core.MsoShapeType.msoInk AndAlso shape.Type <> Microsoft.Office.Core.MsoShapeType.msoComment AndAlso shape.Type <> Microsoft.Office.Core.MsoShapeType.msoFormControl Then
                                    Try
                                        If shape.Placement <> Excel.XlPlacement.xlMoveAndSize Then
                                            shape.Placement = Excel.XlPlacement.xlMoveAndSize
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If
                    End If
                    For i = 1 To totalCount
                        ' Piece i takes chunkSize rows counted from firstDataRow. Example:
                        ' firstDataRow 2, chunkSize 10 gives piece 1 as rows 2-11 and piece 2 as
                        ' rows 12-21. The last piece's end may pass lastRow.
                        If Option3.Checked Then pieceStart = (i - 1) * chunkSize + firstDataRow
                        If ModeRadio.Checked Then pieceStart = groupStarts(i)
                        If Option3.Checked Then pieceEnd = i * chunkSize + firstDataRow - 1
                        If ModeRadio.Checked Then pieceEnd = groupEnds(i)
                        shouldExport = True
                        If GetOptionBox(Me).Checked Then
                            If SelectedSheetName <> "" Then
                                matched = False
                                For Each selectedItem As String In SelectedSheetName.Split(New Char() {","c})
                                    ' Matching uses the exact text of the group value. A value
                                    ' containing a comma can never match, because the selection is
                                    ' split on commas.
                                    If selectedItem = CStr(groupValues(i)) Then
                                        matched = True
                                        Exit For
                                    End If
                                Next
                                If Not matched Then shouldExport = False
                            End If
                        End If
                        If shouldExport Then
                            ' The whole sheet is copied before Add because the paste below targets
                            ' app.Cells, which refers to the new sheet or workbook once it becomes
                            ' active.
                            sourceSheet.Cells.Copy()
                            pageSetup = Nothing
                            ' This is taken before Add, while the source sheet still supplies the
                            ' settings. The target sheet exists only afterwards.
                            If ChkYXX.Checked Then pageSetup = sourceSheet.PageSetup
                            If Check3.Checked Then
                                app.Sheets.Add(, app.Sheets(app.Sheets.Count))
                            Else
                                app.Workbooks.Add()
                            End If
                            If ChkYXX.Checked Then
                                CallByName(app.ActiveSheet, CStr(GetLocalizedText(38148)), CallType.Method)
                                Try
                                    With CType(app.ActiveSheet, Excel.Worksheet).PageSetup
                                        ' Each setting is copied in its own Try, so one value the
                                        ' new sheet rejects does not stop the remaining settings.
                                        Try
                                            .LeftMargin = pageSetup.LeftMargin
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .RightMargin = pageSetup.RightMargin
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .TopMargin = pageSetup.TopMargin
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .BottomMargin = pageSetup.BottomMargin
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .HeaderMargin = pageSetup.HeaderMargin
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .FooterMargin = pageSetup.FooterMargin
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .Orientation = pageSetup.Orientation
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .PaperSize = pageSetup.PaperSize
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .Zoom = pageSetup.Zoom
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .FitToPagesWide = pageSetup.FitToPagesWide
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .FitToPagesTall = pageSetup.FitToPagesTall
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .PrintArea = pageSetup.PrintArea
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .PrintTitleRows = pageSetup.PrintTitleRows
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .PrintTitleColumns = pageSetup.PrintTitleColumns
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .LeftHeader = pageSetup.LeftHeader
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .CenterHeader = pageSetup.CenterHeader
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .RightHeader = pageSetup.RightHeader
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .LeftFooter = pageSetup.LeftFooter
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .CenterFooter = pageSetup.CenterFooter
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .RightFooter = pageSetup.RightFooter
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .CenterHorizontally = pageSetup.CenterHorizontally
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .CenterVertically = pageSetup.CenterVertically
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .Draft = pageSetup.Draft
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .BlackAndWhite = pageSetup.BlackAndWhite
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .Order = pageSetup.Order
                                        Catch ex As Exception
                                        End Try
                                        Try
                                            .FirstPageNumber = pageSetup.FirstPageNumber
                                        Catch ex As Exception
                                        End Try
                                    End With
                                Catch ex As Exception
                                End Try
                                ' With layout copying on, values are pasted into the new sheet
                                ' unless SkipBlankCheck is checked. If that paste fails a
                                ' late-bound assignment is tried, and a failure there is ignored.
                                If Not SkipBlankCheck.Checked Then
                                    Try
                                        app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValues, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                                    Catch ex As Exception
                                        Try
                                            CallByName(CallByName(app.ActiveSheet, CStr(GetLocalizedText(49280)), CallType.Get), CStr(GetLocalizedText(50032)), CallType.Let, CallByName(CallByName(app.ActiveSheet, StringTable.GetString(49280), CallType.Get), StringTable.GetString(21678), CallType.Get))
                                        Catch ex2 As Exception
                                        End Try
                                    End Try
                                End If
                            Else
                                ' Formulas or values go in first. Formats are a separate paste so
                                ' they apply in both cases.
                                If SkipBlankCheck.Checked Then
                                    app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteFormulas, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                                Else
                                    app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValues, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                                End If
                                app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            End If
                            app.ActiveWindow.DisplayGridlines = showGridlines
                            restRange = ""
                            tailRange = ""
                            ' restRange holds the rows after the piece with a leading separator,
                            ' so it can be appended to another range. tailRange holds the same
                            ' rows on their own. Both stay empty when the piece reaches lastRow,
                            ' so an overshooting last piece needs no clamp.
                            If pieceEnd + 1 <= lastRow Then restRange = StringTable.GetString(12048) & (pieceEnd + 1) & StringTable.GetString(8970) & lastRow
                            If pieceEnd + 1 <= lastRow Then tailRange = (pieceEnd + 1) & CStr(GetLocalizedText(8970)) & lastRow
                            ' Each piece starts as a full copy of the sheet, and then every row
                            ' outside the header and this piece is deleted. There are three
                            ' layouts: no header, a header starting at row 1 with nothing above
                            ' it, and a lower header, where the rows above it go too. Example:
                            ' header 1-2, piece 12-21, lastRow 105 deletes rows 3-11 and 22-105.
                            If headStart = 0 And headEnd = 0 Then
                                If pieceStart <= 1 Then
                                    deleteRange = tailRange
                                Else
                                    deleteRange = CStr(GetLocalizedText(56528)) & (pieceStart - 1) & restRange
                                End If
                            ElseIf headStart <= 1 Then
                                ' When the piece starts right after the header there is no gap to
                                ' remove, only the rows after the piece.
                                If pieceStart <> headEnd + 1 Then
                                    deleteRange = (headEnd + 1) & CStr(GetLocalizedText(8970)) & (pieceStart - 1) & restRange
                                Else
                                    deleteRange = tailRange
                                End If
                            Else
                                If pieceStart <> headEnd + 1 Then
                                    deleteRange = StringTable.GetString(56528) & (headStart - 1) & StringTable.GetString(12048) & (headEnd + 1) & StringTable.GetString(8970) & (pieceStart - 1) & restRange
                                Else
                                    deleteRange = CStr(GetLocalizedText(56528)) & (headStart - 1) & restRange
                                End If
                            End If
                            If ModeRadio.Checked And Not Check2.Checked Then
                                Try
                                    CallByName(app.Columns(keyColumn), CStr(GetLocalizedText(38084)), CallType.Method)
                                Catch ex As Exception
                                End Try
                            End If
                            ' The range is empty when nothing lies outside the piece, for example
                            ' with no header and one piece covering every row. Delete is skipped
                            ' then.
                            If deleteRange <> "" Then app.Range(deleteRange).Delete()
                            CallByName(app.Cells(1, 1), StringTable.GetString(13336), CallType.Method)
                            CopySheetLayout(sourceSheet, CType(app.ActiveSheet, Excel.Worksheet))
                            ' New workbooks get the source sheet's name, while new sheets are
                            ' named further down.
                            If Not GetCheck3(Me).Checked Then CallByName(app.ActiveSheet, CStr(GetLocalizedText(8238)), CallType.Let, originalName)
                            If Option3.Checked Then
                                If GetCheck3(Me).Checked Then
                                    CallByName(app.ActiveSheet, StringTable.GetString(8238), CallType.Let, sheetName & StringTable.GetString(26536) & i)
                                Else
                                    If fileFormat = CStr(GetLocalizedText(24560)) Then
                                        targetPath = folderPath & sheetName & CStr(GetLocalizedText(26536)) & i & CStr(GetLocalizedText(24896))
                                    ElseIf fileFormat = StringTable.GetString(28808) Then
                                        targetPath = folderPath & sheetName & StringTable.GetString(26536) & i & StringTable.GetString(24422)
                                    ElseIf fileFormat = StringTable.GetString(617522) Then
                                        targetPath = folderPath & sheetName & StringTable.GetString(26536) & i & CStr(GetLocalizedText(424494))
                                    End If
                                    If customNaming Then targetPath = SetFileName(targetPath, sheetName, bookName, i, "", "")
                                    ' In docked mode the saved calculation mode is restored before
                                    ' each export.
                                    If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                                    newBook = app.ActiveWorkbook
                                    ExportWorkbook(newBook, fileFormat, targetPath, appendMode)
                                    ' TopMost is raised and then dropped to bring the form back in
                                    ' front of the new workbook without keeping it above every
                                    ' window.
                                    Me.TopMost = True
                                    Me.Show()
                                    Me.TopMost = False
                                End If
                            End If
                            If ModeRadio.Checked Then
                                itemName = CStr(groupValues(i))
                                ' Characters are stripped from the key before it becomes a name,
                                ' and Clean then removes non-printable characters.
                                itemName = Replace(itemName, StringTable.GetString(8970), "")
                                itemName = Replace(itemName, CStr(GetLocalizedText(56172)), "")
                                itemName = Replace(itemName, CStr(GetLocalizedText(400)), "")
                                itemName = Replace(itemName, CStr(GetLocalizedText(12594)), "")
                                itemName = Replace(itemName, StringTable.GetString(26826), "")
                                itemName = Replace(itemName, StringTable.GetString(5794), "")
                                itemName = Replace(itemName, StringTable.GetString(43570), "")
                                itemName = Replace(itemName, StringTable.GetString(21486), "")
                                itemName = Replace(itemName, StringTable.GetString(79756), "")
                                itemName = Replace(itemName, CStr(GetLocalizedText(146028)), "")
                                itemName = AddinGlobals.ExcelApp.WorksheetFunction.Clean(itemName)
                                ' rawName keeps the cleaned key before any index or sheet-name
                                ' prefix, and this is what SetFileName receives.
                                rawName = itemName
                                ' Unless CheckBox2 is checked, the group number is prefixed, which
                                ' also keeps names distinct.
                                If Not CheckBox2.Checked Then itemName = i & StringTable.GetString(26536) & itemName
                                If Check3.Checked Then
                                    ' Sheet names are cut to 31 characters, which is Excel's
                                    ' limit.
                                    If Len(itemName) > 31 Then itemName = Strings.Left(itemName, 31)
                                    itemName = itemName.Replace(CStr(GetLocalizedText(52428)), StringTable.GetString(7862))
                                    itemName = itemName.Replace(StringTable.GetString(52434), StringTable.GetString(7412))
                                    ' sheetNames holds only names given during this run, not
                                    ' sheets already in the workbook. On a clash the name is
                                    ' shortened to 28 characters and numbers are appended until it
                                    ' is unused.
                                    If sheetNames.ContainsKey(itemName) Then
                                        suffix = 0
                                        itemName = Strings.Left(itemName, 28)
                                        Dim baseName As String = itemName
                                        Do While sheetNames.ContainsKey(itemName)
                                            suffix = suffix + 1
                                            itemName = baseName & suffix
                                        Loop
                                    End If
                                    sheetNames(itemName) = ""
                                    CallByName(app.ActiveSheet, CStr(GetLocalizedText(8238)), CallType.Let, itemName)
                                Else
                                    If Not GetCheckBox2(Me).Checked Then itemName = sheetName & CStr(GetLocalizedText(26536)) & itemName
                                    ' fileNames tracks only names produced in this run, and a
                                    ' clash gets the loop index appended. Files already in the
                                    ' folder are not checked here.
                                    If fileNames.ContainsKey(itemName) Then itemName = itemName & i
                                    fileNames(itemName) = ""
                                    If fileFormat = StringTable.GetString(24560) Then
                                        targetPath = folderPath & itemName & StringTable.GetString(24896)
                                    ElseIf fileFormat = StringTable.GetString(28808) Then
                                        targetPath = folderPath & itemName & StringTable.GetString(24422)
                                    ElseIf fileFormat = CStr(GetLocalizedText(617522)) Then
                                        targetPath = folderPath & itemName & StringTable.GetString(424494)
                                    End If
                                    If customNaming Then targetPath = SetFileName(targetPath, sheetName, bookName, i, rawName, "")
                                    If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                                    newBook = app.ActiveWorkbook
                                    ExportWorkbook(newBook, fileFormat, targetPath, appendMode)
                                    Me.TopMost = True
                                    Me.Show()
                                    Me.TopMost = False
                                End If
                            End If
                            If ModeRadio.Checked Then
                                If SelectedSheetName <> "" Then itemCount = UBound(SelectedSheetName.Split(New Char() {","c})) + 1
                            End If
                            ProgressBar1.Value += 1
                            Me.TopMost = True
                            Me.Show()
                            Me.TopMost = False
                            ' DoEvents lets the form handle a cancel click, which sets StateFlag.
                            ' Cancel is checked once per exported piece, so the current piece
                            ' always finishes.
                            Application.DoEvents()
                            If StateFlag Then
                                If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                                AddinGlobals.ExcelApp.ScreenUpdating = True
                                AddinGlobals.ExcelApp.DisplayAlerts = True
                                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                                Return
                            End If
                        End If
                    Next
                End If

                '按列拆分
                If GetOption2(Me).Checked Then
                    lastColumn = CInt(sourceSheet.UsedRange.Columns.Count + CallByName(sourceSheet.UsedRange.Cells(1), CStr(GetLocalizedText(8954)), CallType.Get) - 1)
                    ' lastColumn steps left while its whole column has no non-empty cell, so
                    ' trailing empty columns are not counted as pieces.
                    For i = lastColumn To 1 Step -1
                        If app.WorksheetFunction.CountA(app.Columns(lastColumn)) <> 0 Then Exit For
                        lastColumn = lastColumn - 1
                    Next
                    If Option3.Checked Then
                        ' In column mode firstDataRow is the first data column. Example:
                        ' firstDataRow 2, lastColumn 25, chunkSize 5 gives 24 columns, so 5
                        ' pieces.
                        If (lastColumn - (firstDataRow - 1)) Mod chunkSize <> 0 Then
                            pieceCount = (lastColumn - (firstDataRow - 1)) \ chunkSize + 1
                        Else
                            pieceCount = (lastColumn - (firstDataRow - 1)) \ chunkSize
                        End If
                        i = MsgBox(StringTable.GetString(617886) & pieceCount & CStr(GetLocalizedText(617912)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetLocalizedText(380))
                        If i <> MsgBoxResult.Yes Then
                            AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                            Return
                        End If
                    End If
                    If GetOption3(Me).Checked Then totalCount = pieceCount
                    app.ScreenUpdating = False
                    app.DisplayAlerts = False
                    ApplyFrameVisibility(True)
                    GetProgressBar(Me).Value = 0
                    ProgressBar1.Maximum = totalCount
                    If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized
                    For i = 1 To totalCount
                        sourceSheet.Cells.Copy()
                        If GetCheck3(Me).Checked Then
                            app.Sheets.Add(, app.Sheets(app.Sheets.Count))
                        Else
                            app.Workbooks.Add()
                        End If
                        If GetModeCheck(Me).CheckState = CheckState.Checked Then
                            app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteFormulas, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                        Else
                            app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValues, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                        End If
                        app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                        app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteComments, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                        If GetChkYxx(Me).Checked Then app.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValidation, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                        app.ActiveWindow.DisplayGridlines = showGridlines
                        ' Piece i spans columns pieceStart to pieceEnd, using the same arithmetic
                        ' as for rows.
                        If Option3.Checked Then pieceStart = (i - 1) * chunkSize + firstDataRow
                        If Option3.Checked Then pieceEnd = i * chunkSize + firstDataRow - 1
                        If headStart = 0 And headEnd = 0 Then
                            If pieceStart <= 1 Then
                                ' Deletion runs to the sheet's last column rather than lastColumn,
                                ' so nothing to the right of the piece survives.
                                deleteRange = strL(pieceEnd + 1) & StringTable.GetString(8970) & strL(app.Cells.Columns.Count)
                            Else
                                deleteRange = StringTable.GetString(546120) & strL(pieceStart - 1) & CStr(GetLocalizedText(12048)) & strL(pieceEnd + 1) & StringTable.GetString(8970) & strL(app.Cells.Columns.Count)
                            End If
                        ElseIf headStart <= 1 Then
                            If pieceStart <> headEnd + 1 Then
                                deleteRange = strL(headEnd + 1) & StringTable.GetString(8970) & strL(pieceStart - 1) & CStr(GetLocalizedText(12048)) & strL(pieceEnd + 1) & CStr(GetLocalizedText(8970)) & strL(app.Cells.Columns.Count)
                            Else
                                deleteRange = strL(pieceEnd + 1) & CStr(GetLocalizedText(8970)) & strL(app.Cells.Columns.Count)
                            End If
                        Else
                            If pieceStart <> headEnd + 1 Then
                                deleteRange = StringTable.GetString(546120) & strL(headStart - 1) & StringTable.GetString(12048) & strL(headEnd + 1) & StringTable.GetString(8970) & strL(pieceStart - 1) & CStr(GetLocalizedText(12048)) & strL(pieceEnd + 1) & StringTable.GetString(8970) & strL(app.Cells.Columns.Count)
                            Else
                                deleteRange = StringTable.GetString(546120) & strL(headStart - 1) & StringTable.GetString(12048) & strL(pieceEnd + 1) & StringTable.GetString(8970) & strL(app.Cells.Columns.Count)
                            End If
                        End If
                        app.Range(deleteRange).Delete()
                        CallByName(app.Cells(1, 1), StringTable.GetString(13336), CallType.Method)
                        CopySheetLayout(sourceSheet, CType(app.ActiveSheet, Excel.Worksheet))
                        If Not Check3.Checked Then CallByName(app.ActiveSheet, StringTable.GetString(8238), CallType.Let, originalName)
                        If Option3.Checked Then
                            If Check3.Checked Then
                                CallByName(app.ActiveSheet, CStr(GetLocalizedText(8238)), CallType.Let, sheetName & CStr(GetLocalizedText(26536)) & i)
                            Else
                                If fileFormat = StringTable.GetString(24560) Then
                                    targetPath = folderPath & sheetName & CStr(GetLocalizedText(26536)) & i & StringTable.GetString(24896)
                                ElseIf fileFormat = StringTable.GetString(28808) Then
                                    targetPath = folderPath & sheetName & CStr(GetLocalizedText(26536)) & i & StringTable.GetString(24422)
                                ElseIf fileFormat = CStr(GetLocalizedText(617522)) Then
                                    targetPath = folderPath & sheetName & StringTable.GetString(26536) & i & StringTable.GetString(424494)
                                End If
                                If customNaming Then targetPath = SetFileName(targetPath, sheetName, bookName, i, "", "")
                                If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                                newBook = app.ActiveWorkbook
                                ExportWorkbook(newBook, fileFormat, targetPath, appendMode)
                                Me.TopMost = True
                                Me.Show()
                                Me.TopMost = False
                            End If
                        End If
                        ProgressBar1.Value += 1
                        Me.TopMost = True
                        Me.Show()
                        Me.TopMost = False
                        Application.DoEvents()
                        If StateFlag Then
                            If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                            Return
                        End If
                    Next
                End If

                If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                app.Calculation = CType(calcMode, Excel.XlCalculation)
                app.ScreenUpdating = True
                app.DisplayAlerts = True
                ApplyFrameVisibility(False)
                If Not AddinGlobals.IsInitialized Then Me.Close()
                MsgBox(GetLocalizedText(618328), MsgBoxStyle.Information, StringTable.GetString(380))
                app = Nothing
            Catch ex As Exception
                ' Any failure restores the saved calculation mode before the add-in state is
                ' reset.
                AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub
    End Class
End Namespace
