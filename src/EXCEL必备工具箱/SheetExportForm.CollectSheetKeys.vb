' Saves the export grid's per-sheet settings in the active workbook's custom document properties.
' Before a split, it also turns each grid row into a per-sheet description of where the split keys
' are. A row's cells hold the sheet name, a start row, a count back from the last used row, a
' split mode and a key column letter. CollectSheetKeys checks those rows against the real sheet,
' reads the key column, and records each distinct key in a shared ordered list and in _sheetInfos.
' Excel-side errors go to AddinGlobals.RestoreExcelState, and CollectSheetKeys reports failure
' through its ByRef flag.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class SheetExportForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Per-sheet split description keyed by sheet name; each processed row overwrites its
        ''' sheet's entry, so a name listed twice keeps only its last usable row.
        ''' </summary>
        Private _sheetInfos As Dictionary(Of String, SheetInfo)

        ''' <summary>
        ''' Upserts a custom string property whose name is prefix plus name, e.g. FGWDDataGridView
        ''' plus Sheet1 gives FGWDDataGridViewSheet1. A missing property is first created empty, so
        ''' both paths end at the same Value write.
        ''' </summary>
        Private Sub SetDocumentProperty(ByVal strPropertyName As String, ByVal strName As String, ByVal strvalue As String)
            Try
                Dim doverall As DocumentProperties = AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                Dim sto As DocumentProperty = Nothing

                ' Linear search by full name; the first match wins.
                For Each docverallitem As DocumentProperty In doverall
                    If docverallitem.Name = strPropertyName & strName Then
                        sto = docverallitem
                        Exit For
                    End If
                Next

                If sto Is Nothing Then
                    sto = doverall.Add(strPropertyName & strName, False, MsoDocProperties.msoPropertyTypeString, "")
                End If
                sto.Value = strvalue
            Catch ex As Exception
                ' Failures such as having no active workbook are swallowed after restoring Excel's
                ' state, so callers see no error and the value may simply not be written.
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        ''' <summary>
        ''' Counterpart of SetDocumentProperty using the same concatenated name; returns the stored
        ''' text, or an empty string when nothing matches or reading fails.
        ''' </summary>
        Private Function GetDocumentProperty(ByVal strPropertyName As String, ByVal strName As String) As String
            GetDocumentProperty = ""
            Try
                For Each docverallitem As DocumentProperty In AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                    If docverallitem.Name = strPropertyName & strName Then
                        Return CStr(docverallitem.Value)
                    End If
                Next
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End Function

        ''' <summary>
        ''' Saves the edited row: column 0 forms the property name and columns 1 to 4 are joined
        ''' with commas, so cells 2, 1, mode, C are stored as "2,1,mode,C". Nothing is saved while
        ''' _isCancelled is set.
        ''' </summary>
        Private Sub SaveGridRowSettings(sender As Object, e As DataGridViewCellEventArgs)
            If _isCancelled Then Exit Sub
            Try
                Dim grid As DataGridView = DataGridView1
                Dim rowIndex As Integer = e.RowIndex
                SetDocumentProperty("FGWDDataGridView", CStr(grid(0, rowIndex).Value), CStr(grid(1, rowIndex).Value & "," & grid(2, rowIndex).Value & "," & grid(3, rowIndex).Value & "," & grid(4, rowIndex).Value))
                grid = Nothing
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        ''' <summary>
        ''' Shows a fixed informational description of the tool.
        ''' </summary>
        Private Sub OnHelpLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            MsgBox("‘分割文件无痕大师’是一个Excel无痕升级工具，通过已设置单元格内容的已有模板，一键瞬间生成多个符合要求的Excel文件。同时可打开或关闭目标Excel文件，或另存文件，并根据需要发邮件发送，以实现Excel文件的下一步应用。", MsgBoxStyle.Information, "提示")
        End Sub

        ''' <summary>
        ''' Returns the 1-based position of the named sheet in book.Sheets, or 0 when none matches
        ''' or enumeration fails. The loop does not stop at a match, so with equal names the last
        ''' one is returned.
        ''' </summary>
        Private Function FindSheetIndex(ByRef book As Workbook, ByVal SheetName As String) As Integer
            FindSheetIndex = 0
            Try
                Dim n As Integer = book.Sheets.Count
                Dim i As Integer = 1
                While i <= n
                    If book.Sheets(i).Name = SheetName Then
                        FindSheetIndex = i
                    End If
                    i += 1
                End While
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End Function

        ''' <summary>
        ''' Builds the distinct split keys across all usable grid rows in first-seen order and fills
        ''' _sheetInfos per sheet. Stop_Excel becomes True when a row fails validation or an
        ''' exception occurs, and the returned list then holds only keys gathered before the
        ''' failure.
        ''' </summary>
        Private Function CollectSheetKeys(ByRef Stop_Excel As Boolean) As List(Of String)
            Dim keyList As New List(Of String)
            Try
                ' With no workbook open there is nothing to read, and Stop_Excel is left
                ' unchanged.
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Return keyList
                Dim xlb As Workbook
                xlb = AddinGlobals.ExcelApp.ActiveWorkbook
                Dim xls As Worksheet = Nothing
                Dim xls_sn As String = ""
                Dim ZXH As Integer = 0
                Dim KSH As Integer = 0
                Dim ZYH As Integer = 0
                Dim ZYL As Integer = 0
                Dim outCFFS_Str As String = ""
                Dim ZXYC As String = ""
                Dim JSH As Integer = 0
                Dim cellZXYC As Object = Nothing
                With DataGridView1
                    SetPreviewControlsEnabled(True)
                    ProgressBar2.Value = 0
                    ' One progress step per grid row, including rows later skipped.
                    ProgressBar2.Maximum = .RowCount
                    Dim rowIndex As Integer
                    For rowIndex = 0 To .RowCount - 1
                        Dim arrayKSHZXYC(,) As Object
                        Dim dicZXYC As Dictionary(Of String, String)
                        Dim keyZXYC As String
                        ProgressBar2.Value += 1
                        ' Processes pending messages so a close request can set _closingRequested
                        ' during a long scan.
                        System.Windows.Forms.Application.DoEvents()
                        If _closingRequested Then
                            ' Restores screen updating, alerts and link prompts before leaving
                            ' early; Stop_Excel is not set on this path.
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Return keyList
                        End If
                        Dim csn As SheetInfo = Nothing
                        outCFFS_Str = CStr(.Item(3, rowIndex).Value)
                        xls_sn = CStr(.Item(0, rowIndex).Value)
                        ' Rows whose sheet is missing or not visible, or whose mode equals string
                        ' 423770, are skipped with no _sheetInfos entry.
                        If Validation.ExcelHelper.SheetExists(xlb, xls_sn) Then
                            xls = xlb.Worksheets(xls_sn)
                            If xls.Visible = XlSheetVisibility.xlSheetVisible AndAlso outCFFS_Str <> ResourceStrings.StringTable.GetString(423770) Then
                                ' For mode string 423802 only SplitMode is recorded; no rows or
                                ' keys are read for that sheet.
                                If outCFFS_Str = ResourceStrings.StringTable.GetString(423802) Then
                                    csn.SplitMode = outCFFS_Str
                                    _sheetInfos(xls_sn) = csn
                                    Continue For
                                End If
                                ' Val reads leading digits, so "3abc" gives 3 and blank or
                                ' non-numeric text gives 0, which fails the check below.
                                ZXH = CInt(Val(.Item(1, rowIndex).Value))
                                If ZXH < 1 Then
                                    MsgBox(String.Format("工作簿[{0}]转换后输入导出行[{1}]有问题，不能正常进行文件分割！", xls_sn, .Item(1, rowIndex).Value), MsgBoxStyle.Information, "提示")
                                    Stop_Excel = True
                                    SetPreviewControlsEnabled(False)
                                    Return keyList
                                End If
                                KSH = CInt(Val(.Item(2, rowIndex).Value))
                                If KSH < 1 Then
                                    MsgBox(String.Format("工作簿[{0}]转换后输入导出行[{1}]有问题，不能正常进行文件分割！", xls_sn, .Item(2, rowIndex).Value), MsgBoxStyle.Information, "提示")
                                    Stop_Excel = True
                                    SetPreviewControlsEnabled(False)
                                    Return keyList
                                End If
                                ZYH = Validation.ExcelHelper.GetLastRow(xls, 0)
                                ZYL = Validation.ExcelHelper.GetLastColumn(xls)

                                ' Column 2 counts back from the last used row: with last row 100,
                                ' a value of 1 gives end row 100 and 3 gives 98.
                                KSH = ZYH - KSH + 1

                                ' An empty range, e.g. start 5 with end 4, aborts the whole
                                ' collection.
                                If KSH < ZXH Then
                                    MsgBox(String.Format("工作簿[{0}]转换后输入结束行小于开始行！不能正常进行文件分割！", xls_sn), MsgBoxStyle.Information, "提示")
                                    Stop_Excel = True
                                    SetPreviewControlsEnabled(False)
                                    Return keyList
                                End If
                                ZXYC = CStr(.Item(4, rowIndex).Value)

                                ' The key column letter must convert to a positive column number.
                                JSH = Validation.ExcelHelper.ColumnToNumber(ZXYC)
                                If JSH < 1 Then
                                    MsgBox(String.Format("工作簿[{0}]转换后输入结束列有问题！不能正常进行文件分割！", xls_sn, ZXYC), MsgBoxStyle.Information, "提示")
                                    Stop_Excel = True
                                    SetPreviewControlsEnabled(False)
                                    Return keyList
                                End If

                                ' One slot per key cell with 1-based indexes, matching the array
                                ' Range.Value returns for several cells.
                                ReDim arrayKSHZXYC(KSH - ZXH + 1, 1)
                                ' A single cell's Value is a scalar, not an array, so it is placed
                                ' at (1,1) by hand to keep the loop uniform.
                                If ZXH = KSH Then
                                    arrayKSHZXYC(1, 1) = xls.Cells(ZXH, JSH).Value
                                Else
                                    ' Reads the key column from start row to end row in one call;
                                    ' the result replaces the ReDim array.
                                    arrayKSHZXYC = xls.Range(ZXYC & ZXH & ResourceStrings.StringTable.GetString(8970) & ZXYC & KSH).Value
                                End If

                                dicZXYC = New Dictionary(Of String, String)
                                keyZXYC = ""
                                ' The index is the position within the range, not the sheet row:
                                ' start row 5 with keys A, B, A in rows 5 to 7 maps A to "1;3" and
                                ' B to "2".
                                For i_arrayKSHZXYC As Integer = 1 To KSH - ZXH + 1
                                    cellZXYC = arrayKSHZXYC(i_arrayKSHZXYC, 1)
                                    ' Empty cells add no key and no entry.
                                    If cellZXYC IsNot Nothing AndAlso Not Validation.ExcelHelper.IsEmptyValue(cellZXYC) Then
                                        keyZXYC = CStr(cellZXYC)
                                        ' keyList is shared across sheets, so a key found on
                                        ' several sheets appears once, in the order first met.
                                        If Not keyList.Contains(keyZXYC) Then
                                            keyList.Add(keyZXYC)
                                        End If
                                        If dicZXYC.Keys.Contains(keyZXYC) Then
                                            dicZXYC.Item(keyZXYC) = dicZXYC.Item(keyZXYC) & ";" & i_arrayKSHZXYC
                                        Else
                                            dicZXYC.Item(keyZXYC) = CStr(i_arrayKSHZXYC)
                                        End If
                                    End If
                                Next
                                csn.StartRow = ZXH
                                csn.EndRow = KSH
                                csn.StartColumn = ZYH
                                csn.EndColumn = ZYL
                                csn.SplitMode = outCFFS_Str
                                ' Position among all sheets, used to look up the active window's
                                ' sheet view for gridline state.
                                csn.SheetNo = FindSheetIndex(xlb, xls_sn)
                                ' When the sheet is not found, DisplayGridlines is left
                                ' unassigned.
                                If csn.SheetNo > 0 Then csn.DisplayGridlines = AddinGlobals.ExcelApp.ActiveWindow.SheetViews(csn.SheetNo).DisplayGridlines
                                csn.keys = dicZXYC
                                _sheetInfos(xls_sn) = csn
                            End If
                        End If
                    Next

                    ' Normal completion turns the preview controls off, as the error paths do.
                    SetPreviewControlsEnabled(False)
                End With
            Catch ex As Exception
                ' Any exception marks the run as stopped and returns the keys gathered so far.
                AddinGlobals.RestoreExcelState()
                Stop_Excel = True
                SetPreviewControlsEnabled(False)
            End Try
            Return keyList
        End Function

    End Class
End Namespace
