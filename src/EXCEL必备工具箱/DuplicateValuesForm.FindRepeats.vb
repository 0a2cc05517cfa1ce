Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class DuplicateValuesForm
        Inherits Form

        Private Sub ExportButtonClick(sender As Object, e As EventArgs)
            Dim trimText As Boolean
            Dim sheet As Excel.Worksheet
            Dim areaValues As List(Of Object(,))
            Dim cell As Excel.Range
            Dim cellValue As Object
            Dim positions As Dictionary(Of Object, String)
            Dim markFirst, listAll, listUnique, highlight, clearFound As Boolean
            Dim progress As Integer
            Dim found As Excel.Range
            Dim startTime As DateTime
            Dim duplicates, uniques As List(Of Object)
            Dim position, part As String
            Dim parts() As String
            Dim areaData As Object(,)
            Dim app As Excel.Application
            Dim areaIndex As Integer
            Dim data As Object(,)
            Dim rowIndex, columnIndex As Integer
            Dim excelApp As Excel.Application
            Dim refresh As Boolean
            Dim keyCount As Integer
            Dim counts As List(Of Object)
            Dim number As Integer
            Dim selApp As Excel.Application
            Dim markColor As Integer
            Dim offset As Integer
            Dim rest As String

            Try
                Dim rng As Excel.Range = Nothing
                trimText = Check6.Checked
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    Return
                End If
                sheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                selApp = ExcelExport.AddinGlobals.ExcelApp
                If TypeName(selApp.Selection) <> CStr(GetResourceObject(8906)) Then
                    MsgBox(StringResources.StringResources.GetString(530000), MsgBoxStyle.Information, "提示")
                    Return
                End If
                ' Intersecting with UsedRange keeps whole-column or whole-row selections from
                ' scanning the empty cells past the data.
                rng = selApp.Intersect(sheet.UsedRange, selApp.Selection)
                If rng Is Nothing Then
                    MsgBox("未选择需要操作的内容", MsgBoxStyle.Critical, "提示")
                    Return
                End If
                ' A single cell cannot hold a repeat, so a one-cell selection is rejected.
                If rng.Rows.Count = 1 AndAlso rng.Columns.Count = 1 Then
                    MsgBox(GetResourceObject(530022), MsgBoxStyle.Critical, "提示")
                    Return
                End If
                If sheet.ProtectContents Then
                    MsgBox(GetResourceObject(124468), MsgBoxStyle.Information, "提示")
                    Return
                End If
                selApp = Nothing
                If Check5.Checked Then
                    Try
                        ' SpecialCells raises an error when no cell is visible. That case leaves
                        ' rng Nothing and stops with a message.
                        rng = rng.SpecialCells(Excel.XlCellType.xlCellTypeVisible)
                    Catch ex As Exception
                        If Err.Number = 1004 Then
                            rng = Nothing
                        End If
                    End Try
                    If rng Is Nothing Then
                        MsgBox(GetResourceObject(530066), MsgBoxStyle.Critical, "提示")
                        Return
                    End If
                End If
                GetHintLabel(Me).Visible = True
                Label1.Text = CStr(GetResourceObject(530098))
                System.Windows.Forms.Application.DoEvents()
                ' If the form is closing, the Excel settings are restored before leaving. Every
                ' cancel point below does the same.
                If _isClosing Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Return
                End If

                areaValues = New List(Of Object(,))
                cell = Nothing
                For Each area As Excel.Range In rng.Areas
                    ' A one-cell area returns a scalar from Value, not an array. It is wrapped so
                    ' every area has the same shape.
                    cell = area.Cells(1)
                    If area.Rows.Count = 1 AndAlso area.Columns.Count = 1 Then
                        ' The bounds are 0..1, but the loops below start at 1, so only (1, 1) is
                        ' read. This matches the 1-based arrays Excel returns for multi-cell
                        ' areas.
                        Dim oneCell(,) As Object = New Object(1, 1) {}
                        oneCell(1, 1) = cell.Value
                        areaValues.Add(oneCell)
                    Else
                        areaData = area.Value
                        areaValues.Add(areaData)
                    End If
                Next

                cellValue = Nothing
                positions = New Dictionary(Of Object, String)
                markFirst = Check4.Checked
                listAll = GetSettingCheck3(Me).Checked
                listUnique = Check1.Checked
                highlight = Option1.Checked
                clearFound = GetModeOption2(Me).Checked
                markColor = ColorTranslator.ToOle(StatusLabel.BackColor)
                Label1.Text = StringResources.StringResources.GetString(530122)
                System.Windows.Forms.Application.DoEvents()
                If _isClosing Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Return
                End If
                SetControlsEnabled(True)
                ProgressBar1.Value = 0
                ' Value is set once per array element below, and setting Value above Maximum
                ' throws. This count must be at least the number of cells read.
                ProgressBar1.Maximum = CInt(Validation.ExcelHelper.CountCells(rng))
                progress = 0
                found = Nothing
                startTime = Now
                app = ExcelExport.AddinGlobals.ExcelApp

                For areaIndex = 0 To areaValues.Count - 1
                    data = areaValues(areaIndex)
                    For rowIndex = 1 To UBound(data, 1)
                        For columnIndex = 1 To UBound(data, 2)
                            progress = progress + 1
                            ProgressBar1.Value = progress
                            ' DoEvents runs every 100 cells, which keeps the form responsive and
                            ' lets a close request set _isClosing.
                            If progress Mod 100 = 0 Then
                                System.Windows.Forms.Application.DoEvents()
                                If _isClosing Then
                                    app.ScreenUpdating = True
                                    app.DisplayAlerts = True
                                    app.AskToUpdateLinks = True
                                    Return
                                End If
                            End If
                            cellValue = Validation.ExcelHelper.ReadCellValue(data(rowIndex, columnIndex), True, False)
                            If cellValue IsNot Nothing Then
                                If trimText Then
                                    ' Only values of the type named here are trimmed. Other types
                                    ' keep their value. Dictionary keys compare by type and value,
                                    ' so the number 1 and the text "1" stay separate entries.
                                    If TypeName(cellValue) = CStr(GetResourceObject(10292)) Then
                                        cellValue = Trim(CStr(cellValue))
                                    End If
                                End If
                                ' The first occurrence only records its position. Later
                                ' occurrences are marked at once, so the first copy is marked only
                                ' by the markFirst pass further down.
                                If Not positions.Keys.Contains(cellValue) Then
                                    positions(cellValue) = rowIndex & CStr(GetResourceObject(26844)) & columnIndex & CStr(GetResourceObject(75072)) & (areaIndex + 1)
                                Else
                                    positions(cellValue) = positions(cellValue) & CStr(GetResourceObject(12048)) & rowIndex & StringResources.StringResources.GetString(26844) & columnIndex & CStr(GetResourceObject(75072)) & (areaIndex + 1)
                                    ' rowIndex and columnIndex are relative to the area, so
                                    ' indexing the area's Cells maps back to the sheet cell.
                                    cell = rng.Areas(areaIndex + 1).Cells(rowIndex, columnIndex)
                                    If highlight Then
                                        cell.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleDouble
                                        cell.Font.ColorIndex = 10
                                        cell.Interior.Color = markColor
                                    Else
                                        If found IsNot Nothing Then
                                            ' Repeats are gathered into one Union range so they
                                            ' can be cleared and selected in a single call.
                                            found = app.Union(found, cell)
                                        Else
                                            found = cell
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                Next

                app = Nothing
                areaValues = Nothing
                duplicates = New List(Of Object)
                uniques = New List(Of Object)
                position = ""
                excelApp = ExcelExport.AddinGlobals.ExcelApp
                excelApp.ScreenUpdating = False
                SheetExport.ExcelSheetExporter.ResetRange(sheet.UsedRange, 0)
                refresh = False
                keyCount = positions.Keys.Count
                ' Whole hundreds of keys. For 250 keys this is 2, so the refresh runs at 100 and
                ' 200 and then on every key from 201 to 250.
                number = CInt(Int(keyCount / 100))
                ProgressBar1.Value = 0
                ProgressBar1.Maximum = keyCount
                progress = 0
                Label1.Text = CStr(GetResourceObject(530150))

                For Each cellValue In positions.Keys
                    progress = progress + 1
                    ProgressBar1.Value = progress
                    If progress > number * 100 Then
                        refresh = True
                    ElseIf progress Mod 100 = 0 Then
                        refresh = True
                    Else
                        refresh = False
                    End If
                    If refresh Then
                        System.Windows.Forms.Application.DoEvents()
                        If _isClosing Then
                            excelApp.ScreenUpdating = True
                            excelApp.DisplayAlerts = True
                            excelApp.AskToUpdateLinks = True
                            Return
                        End If
                    End If
                    position = positions(cellValue)
                    ' These split characters must match the separators written into positions
                    ' above, or the first position cannot be parsed back.
                    parts = position.Split(","c)
                    ' A single entry means the value occurred once.
                    If parts.Count() = 1 Then
                        If listUnique Then
                            uniques.Add(cellValue)
                        End If
                    Else
                        duplicates.Add(cellValue)
                        If markFirst Then
                            part = parts(0)
                            position = part.Split("&"c)(0)
                            part = part.Split("&"c)(1)
                            ' The area number was stored as areaIndex + 1, so it is already the
                            ' 1-based index that Areas expects.
                            cell = rng.Areas(CInt(Val(part))).Cells(Val(position.Split("|"c)(0)), Val(position.Split("|"c)(1)))
                            If highlight Then
                                cell.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleDouble
                                cell.Font.ColorIndex = 10
                                cell.Interior.Color = markColor
                            Else
                                If found Is Nothing Then
                                    found = cell
                                Else
                                    found = excelApp.Union(found, cell)
                                End If
                            End If
                        End If
                    End If
                Next

                If Not highlight Then
                    If found IsNot Nothing Then
                        If clearFound Then
                            found.ClearContents()
                        End If
                        ' Selection happens after clearing, so the emptied repeat cells remain
                        ' selected.
                        found.Select()
                    End If
                End If
                rng = Nothing
                found = Nothing

                If Check1.Checked Or GetSettingCheck2(Me).Checked Then
                    ' Sheets.Add activates the new sheet. The unqualified Cells, Columns and Range
                    ' calls below then write to it.
                    excelApp.Sheets.Add()
                    excelApp.Cells.Font.Size = 11
                    CallByName(excelApp.Columns(1), StringResources.StringResources.GetString(12460), CallType.Let, 50)
                    CallByName(excelApp.Columns(2), CStr(GetResourceObject(12460)), CallType.Let, 50)
                End If
                If listAll Then
                    ' Listing all values replaces the once-only list with every distinct value.
                    uniques = positions.Keys.ToList()
                End If
                ' When the unique column occupies column 1, the repeat columns shift right by one.
                offset = CInt(IIf(Check1.Checked, 1, 0))
                If Check1.Checked Then
                    CallByName(excelApp.Cells(1), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(530184))
                    If uniques.Count > 0 Then
                        excelApp.Range(GetResourceObject(17668)).Resize(uniques.Count, 1).Value = Validation.ExcelHelper.ToTwoDimensionalArray(uniques.ToArray())
                    End If
                End If
                If GetSettingCheck2(Me).Checked Then
                    CallByName(excelApp.Cells(1, 1 + offset), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(530214))
                    If duplicates.Count > 0 Then
                        ' The data starts in row 2, below the header written in row 1.
                        Dim target As Object = CallByName(excelApp.Cells(2, 1 + offset), StringResources.StringResources.GetString(530244), CallType.Get, duplicates.Count, 1)
                        CallByName(target, CStr(GetResourceObject(21678)), CallType.Let, Validation.ExcelHelper.ToTwoDimensionalArray(duplicates.ToArray()))
                        If CheckBox1.Checked Then
                            CallByName(excelApp.Columns(2 + offset), StringResources.StringResources.GetString(12460), CallType.Let, 10)
                            CallByName(excelApp.Cells(1, 2 + offset), CStr(GetResourceObject(44630)), CallType.Let, GetResourceObject(530260))
                            counts = New List(Of Object)
                            rest = ""
                            For index As Integer = 0 To duplicates.Count - 1
                                position = positions(duplicates(index))
                                If position <> "" Then
                                    ' The occurrence count is the number of separators removed
                                    ' plus one. For example, three positions joined by a
                                    ' one-character separator lose two characters, giving 2 + 1 =
                                    ' 3. This holds only while the separator is one character
                                    ' long.
                                    rest = position.Replace(StringResources.StringResources.GetString(12048), "")
                                    number = Len(position) - Len(rest) + 1
                                Else
                                    number = 0
                                End If
                                counts.Add(number)
                            Next
                            Dim countTarget As Object = CallByName(excelApp.Cells(2, 2 + offset), StringResources.StringResources.GetString(530244), CallType.Get, counts.Count, 1)
                            CallByName(countTarget, CStr(GetResourceObject(21678)), CallType.Let, Validation.ExcelHelper.ToTwoDimensionalArray(counts.ToArray()))
                        End If
                    End If
                End If

                excelApp.ScreenUpdating = True
                GetHintLabel(Me).Text = ""
                SetControlsEnabled(False)
                excelApp.ScreenUpdating = True
                SheetExport.ExcelSheetExporter.SetStatusText(StringResources.StringResources.GetString(530272))
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Activate()
                End If
                ' startTime was taken after the cell values were read into arrays, so the reported
                ' time covers the scan and the output only.
                MsgBox(StringResources.StringResources.GetString(530298) & String.Format(StringResources.StringResources.GetString(530336), Now.Subtract(startTime).TotalSeconds), MsgBoxStyle.Information, "提示")
                excelApp = Nothing
            Catch ex As Exception
                GetHintLabel(Me).Text = ""
                SetControlsEnabled(False)
                RefreshResources()
            End Try
        End Sub
    End Class
End Namespace
