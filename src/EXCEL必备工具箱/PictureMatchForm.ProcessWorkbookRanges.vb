Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class PictureMatchForm
        Inherits System.Windows.Forms.Form

        Private Sub ProcessWorkbookRanges(sender As Object, e As EventArgs)
            Dim firstSheetName As String
            Dim firstBook As Excel.Workbook
            Dim usedPart As Excel.Range
            Dim rowList As List(Of String)
            Dim rowNum As Integer
            Dim secondSheet As Excel.Worksheet
            Dim secondSheetName As String
            Dim quote As String
            Dim secondBook As Excel.Workbook
            Dim bookPrefix As String
            Dim startRow As Integer
            Dim pictureCount As Integer
            Dim i As Integer
            Dim k As Integer
            Dim nameText As String
            Dim refersTo As String
            Dim picture As Object
            Dim cell As Excel.Range
            Dim listRange As Excel.Range
            Dim sourceRange As Excel.Range
            Dim firstRow As Integer
            Dim refColumn As String
            Dim values(,) As Object
            Dim firstColumn As Integer
            Dim columnText As String
            Dim firstSheet As Excel.Worksheet
            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox("没有工作簿！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                ElseIf FirstRange Is Nothing Then
                    MsgBox("未设置有效的Key可视单元格！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                ElseIf SecondRange Is Nothing Then
                    MsgBox(GetResourceString(50310), MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                firstSheet = CType(FirstRange.Parent, Excel.Worksheet)
                firstSheetName = firstSheet.Name
                firstBook = CType(firstSheet.Parent, Excel.Workbook)
                ' Select and Selection below act on the active sheet, so the workbook and sheet
                ' holding FirstRange are activated first.
                If ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.Name <> firstBook.Name Then
                    CType(firstBook, Excel._Workbook).Activate()
                End If
                If CallByName(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, CStr(GetResourceString(8238)), CallType.Get) <> firstSheetName Then
                    CType(firstSheet, Excel._Worksheet).Activate()
                End If
                ' A name containing this table string is wrapped on both sides before it goes into
                ' formula text. The second sheet's name is handled the same way below.
                If firstSheetName.Contains(ResourceStrings.StringTable.GetString(7406)) Then
                    firstSheetName = ResourceStrings.StringTable.GetString(21076) & firstSheetName & ResourceStrings.StringTable.GetString(21076)
                End If
                If firstSheet.Shapes.Count > 0 Then
                    ' This removes every shape on the sheet, not just pictures from an earlier
                    ' run. No is the default button.
                    If MsgBox(String.Format(ResourceStrings.StringTable.GetString(50360), firstSheet.Shapes.Count), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "提示") = MsgBoxResult.Yes Then
                        For Each shp As Excel.Shape In firstSheet.Shapes
                            shp.Delete()
                        Next
                    End If
                End If
                DT_TS.Text = ResourceStrings.StringTable.GetString(50464)
                ' Intersect returns Nothing when FirstRange lies wholly outside the used range.
                ' Trimming to the used range also keeps a whole-column selection from scanning
                ' every row.
                usedPart = ExcelExport.AddinGlobals.ExcelApp.Intersect(FirstRange, firstSheet.UsedRange)
                If usedPart Is Nothing Then
                    MsgBox(CStr(GetResourceString(50502)) & FirstRange.Address(, , Excel.XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(50514), MsgBoxStyle.Information, "提示")
                    DT_TS.Text = ""
                    Exit Sub
                End If
                values = Nothing
                ' A single-row range returns a bare value rather than a 2-D array, so it is
                ' wrapped here to keep the values(k, 1) reads in the loop below working with
                ' 1-based indexes.
                If usedPart.Rows.Count = 1 Then
                    ReDim values(1, 1)
                    values(1, 1) = usedPart.Value
                Else
                    values = CType(usedPart.Value, Object(,))
                End If
                firstRow = CInt(CallByName(usedPart.Cells(1), CStr(GetResourceString(43732)), CallType.Get))
                rowList = New List(Of String)
                ' Only the first column decides whether a row counts. Each kept entry is the sheet
                ' row, not the offset: a range starting at row 5 with k = 3 stores "7".
                For k = 1 To usedPart.Rows.Count
                    If CStr(Validation.ExcelHelper.ReadCellValue(values(k, 1), False, False)) <> "" Then
                        rowList.Add(CStr(firstRow + k - 1))
                    End If
                Next
                values = Nothing
                If rowList.Count = 0 Then
                    MsgBox(CStr(GetResourceString(50502)) & FirstRange.Address(, , Excel.XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(50562), MsgBoxStyle.Information, "提示")
                    DT_TS.Text = ""
                    Exit Sub
                End If
                firstColumn = FirstRange.Column
                columnText = CStr(LoadItemByIndex(firstColumn))
                rowNum = 0
                ' Above 10000 filled rows the user must confirm before anything is created.
                If rowList.Count > 10000 Then
                    If MsgBox(String.Format(CStr(GetResourceString(50616)), rowList.Count), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                        DT_TS.Text = ""
                        Exit Sub
                    End If
                End If
                secondSheet = CType(SecondRange.Parent, Excel.Worksheet)
                secondSheetName = secondSheet.Name
                quote = ""
                If secondSheetName.Contains(ResourceStrings.StringTable.GetString(7406)) Then
                    quote = ResourceStrings.StringTable.GetString(21076)
                End If
                secondBook = CType(secondSheet.Parent, Excel.Workbook)
                bookPrefix = ""
                ' The workbook prefix is added only when SecondRange is in another workbook.
                If secondBook.Name <> firstBook.Name Then
                    bookPrefix = CStr(GetResourceString(43570)) & secondBook.Name & ResourceStrings.StringTable.GetString(21486)
                End If
                refColumn = Validation.ExcelHelper.ColumnIndexToLetters(SecondRange.Column + 1)
                ' This is one more than the value read from SecondRange's first cell.
                startRow = CInt(CStr(CallByName(SecondRange.Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get) + 1))
                pictureCount = 0
                SetControlsEnabled(True)
                DT_TS.Text = ""
                DT_ProgressBar1.Value = 0
                DT_ProgressBar1.Maximum = rowList.Count
                ' Screen updating stays off for the whole loop. It is switched back on both on the
                ' stop path and after the loop.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                For i = 0 To rowList.Count - 1
                    DT_ProgressBar1.Value = DT_ProgressBar1.Value + 1
                    ' DoEvents lets the form handle a stop request between rows. Names and
                    ' pictures made for earlier rows are kept.
                    Application.DoEvents()
                    If _isShuttingDown Then
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If
                    rowNum = CInt(rowList(i))
                    DT_TS.Text = String.Format(ResourceStrings.StringTable.GetString(50694), rowNum, rowList.Count, i + 1)
                    nameText = CStr(GetResourceString(50802)) & columnText & rowNum
                    refersTo = ResourceStrings.StringTable.GetString(50814) & quote & bookPrefix & secondSheetName & quote & ResourceStrings.StringTable.GetString(50220) & refColumn & ResourceStrings.StringTable.GetString(50840) & firstSheetName & ResourceStrings.StringTable.GetString(50864) & columnText & CStr(GetResourceString(50872)) & rowNum & ResourceStrings.StringTable.GetString(12048) & quote & bookPrefix & secondSheetName & quote & ResourceStrings.StringTable.GetString(50220) & SecondRange.Address(, , Excel.XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(50878) & startRow & CStr(GetResourceString(7412))
                    firstSheet.Names.Add(nameText, refersTo)
                    BooleanSetter.ApplyFormState(Me, True, BooleanSetter.TopMost)
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    ' A failure on one row is swallowed and that row is skipped. pictureCount
                    ' counts only pictures placed, so the closing message can be lower than
                    ' rowList.Count.
                    Try
                        ' The picture covers the cell one column to the right of FirstRange's
                        ' column, resized to that cell's bounds.
                        cell = CType(firstSheet.Cells(rowNum, firstColumn + 1), Excel.Range)
                        ' Copying, then selecting, then pasting as a picture depends on the
                        ' clipboard and the selection. The pasted picture is taken from Selection,
                        ' so the order matters.
                        cell.Copy()
                        cell.Select()
                        CallByName(CallByName(firstSheet.Pictures(), ResourceStrings.StringTable.GetString(38148), CallType.Get, True), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                        picture = ExcelExport.AddinGlobals.ExcelApp.Selection
                        CallByName(picture, ResourceStrings.StringTable.GetString(50032), CallType.Let, ResourceStrings.StringTable.GetString(43628) & nameText)
                        CallByName(picture, CStr(GetResourceString(50890)), CallType.Let, cell.Left)
                        CallByName(picture, CStr(GetResourceString(50902)), CallType.Let, cell.Top)
                        CallByName(picture, ResourceStrings.StringTable.GetString(50912), CallType.Let, cell.Width)
                        CallByName(picture, CStr(GetResourceString(50926)), CallType.Let, cell.Height)
                        pictureCount = pictureCount + 1
                        picture = Nothing
                    Catch ex As Exception
                    End Try
                    BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
                Next
                Try
                    BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
                    ' The list formula built below has no workbook prefix, so the drop-down is
                    ' only added when both ranges are in one workbook.
                    If firstBook.Equals(secondBook) Then
                        listRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(FirstRange, firstSheet.UsedRange)
                        If listRange IsNot Nothing Then
                            sourceRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(SecondRange, secondSheet.UsedRange)
                            If sourceRange IsNot Nothing Then
                                ' Validation.Add raises an error on cells that already carry
                                ' validation, so any existing rule is removed first.
                                listRange.Validation.Delete()
                                listRange.Select()
                                listRange.Validation.Add(Excel.XlDVType.xlValidateList, , Excel.XlFormatConditionOperator.xlBetween, ResourceStrings.StringTable.GetString(43628) & quote & secondSheetName & quote & ResourceStrings.StringTable.GetString(50220) & sourceRange.Address(, , Excel.XlReferenceStyle.xlA1))
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ExcelExport.AddinGlobals.ReportError()
                End Try
                ' This drops the copy marquee left by the last cell.Copy.
                ExcelExport.AddinGlobals.ExcelApp.CutCopyMode = False
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                SetControlsEnabled(False)
                DT_TS.Text = ""
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    MethodCaller.Bind(Me, MethodCaller.Close)
                End If
                MsgBox(String.Format(CStr(GetResourceString(50942)), pictureCount), MsgBoxStyle.Information, "提示")
            Catch ex As Exception
                BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
                ExcelExport.AddinGlobals.ExcelApp.CutCopyMode = False
                SetControlsEnabled(False)
                DT_TS.Text = ""
                RunBootstrap()
            End Try
        End Sub
    End Class
End Namespace
