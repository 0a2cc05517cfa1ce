Imports System.IO
Imports System.Text
Imports System.Xml
Imports Ionic.Zip
Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ExportPicturesForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Collects picture names from the live sheet in the range and selection modes, or counts
        ''' pictures in the sheet and workbook modes. It then opens each workbook file as a zip
        ''' package and extracts every picture part that a drawing anchor references. The counts of
        ''' saved and duplicate files are reported at the end.
        ''' </summary>
        Private Sub ExportSheetPictures(sender As Object, e As EventArgs)
            Dim addBookName As Boolean
            Dim addSheetName As Boolean
            Dim isR1 As Boolean
            Dim isR2 As Boolean
            Dim isR3 As Boolean
            Dim isR4 As Boolean
            Dim isR5 As Boolean
            Dim overwrite As Boolean
            Dim includeSheet As Boolean
            Dim hasMarker As Boolean
            Dim isMatched As Boolean
            Dim offsetMode As String
            Dim bookPrefix As String
            Dim sheetPrefix As String
            Dim savePath As String
            Dim outName As String
            Dim shapeId As String
            Dim shapeName As String
            Dim picName As String
            Dim shapeText As String
            Dim selShapeText As String
            Dim pictureCount As Integer
            Dim progressMax As Integer
            Dim savedCount As Integer
            Dim duplicateCount As Integer
            Dim selCount As Integer
            Dim rowIndex As Integer
            Dim columnIndex As Integer
            Dim selRow As Integer
            Dim selCol As Integer
            Dim cellRow As Integer
            Dim cellCol As Integer
            Dim colOffset As Double
            Dim rowOffset As Double
            Dim shapeNames As Dictionary(Of Integer, String)
            Dim openWorkbooks As List(Of String)
            Dim areas As List(Of Validation.ExcelHelper.AreaBounds)
            Dim sheetNameDic As Dictionary(Of String, String)
            Dim drawingDic As Dictionary(Of String, String)
            Dim folderDialog As FolderBrowserDialog
            Dim fs As FileStream
            Dim xml As xmlClass
            Dim nsManager As XmlNamespaceManager
            Dim drawingXml As XmlDocument
            Dim topLeft As Excel.Range
            Dim selCell As Excel.Range
            Dim shapeRange As Excel.ShapeRange

            ' If no sheet name can be loaded, this form closes, ZCTIP is shown modally, and
            ' nothing is exported.
            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                ExcelExport.AddinGlobals.LoadLastSheetName()
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Dim registerForm As New ZCTIP()
                    registerForm.ShowDialog()
                    Exit Sub
                End If
            End If

            Dim embedId As String = ""
            Dim targetPath As String = ""
            Dim fileList As New List(Of String)
            Dim filePath As String = ""
            Dim wb As Excel.Workbook = Nothing
            Dim ws As Excel.Worksheet = Nothing
            Dim activeSheetName As String = ""
            Dim selRange As Excel.Range = Nothing
            Dim zip As ZipFile = Nothing
            Dim propNode As XmlNode = Nothing

            Try
                addBookName = GJ_HasFNname.Checked
                addSheetName = GJ_HasSheetName.Checked
                bookPrefix = ""
                sheetPrefix = ""
                isR1 = GJ_R1.Checked
                isR2 = GJ_R2.Checked
                isR3 = GJ_R3.Checked
                isR4 = GJ_R4.Checked
                isR5 = GJ_R5.Checked
                overwrite = GJ_Cover.Checked
                ' Every prefix used in the XPath queries below must be registered here, or
                ' SelectNodes and SelectSingleNode throw for an undefined prefix.
                nsManager = New XmlNamespaceManager(New NameTable())
                nsManager.AddNamespace(ResourceStrings.StringTable.GetString(28808), ResourceStrings.StringTable.GetString(83804))
                nsManager.AddNamespace(ResourceStrings.StringTable.GetString(83922), ResourceStrings.StringTable.GetString(83928))
                nsManager.AddNamespace(ResourceStrings.StringTable.GetString(84038), ResourceStrings.StringTable.GetString(84044))
                nsManager.AddNamespace(ResourceStrings.StringTable.GetString(84182), ResourceStrings.StringTable.GetString(84194))
                nsManager.AddNamespace(ResourceStrings.StringTable.GetString(84318), ResourceStrings.StringTable.GetString(84328))

                ' offsetMode stays empty unless OptionRadioButton is checked. Empty means files
                ' are named after the shape. Any non-empty value means they are named from a cell
                ' near the picture.
                offsetMode = ""
                If GJ_MC1.Checked Then
                    offsetMode = ""
                End If
                If OptionRadioButton.Checked Then
                    If GJ_ComboBox1.SelectedIndex = 0 Then
                        offsetMode = ResourceStrings.StringTable.GetString(137042)
                    End If
                    If GJ_ComboBox1.SelectedIndex = 1 Then
                        offsetMode = ResourceStrings.StringTable.GetString(137052)
                    End If
                    If GJ_ComboBox1.SelectedIndex = 2 Then
                        offsetMode = ResourceStrings.StringTable.GetString(137064)
                    End If
                    If GJ_ComboBox1.SelectedIndex = 3 Then
                        offsetMode = ResourceStrings.StringTable.GetString(137078)
                    End If
                    If GJ_ComboBox1.SelectedIndex = 4 Then
                        offsetMode = ResourceStrings.StringTable.GetString(137086)
                    End If
                End If

                shapeNames = New Dictionary(Of Integer, String)
                pictureCount = 0

                ' Options R1 to R5 work on the active workbook's saved file. Any other option asks
                ' the user for files.
                If isR1 OrElse isR2 OrElse isR3 OrElse isR4 OrElse isR5 Then
                    If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(138204), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    wb = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
                    ws = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                    activeSheetName = ws.Name
                    ' An empty Path means the workbook has never been saved, so there is no file
                    ' on disk to open as a package.
                    If wb.Path = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(138240), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    If Not (LCase(Path.GetExtension(wb.Name)) = ResourceStrings.StringTable.GetString(54920) Or LCase(Path.GetExtension(wb.Name)) = ResourceStrings.StringTable.GetString(54934)) Then
                        MsgBox(ResourceStrings.StringTable.GetString(138290), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If

                    ' Only in the docked state are all sheets searched for the marker text. The
                    ' form is hidden while the question is shown.
                    If ExcelExport.AddinGlobals.IsWpsHost Then
                        hasMarker = False
                        For Each sheet As Excel.Worksheet In wb.Worksheets
                            If sheet.UsedRange.Find(What:=ResourceStrings.StringTable.GetString(138372), LookIn:=Excel.XlFindLookIn.xlValues, LookAt:=Excel.XlLookAt.xlPart, SearchDirection:=Excel.XlSearchDirection.xlNext, MatchCase:=False) IsNot Nothing Then
                                hasMarker = True
                                Exit For
                            End If
                        Next
                        If hasMarker Then
                            Me.Hide()
                            If MsgBox(ResourceStrings.StringTable.GetString(138396), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                                Me.Show()
                                Exit Sub
                            End If
                            Me.Show()
                        End If
                    End If

                    ' Only the whole-workbook option skips this check, because it looks at every
                    ' sheet rather than the active one.
                    If ws.Shapes.Count = 0 Then
                        If isR1 OrElse isR2 OrElse isR3 OrElse isR4 Then
                            MsgBox(ResourceStrings.StringTable.GetString(138674), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If

                    ' The pictures are read from the file on disk, not from memory, so changes not
                    ' yet saved are not exported unless the user accepts this.
                    If Not wb.Saved Then
                        If MsgBox(ResourceStrings.StringTable.GetString(138710), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                            Exit Sub
                        End If
                    End If

                    ' A range is required here, and only then is the selection cast to Range.
                    ' Otherwise message 138820 is shown.
                    If isR1 OrElse isR2 Then
                        If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) = ResourceStrings.StringTable.GetString(8906) Then
                            selRange = CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Excel.Range)
                            If isR2 Then
                                If ws.ProtectContents Then
                                    MsgBox(ResourceStrings.StringTable.GetString(138876), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                    Exit Sub
                                End If
                                ' For R2 the selection is replaced by whatever GetRangeDetails
                                ' returns. Nothing means there is no usable range.
                                selRange = CType(GetRangeDetails(selRange), Excel.Range)
                                If selRange Is Nothing Then
                                    MsgBox(ResourceStrings.StringTable.GetString(138936), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                    Exit Sub
                                End If
                            End If
                            areas = Validation.ExcelHelper.GetAreaBounds(selRange)
                            SetGroupBoxesEnabled(True)
                            GJ_ProgressBar1.Value = 0
                            ' The maximum counts every shape, so the bar also moves for shapes
                            ' that are not pictures.
                            GJ_ProgressBar1.Maximum = ws.Shapes.Count
                            topLeft = Nothing
                            rowIndex = 0
                            columnIndex = 0
                            For Each shp As Excel.Shape In ws.Shapes
                                GJ_ProgressBar1.Value = GJ_ProgressBar1.Value + 1
                                ' DoEvents lets the form's close request set _isClosing between
                                ' shapes. Screen updating is turned back on before leaving.
                                Application.DoEvents()
                                If _isClosing Then
                                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                    Exit Sub
                                End If
                                ' A shape counts as a picture if it is an embedded or linked
                                ' picture, or if it has a picture fill.
                                If shp.Type = MsoShapeType.msoPicture OrElse shp.Type = MsoShapeType.msoLinkedPicture OrElse shp.Fill.Type = MsoFillType.msoFillPicture Then
                                    topLeft = shp.TopLeftCell
                                    rowIndex = topLeft.Row
                                    columnIndex = topLeft.Column
                                    ' TopLeftCell is the cell that holds the shape's top-left
                                    ' corner. If the left edge lies within 3 points of the next
                                    ' column's left edge, or past it, the next column counts as
                                    ' the anchor. For example, if column B's right neighbour
                                    ' starts at 96 and shp.Left is 94, then 94 + 3 = 97 >= 96 and
                                    ' the column becomes C. Cells 10 points wide or narrower are
                                    ' never nudged.
                                    If topLeft.Width > 10 Then
                                        If shp.Left + 3 >= topLeft.Offset(0, 1).Left Then
                                            columnIndex = columnIndex + 1
                                        End If
                                    End If
                                    If topLeft.Height > 10 Then
                                        If shp.Top + 3 >= topLeft.Offset(1, 0).Top Then
                                            rowIndex = rowIndex + 1
                                        End If
                                    End If
                                    ' Only pictures whose adjusted anchor cell lies inside one of
                                    ' the selected areas are kept.
                                    If Validation.ExcelHelper.FindAreaContaining(areas, rowIndex, columnIndex) Then
                                        shapeText = shp.Name
                                        ' Left and up shifts stop at 1 so Cells never gets index
                                        ' 0. Right and down shifts are not bounded. SelectedIndex
                                        ' 0 sets a mode that none of these checks match, so the
                                        ' anchor cell itself is read.
                                        If offsetMode <> "" Then
                                            If offsetMode = ResourceStrings.StringTable.GetString(137052) Then
                                                If columnIndex > 1 Then
                                                    columnIndex = columnIndex - 1
                                                End If
                                            End If
                                            If offsetMode = ResourceStrings.StringTable.GetString(137064) Then
                                                columnIndex = columnIndex + 1
                                            End If
                                            If offsetMode = ResourceStrings.StringTable.GetString(137078) Then
                                                If rowIndex > 1 Then
                                                    rowIndex = rowIndex - 1
                                                End If
                                            End If
                                            If offsetMode = ResourceStrings.StringTable.GetString(137086) Then
                                                rowIndex = rowIndex + 1
                                            End If
                                            ' The name comes from the cell property whose name is
                                            ' given by string 21678, read late-bound.
                                            shapeText = CStr(Validation.ExcelHelper.ReadCellValue(CallByName(ws.Cells(rowIndex, columnIndex), ResourceStrings.StringTable.GetString(21678), CallType.Get), False, False))
                                        End If
                                        ' Keyed by shape ID so the extraction step can match each
                                        ' drawing anchor by its shapeId. A repeated ID overwrites
                                        ' the earlier name, but pictureCount still goes up.
                                        shapeNames(shp.ID) = shapeText
                                        pictureCount = pictureCount + 1
                                    End If
                                End If
                            Next
                            SetGroupBoxesEnabled(False)
                            If isR1 AndAlso pictureCount = 0 Then
                                MsgBox(ResourceStrings.StringTable.GetString(138982), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                Exit Sub
                            End If
                            If isR2 AndAlso pictureCount = 0 Then
                                MsgBox(ResourceStrings.StringTable.GetString(139022), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                Exit Sub
                            End If
                        Else
                            MsgBox(ResourceStrings.StringTable.GetString(138820), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If

                    If isR3 Then
                        If ExcelExport.AddinGlobals.ExcelApp.Selection Is Nothing Then
                            MsgBox(ResourceStrings.StringTable.GetString(139066), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                        ' Any selection that fails the TypeName test used for ranges above enters
                        ' this branch. The first two comparisons add nothing once the last one is
                        ' true.
                        If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) = ResourceStrings.StringTable.GetString(139096) OrElse TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) = ResourceStrings.StringTable.GetString(139114) OrElse TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                            selCount = 0
                            shapeRange = CType(CallByName(ExcelExport.AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(139146), CallType.Get), Excel.ShapeRange)
                            ' The shapes are counted first only to set the progress bar maximum
                            ' before the second pass.
                            For Each countedShape As Excel.Shape In shapeRange
                                selCount = selCount + 1
                            Next
                            SetGroupBoxesEnabled(True)
                            GJ_ProgressBar1.Value = 0
                            GJ_ProgressBar1.Maximum = selCount
                            selCell = Nothing
                            selRow = 0
                            selCol = 0
                            For Each selShape As Excel.Shape In shapeRange
                                GJ_ProgressBar1.Value = GJ_ProgressBar1.Value + 1
                                Application.DoEvents()
                                If _isClosing Then
                                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                    Exit Sub
                                End If
                                If selShape.Type = MsoShapeType.msoPicture OrElse selShape.Type = MsoShapeType.msoLinkedPicture OrElse selShape.Fill.Type = MsoFillType.msoFillPicture Then
                                    selCell = selShape.TopLeftCell
                                    selRow = selCell.Row
                                    selCol = selCell.Column
                                    ' Unlike the range branch, there is no 10-point width or
                                    ' height guard here, so even narrow cells can move the anchor.
                                    If selShape.Left + 3 >= selCell.Offset(0, 1).Left Then
                                        selCol = selCol + 1
                                    End If
                                    If selShape.Top + 3 >= selCell.Offset(1, 0).Top Then
                                        selRow = selRow + 1
                                    End If
                                    selShapeText = selShape.Name
                                    If offsetMode <> "" Then
                                        If offsetMode = ResourceStrings.StringTable.GetString(137052) Then
                                            If selCol > 1 Then
                                                selCol = selCol - 1
                                            End If
                                        End If
                                        If offsetMode = ResourceStrings.StringTable.GetString(137064) Then
                                            selCol = selCol + 1
                                        End If
                                        If offsetMode = ResourceStrings.StringTable.GetString(137078) Then
                                            If selRow > 1 Then
                                                selRow = selRow - 1
                                            End If
                                        End If
                                        If offsetMode = ResourceStrings.StringTable.GetString(137086) Then
                                            selRow = selRow + 1
                                        End If
                                        selShapeText = CStr(Validation.ExcelHelper.ReadCellValue(CallByName(ws.Cells(selRow, selCol), ResourceStrings.StringTable.GetString(21678), CallType.Get), False, False))
                                    End If
                                    shapeNames(selShape.ID) = selShapeText
                                    pictureCount = pictureCount + 1
                                End If
                            Next
                        End If
                        SetGroupBoxesEnabled(False)
                        If pictureCount = 0 Then
                            ' An empty result uses the same message as an empty selection.
                            MsgBox(ResourceStrings.StringTable.GetString(139066), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If

                    ' The sheet and workbook modes only count pictures here. Their names are
                    ' worked out from the drawing XML later.
                    If isR4 Then
                        For Each picShape As Excel.Shape In ws.Shapes
                            If picShape.Type = MsoShapeType.msoPicture OrElse picShape.Type = MsoShapeType.msoLinkedPicture OrElse picShape.Fill.Type = MsoFillType.msoFillPicture Then
                                pictureCount = pictureCount + 1
                            End If
                        Next
                        If pictureCount = 0 Then
                            MsgBox(ResourceStrings.StringTable.GetString(139170), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If

                    If isR5 Then
                        ' This loop reuses ws as its control variable, so ws no longer refers to
                        ' the active sheet afterwards.
                        For Each ws In wb.Worksheets
                            For Each sheetShape As Excel.Shape In ws.Shapes
                                If sheetShape.Type = MsoShapeType.msoPicture OrElse sheetShape.Type = MsoShapeType.msoLinkedPicture OrElse sheetShape.Fill.Type = MsoFillType.msoFillPicture Then
                                    pictureCount = pictureCount + 1
                                End If
                            Next
                        Next
                        If pictureCount = 0 Then
                            MsgBox(ResourceStrings.StringTable.GetString(139206), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If

                    ' The live modes process exactly one file, the active workbook's saved path.
                    fileList.Add(wb.FullName)
                Else
                    fileList = Validation.ExcelHelper.SelectFiles(GJ_R7.Checked, GJ_ZML.Checked, ResourceStrings.StringTable.GetString(139242), "", ResourceStrings.StringTable.GetString(139264), ResourceStrings.StringTable.GetString(139334))
                    If fileList.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(139396), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If

                savePath = ""
                folderDialog = New FolderBrowserDialog()
                ' The last folder used is offered again. The config key is written only when the
                ' dialog returns OK.
                If My.Computer.FileSystem.DirectoryExists(CStr(ReadConfigValue(ResourceStrings.StringTable.GetString(17186)))) Then
                    folderDialog.SelectedPath = CStr(ReadConfigValue(ResourceStrings.StringTable.GetString(17186)))
                End If
                folderDialog.Description = ResourceStrings.StringTable.GetString(137896)
                folderDialog.ShowNewFolderButton = True
                If folderDialog.ShowDialog() = DialogResult.OK Then
                    savePath = folderDialog.SelectedPath
                    WriteConfigValue(ResourceStrings.StringTable.GetString(17186), savePath)
                End If
                If savePath = "" Then
                    Exit Sub
                End If
                ' A trailing separator is cut because string 400 is appended again when the output
                ' path is built.
                If Strings.Right(savePath, 1) = ResourceStrings.StringTable.GetString(400) Then
                    savePath = Strings.Left(savePath, Len(savePath) - 1)
                End If

                ' The bar advances per saved picture in the live modes and per file otherwise.
                progressMax = fileList.Count
                If isR1 OrElse isR2 OrElse isR3 OrElse isR4 OrElse isR5 Then
                    progressMax = pictureCount
                End If
                includeSheet = False
                SetGroupBoxesEnabled(True)
                GJ_ProgressBar1.Value = 0
                GJ_ProgressBar1.Maximum = progressMax
                savedCount = 0
                duplicateCount = 0
                openWorkbooks = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                Validation.ExcelHelper.GetOpenWorkbookNames(False)

                For fileIdx As Integer = 0 To fileList.Count - 1
                    filePath = fileList(fileIdx)
                    bookPrefix = CStr(IIf(addBookName, Path.GetFileNameWithoutExtension(filePath) & ResourceStrings.StringTable.GetString(26536), ""))
                    ' The live workbook is only needed for measuring cell sizes, and only when the
                    ' file is open in Excel. Workbooks is indexed by file name without its folder.
                    If offsetMode <> "" Then
                        If openWorkbooks.Contains(filePath) Then
                            wb = ExcelExport.AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(filePath))
                        End If
                    End If

                    Try
                        ' A file that cannot be opened as a package is reported and skipped. The
                        ' rest of the files still run.
                        zip = New ZipFile(filePath, Encoding.Default)
                    Catch ex As Exception
                        MsgBox(ResourceStrings.StringTable.GetString(139454) & filePath & ResourceStrings.StringTable.GetString(139464), MsgBoxStyle.Information)
                        Continue For
                    End Try

                    If Not (isR1 OrElse isR2 OrElse isR3 OrElse isR4 OrElse isR5) Then
                        GJ_ProgressBar1.Value = GJ_ProgressBar1.Value + 1
                    End If
                    Application.DoEvents()
                    ' Cancelling puts back the three application settings before returning.
                    If _isClosing Then
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        zip.Dispose()
                        Exit Sub
                    End If

                    xml = New xmlClass(zip)
                    sheetNameDic = xml.GetSheetNameDic(True)
                    drawingDic = xml.GetDrawingXMLfileDic()

                    For Each sheetKey As String In drawingDic.Keys
                        ' The range, selection and active-sheet modes take only the drawing part
                        ' of the sheet named activeSheetName. The other modes take every sheet.
                        If isR1 OrElse isR2 OrElse isR3 OrElse isR4 Then
                            includeSheet = False
                            If sheetKey = activeSheetName Then
                                includeSheet = True
                            End If
                        Else
                            includeSheet = True
                        End If
                        If includeSheet Then
                            If offsetMode <> "" Then
                                If openWorkbooks.Contains(filePath) Then
                                    ws = CType(wb.Sheets(sheetKey), Excel.Worksheet)
                                End If
                            End If
                            If addSheetName Then
                                ' The same three strings are removed here that are replaced in
                                ' file names below, so the sheet prefix follows the same rule.
                                sheetPrefix = sheetKey.Replace(ResourceStrings.StringTable.GetString(26832), "").Replace(ResourceStrings.StringTable.GetString(26838), "").Replace(ResourceStrings.StringTable.GetString(26844), "")
                                If sheetPrefix <> "" Then
                                    sheetPrefix = sheetPrefix & ResourceStrings.StringTable.GetString(26536)
                                End If
                            Else
                                sheetPrefix = ""
                            End If
                            ' targetPath first holds the entry path of the drawing part. It is
                            ' reused later for the output file path.
                            targetPath = ResourceStrings.StringTable.GetString(139510) & drawingDic(sheetKey)
                            cellRow = 0
                            cellCol = 0
                            shapeId = ""
                            shapeName = ""
                            picName = ""
                            colOffset = 0
                            rowOffset = 0
                            isMatched = True
                            If zip.EntryFileNames.Contains(targetPath) Then
                                drawingXml = New XmlDocument()
                                xmlClass.LoadXml(drawingXml, zip, targetPath)
                                ' Both anchor kinds are scanned in turn, and each anchor found is
                                ' handled the same way.
                                Dim anchorTags As String() = {ResourceStrings.StringTable.GetString(139538), ResourceStrings.StringTable.GetString(139568)}
                                For Each anchorTag As String In anchorTags
                                    For Each anchorNode As XmlNode In drawingXml.SelectNodes(ResourceStrings.StringTable.GetString(139598) & anchorTag, nsManager)
                                        propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139630), nsManager)
                                        If propNode IsNot Nothing Then
                                            shapeId = propNode.Attributes(ResourceStrings.StringTable.GetString(70282)).Value
                                            shapeName = propNode.Attributes(ResourceStrings.StringTable.GetString(43576)).Value
                                            propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139692), nsManager)
                                            ' The stored column index is zero-based, so 1 is added
                                            ' to match Excel's 1-based Cells numbering. A stored 0
                                            ' becomes column 1.
                                            cellCol = CInt(CDbl(propNode.InnerText) + 1)
                                            propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139728), nsManager)
                                            cellRow = CInt(CDbl(propNode.InnerText) + 1)
                                            propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139764), nsManager)
                                            ' Drawing offsets are stored in EMUs, and 12700 EMUs
                                            ' make one point, so this gives points, the unit
                                            ' Excel's Range.Width and Height use. For example,
                                            ' 38100 EMUs becomes 3 points.
                                            colOffset = CDbl(propNode.InnerText) / 12700
                                            propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139806), nsManager)
                                            rowOffset = CDbl(propNode.InnerText) / 12700
                                            ' Clearing propNode when the embed attribute is
                                            ' missing sends this anchor to the fallback branch
                                            ' below.
                                            propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139848), nsManager)
                                            If propNode IsNot Nothing Then
                                                If propNode.Attributes(ResourceStrings.StringTable.GetString(139906)) IsNot Nothing Then
                                                    embedId = propNode.Attributes(ResourceStrings.StringTable.GetString(139906)).Value
                                                    picName = xml.GetPicNameFromXML(drawingDic(sheetKey), embedId)
                                                Else
                                                    propNode = Nothing
                                                End If
                                            End If
                                        End If
                                        ' If the first node kind is missing, or it has no embed
                                        ' attribute, the anchor is read again as the second node
                                        ' kind. If that node lacks the embed node too, propNode
                                        ' ends as Nothing and the anchor is skipped.
                                        If propNode Is Nothing Then
                                            propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139924), nsManager)
                                            If propNode IsNot Nothing Then
                                                shapeId = propNode.Attributes(ResourceStrings.StringTable.GetString(70282)).Value
                                                shapeName = propNode.Attributes(ResourceStrings.StringTable.GetString(43576)).Value
                                                propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139692), nsManager)
                                                cellCol = CInt(CDbl(propNode.InnerText) + 1)
                                                propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139728), nsManager)
                                                cellRow = CInt(CDbl(propNode.InnerText) + 1)
                                                propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139764), nsManager)
                                                colOffset = CDbl(propNode.InnerText) / 12700
                                                propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139806), nsManager)
                                                rowOffset = CDbl(propNode.InnerText) / 12700
                                                propNode = anchorNode.SelectSingleNode(ResourceStrings.StringTable.GetString(139982), nsManager)
                                                If propNode IsNot Nothing Then
                                                    embedId = propNode.Attributes(ResourceStrings.StringTable.GetString(139906)).Value
                                                    picName = xml.GetPicNameFromXML(drawingDic(sheetKey), embedId)
                                                End If
                                            End If
                                        End If

                                        ' Only anchors that produced an embed reference get here.
                                        ' Anchors without one are never written out.
                                        If propNode IsNot Nothing Then
                                            outName = shapeName
                                            isMatched = True
                                            ' In the range and selection modes, only shapes
                                            ' collected earlier from the live sheet are written.
                                            ' Any other anchor sets isMatched to False and is
                                            ' skipped.
                                            If isR1 OrElse isR2 OrElse isR3 Then
                                                If shapeNames.Keys.Contains(CInt(shapeId)) Then
                                                    outName = shapeNames(CInt(shapeId))
                                                Else
                                                    isMatched = False
                                                End If
                                            ElseIf offsetMode <> "" Then
                                                If openWorkbooks.Contains(filePath) Then
                                                    selRange = CType(ws.Cells(cellRow, cellCol), Excel.Range)
                                                    ' This nudge needs the live cell size, so it only
                                                    ' runs when the file is open in Excel. An offset
                                                    ' over 3 points that reaches within 3 points of the
                                                    ' cell's far edge moves to the next cell. For
                                                    ' example, with width 48 and colOffset 46, 46 + 3 =
                                                    ' 49 >= 48, so cellCol + 1 is used. Closed files
                                                    ' keep the anchor cell as stored.
                                                    If colOffset > 3 Then
                                                        If selRange.Width > 3 Then
                                                            If colOffset + 3 >= selRange.Width Then
                                                                cellCol = cellCol + 1
                                                            End If
                                                        End If
                                                    End If
                                                    If rowOffset > 3 Then
                                                        If selRange.Height > 3 Then
                                                            If rowOffset + 3 >= selRange.Height Then
                                                                cellRow = cellRow + 1
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                                If offsetMode = ResourceStrings.StringTable.GetString(137052) Then
                                                    If cellCol > 1 Then
                                                        cellCol = cellCol - 1
                                                    End If
                                                End If
                                                If offsetMode = ResourceStrings.StringTable.GetString(137064) Then
                                                    cellCol = cellCol + 1
                                                End If
                                                If offsetMode = ResourceStrings.StringTable.GetString(137078) Then
                                                    If cellRow > 1 Then
                                                        cellRow = cellRow - 1
                                                    End If
                                                End If
                                                If offsetMode = ResourceStrings.StringTable.GetString(137086) Then
                                                    cellRow = cellRow + 1
                                                End If
                                                ' The cell value lookup needs the sheet's entry in
                                                ' sheetNameDic.
                                                If sheetNameDic.Keys.Contains(sheetKey) Then
                                                    outName = CStr(xml.GetValue(sheetNameDic(sheetKey), cellRow, cellCol))
                                                End If
                                            End If

                                            If isMatched Then
                                                ' An empty cell falls back to the shape name, so the
                                                ' file name is never just the prefixes.
                                                If outName = "" Then
                                                    outName = shapeName
                                                End If
                                                ' At most one listed four-character suffix is cut,
                                                ' then at most one listed five-character suffix,
                                                ' compared in lower case. The saved file's extension
                                                ' always comes from picName.
                                                If LCase(Strings.Right(outName, 4)) = ResourceStrings.StringTable.GetString(31290) Or LCase(Strings.Right(outName, 4)) = ResourceStrings.StringTable.GetString(31302) Or LCase(Strings.Right(outName, 4)) = ResourceStrings.StringTable.GetString(31328) Or LCase(Strings.Right(outName, 4)) = ResourceStrings.StringTable.GetString(31250) Or LCase(Strings.Right(outName, 4)) = ResourceStrings.StringTable.GetString(137556) Then
                                                    outName = Strings.Left(outName, Len(outName) - 4)
                                                End If
                                                If LCase(Strings.Right(outName, 5)) = ResourceStrings.StringTable.GetString(31314) Or LCase(Strings.Right(outName, 5)) = ResourceStrings.StringTable.GetString(137568) Then
                                                    outName = Strings.Left(outName, Len(outName) - 5)
                                                End If
                                                ' The folder prefix is added before the replacements
                                                ' below, so any listed characters in it are replaced
                                                ' as well.
                                                outName = _lastFolderPath & outName
                                                ' Each listed string becomes string 26536, the same
                                                ' joiner used for the book and sheet prefixes.
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(400), ResourceStrings.StringTable.GetString(26536))
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(12594), ResourceStrings.StringTable.GetString(26536))
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(8970), ResourceStrings.StringTable.GetString(26536))
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(5794), ResourceStrings.StringTable.GetString(26536))
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(26826), ResourceStrings.StringTable.GetString(26536))
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(25808), ResourceStrings.StringTable.GetString(26536))
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(26832), ResourceStrings.StringTable.GetString(26536))
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(26838), ResourceStrings.StringTable.GetString(26536))
                                                outName = Replace(outName, ResourceStrings.StringTable.GetString(26844), ResourceStrings.StringTable.GetString(26536))
                                                targetPath = savePath & ResourceStrings.StringTable.GetString(400) & bookPrefix & sheetPrefix & outName & Path.GetExtension(picName)
                                                ' A file that already exists counts as a duplicate
                                                ' whether or not it is overwritten. With overwrite
                                                ' on, FileMode.Create truncates the existing file.
                                                ' With overwrite off, the path is swapped for
                                                ' ExtractTextChunk's result first.
                                                If File.Exists(targetPath) Then
                                                    duplicateCount = duplicateCount + 1
                                                    If Not overwrite Then
                                                        targetPath = Validation.ExcelHelper.ExtractTextChunk(targetPath, True)
                                                    End If
                                                End If
                                                fs = New FileStream(targetPath, FileMode.Create)
                                                ' The picture is read from the package entry built
                                                ' from string 140052 and picName.
                                                zip(ResourceStrings.StringTable.GetString(140052) & picName).Extract(fs)
                                                fs.Close()
                                                savedCount = savedCount + 1
                                                If isR1 OrElse isR2 OrElse isR3 OrElse isR4 OrElse isR5 Then
                                                    GJ_ProgressBar1.Value = GJ_ProgressBar1.Value + 1
                                                    Application.DoEvents()
                                                    If _isClosing Then
                                                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                                        zip.Dispose()
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                        End If
                    Next

                    ' Each package is disposed before the next file is opened.
                    zip.Dispose()
                    DisposeXml(xml)
                Next

                SetGroupBoxesEnabled(False)
                If savedCount > 0 Then
                    ' The form closes after a successful export only when IsInitialized is false.
                    If Not ExcelExport.AddinGlobals.IsInitialized Then
                        Me.Close()
                    End If
                End If
                MsgBox(String.Format(ResourceStrings.StringTable.GetString(140074), savedCount, duplicateCount), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ' On any exception, the open package is disposed and ResetWorkbookState runs. No
                ' summary is shown.
                If zip IsNot Nothing Then
                    zip.Dispose()
                End If
                ResetWorkbookState()
            End Try
        End Sub

    End Class
End Namespace
