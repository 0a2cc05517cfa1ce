Imports System.IO
Imports System.Text
Imports ExcelExport
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class SheetRenameForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Checks the chosen options, collects names from a selected range or a two-column mapping
        ''' table, then renames in the active workbook or in each chosen file. It ends with a
        ''' summary, and writes a log when any text was collected.
        ''' </summary>
        Private Sub ProcessWorkbooks(sender As Object, e As EventArgs)
            Dim NewName As String
            Dim ShowBox As Boolean
            Dim msg As String
            Dim dict As Dictionary(Of String, String)
            Dim Rng2 As String
            Dim n As Integer
            Dim LogFile As String
            Dim Rng As Excel.Range
            Dim CellValue As Object
            Dim LastRow, Row As Integer
            Dim Key As String
            Dim KeyValue As Object
            Dim RowCount, i As Integer
            Dim ApplicationCurrent As Excel.Application
            Dim AllfFileAdd, AllfFileAddAll As List(Of String)
            Dim FileName As String
            Dim j, CellCount, UpperBound As Integer
            Dim ItemValue As Object
            Dim wb As Excel.Workbook
            Dim ObjWorkbooks() As String
            Dim SelRange As Excel.Range
            Dim ShortName As String
            Try
                wb = Nothing
                ObjWorkbooks = Nothing
                NewName = ""
                ShowBox = False
                If GetRadioOnly(Me).Checked Then
                    ' Active-workbook mode needs an open workbook whose structure is unprotected,
                    ' so it stops before any change.
                    If ReadWorkbookCount(AddinGlobals.ExcelApp.Workbooks) = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(603928), MsgBoxStyle.Information, GetResourceString(380))
                        Exit Sub
                    End If
                    wb = AddinGlobals.ExcelApp.ActiveWorkbook
                    If wb.ProtectStructure Then
                        MsgBox(ResourceStrings.StringTable.GetString(603966), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If

                msg = ""
                If TabControl1.SelectedIndex = 1 Then
                    If _selectionRange Is Nothing Then
                        If SecondOptionRadio.Checked Then
                            MsgBox(GetResourceString(604012), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If
                    msg = Trim(GetDefaultAddress(Me).Text)
                    ' Adds a blank workbook when none is open, so the address check and the range
                    ' lookup below have an active workbook to resolve against.
                    If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                        AddinGlobals.ExcelApp.Workbooks.Add()
                    End If
                    If RangeDZ(msg) <> ResourceStrings.StringTable.GetString(8906) Then
                        MsgBox(GetResourceString(593466) & msg & GetResourceString(604036), MsgBoxStyle.Critical, GetResourceString(380))
                        InputTextBox.Focus()
                        Exit Sub
                    End If
                    If FirstOptionRadio.Checked Then
                        wb = AddinGlobals.ExcelApp.ActiveWorkbook
                        SelRange = AddinGlobals.ExcelApp.Range(msg)
                        ' This option takes one cell; a larger range stops the run.
                        If CInt(ExcelHelper.CountCells(SelRange)) > 1 Then
                            MsgBox(ResourceStrings.StringTable.GetString(604094) & GetDefaultAddress(Me).Text & GetResourceString(604116), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If
                    If GetRadioAllSheets(Me).Checked Then
                        wb = AddinGlobals.ExcelApp.ActiveWorkbook
                        Rng = _selectionRange
                        CellCount = CInt(ExcelHelper.CountCells(Rng))
                        ' A single-cell list is allowed, but the user must confirm it first.
                        If CellCount = 1 Then
                            If MsgBox(GetResourceString(604184), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                                Exit Sub
                            End If
                        End If
                        ' At most 10000 cells are read. For example, a 25000-cell selection uses
                        ' only its first 10000 cells.
                        If CellCount > 10000 Then
                            CellCount = 10000
                        End If
                        ' The array gets bounds 0 to CellCount and is filled from index 1, so slot
                        ' 0 stays Nothing. Excel error values (IsErrorValue) also leave their slot
                        ' Nothing, so gaps are possible.
                        ReDim ObjWorkbooks(CellCount)
                        CellValue = Nothing
                        LastRow = CellCount
                        For Row = 1 To LastRow
                            CellValue = CallByName(Rng.Cells(Row), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                            If CellValue IsNot Nothing Then
                                If Not ExcelHelper.IsErrorValue(CellValue) Then
                                    ObjWorkbooks(Row) = CStr(CellValue)
                                End If
                            End If
                        Next
                    End If
                End If

                If TabControl1.SelectedIndex = 4 Then
                    If GetEndRowTextBox(Me).Text = "" Then
                        MsgBox(GetResourceString(604258), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If

                dict = New Dictionary(Of String, String)
                If TabControl1.SelectedIndex = 5 Then
                    If DataTextBox.Text = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(604290), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        GetRangeLabel(Me).Focus()
                        Exit Sub
                    End If
                    Try
                        Dim DataRange As Excel.Range = _worksheet.Range(DataTextBox.Text)
                        ' The row limit is checked before any cell is read.
                        If ReadRangeCount(DataRange.Rows) > 100000 Then
                            MsgBox(GetResourceString(604320), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Me.Activate()
                            Exit Sub
                        End If
                        Key = ""
                        KeyValue = Nothing
                        ItemValue = Nothing
                        RowCount = ReadRangeCount(DataRange.Rows)
                        ' Each row is handled in one of three ways. If both cells are set and pass
                        ' the checks, the pair is stored. If both are empty, the row is skipped.
                        ' If only one side is set, the whole run stops. A repeated key overwrites
                        ' the earlier entry, so only the last row with that key counts.
                        For i = 1 To RowCount
                            KeyValue = CallByName(DataRange.Cells(i, 1), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                            ItemValue = CallByName(DataRange.Cells(i, 2), ResourceStrings.StringTable.GetString(44630), CallType.Get)
                            If KeyValue IsNot Nothing And ItemValue IsNot Nothing Then
                                If Not ExcelHelper.IsErrorValue(KeyValue) And Not ExcelHelper.IsErrorValue(ItemValue) Then
                                    If CStr(KeyValue) <> "" And CStr(ItemValue) <> "" Then
                                        Key = CStr(KeyValue)
                                        dict(Key) = CStr(ItemValue)
                                    Else
                                        MsgBox(ResourceStrings.StringTable.GetString(604378) & DataRange.Address(False, False, Excel.XlReferenceStyle.xlA1) & GetResourceString(604396), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                        Me.Activate()
                                        Exit Sub
                                    End If
                                Else
                                    MsgBox(ResourceStrings.StringTable.GetString(604378) & DataRange.Address(False, False, Excel.XlReferenceStyle.xlA1) & GetResourceString(604458), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                    Me.Activate()
                                    Exit Sub
                                End If
                            ElseIf Not (KeyValue Is Nothing And ItemValue Is Nothing) Then
                                MsgBox(ResourceStrings.StringTable.GetString(604378) & DataRange.Address(False, False, Excel.XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(604396), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                Me.Activate()
                                Exit Sub
                            End If
                        Next
                        ' When every row is blank, the table yields no pairs, and the run stops.
                        If ReadKeyCount(dict.Keys) = 0 Then
                            MsgBox(ResourceStrings.StringTable.GetString(604488) & DataRange.Address(False, False, Excel.XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(604512), MsgBoxStyle.Information, GetResourceString(380))
                            Me.Activate()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MsgBox(GetResourceString(604548), MsgBoxStyle.Information, GetResourceString(380))
                        GetRangeLabel(Me).Focus()
                        Exit Sub
                    End Try
                End If

                ' If more than one option were checked, the later assignment wins, with Option6
                ' last.
                Rng2 = ""
                If ReadOption1(Me).Checked Then
                    Rng2 = Option1.Text
                End If
                If GetOption2(Me).Checked Then
                    Rng2 = Option2.Text
                End If
                If Option3.Checked Then
                    Rng2 = Option3.Text
                End If
                If ReadOption4(Me).Checked Then
                    Rng2 = Option4.Text
                End If
                If ReadOption5(Me).Checked Then
                    Rng2 = ReadOption5(Me).Text
                End If
                If Option6.Checked Then
                    Rng2 = ReadOption6(Me).Text
                End If
                If ReadOption5(Me).Checked Then
                    If GetSheetNameText(Me).Text = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(604592), MsgBoxStyle.Information, GetResourceString(380))
                        GetSheetNameText(Me).Focus()
                        Exit Sub
                    End If
                End If
                If ReadOption6(Me).Checked Then
                    If GetColumnHeaderText(Me).Text = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(604626), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        GetColumnHeaderText(Me).Focus()
                        Exit Sub
                    End If
                End If
                ' This is the last confirmation; nothing has been changed before it.
                If MsgBox(ResourceStrings.StringTable.GetString(604676), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                    Exit Sub
                End If

                n = 0
                If GetRadioOnly(Me).Checked Then
                    NewName = 改名(wb, Rng2, ObjWorkbooks, ShowBox, dict, n)
                Else
                    ExcelHelper.SelectFiles(RadioFold.Checked, SecondaryCheck.Checked, True, "", GetResourceString(28018), ResourceStrings.StringTable.GetString(24354))
                    ' A cached value of False here ends the run without a message.
                    If TypeName(AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) Then
                        If AddinGlobals.SelectionCache = False Then
                            Me.Activate()
                            Exit Sub
                        End If
                    End If
                    ' OrElse keeps the count property from being read on Nothing.
                    If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, GetResourceString(39970), CallType.Get) = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, GetResourceString(380))
                        Me.Activate()
                        Exit Sub
                    End If

                    ApplicationCurrent = AddinGlobals.ExcelApp
                    ' These are the full paths and the short names of workbooks open before the
                    ' loop. They decide whether a file is reused, skipped or opened, and whether
                    ' it is closed afterwards.
                    AllfFileAdd = ExcelHelper.GetOpenWorkbookNames(True)
                    AllfFileAddAll = ExcelHelper.GetOpenWorkbookNames(False)
                    FileName = ""
                    ShortName = ""
                    ApplicationCurrent.ScreenUpdating = False
                    ApplicationCurrent.AskToUpdateLinks = False
                    SetGroupsEnabled(True)
                    ProgressBar1.Value = 0
                    ' The selection array is read from index 1. The bar advances once per file,
                    ' skipped ones included, so it ends at its maximum.
                    ProgressBar1.Maximum = UBound(AddinGlobals.SelectionCache, 1)
                    UpperBound = UBound(AddinGlobals.SelectionCache, 1)
                    For j = 1 To UpperBound
                        FileName = CStr(AddinGlobals.SelectionCache(j))
                        ProgressBar1.Value += 1
                        ' Pumps messages so a close request can set _isClosing. The run then
                        ' restores the Excel settings and returns at once.
                        Application.DoEvents()
                        If _isClosing Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        ShortName = Path.GetFileName(FileName)
                        ' A workbook already open is activated rather than reopened.
                        If AllfFileAdd.Contains(FileName) Then
                            wb = ApplicationCurrent.Workbooks(ShortName)
                            wb.Activate()
                        ElseIf AllfFileAddAll.Contains(Path.GetFileName(FileName)) Then
                            MsgBox(ResourceStrings.StringTable.GetString(28108) & IIf(AddinGlobals.IsWpsHost, ResourceStrings.StringTable.GetString(28132), GetResourceString(28142)) & ResourceStrings.StringTable.GetString(28156) & ResourceStrings.StringTable.GetString(28186) & GetResourceString(28186) & ResourceStrings.StringTable.GetString(28194) & Path.GetFileName(FileName) & ResourceStrings.StringTable.GetString(28218) & FileName & GetResourceString(28232), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                            Continue For
                        Else
                            Try
                                ' UpdateLinks is False, so links are not refreshed on open.
                                wb = ApplicationCurrent.Workbooks.Open(FileName, False)
                            Catch ex As Exception
                                ' An open failure whose message contains the resource text is
                                ' skipped quietly. Any other failure runs the cleanup first. In
                                ' both cases the loop goes on to the next file.
                                If Not ex.Message.Contains(ResourceStrings.StringTable.GetString(13168)) Then
                                    RunCleanup()
                                End If
                                Continue For
                            End Try
                        End If
                        ' Toggling TopMost brings the form back to the front after a workbook
                        ' takes focus.
                        Me.TopMost = True
                        Me.Activate()
                        Me.TopMost = False
                        ' ShowBox is reset for each file and then passed to Close as SaveChanges.
                        ' A file opened here is saved only if 改名 sets it to True.
                        ShowBox = False
                        ' A structure-protected file is not renamed; its name and path go into the
                        ' log text instead.
                        If ReadProtectStructure(wb) Then
                            NewName = NewName & wb.Name & GetResourceString(604734) & IIf(wb.Path <> "", GetResourceString(604790) & wb.Path & ResourceStrings.StringTable.GetString(7412), "") & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186)
                        Else
                            NewName = NewName & 改名(wb, Rng2, ObjWorkbooks, ShowBox, dict, n)
                        End If
                        ' Only workbooks opened by this loop are closed. Those open beforehand
                        ' stay open.
                        If Not AllfFileAdd.Contains(wb.FullName) Then
                            wb.Close(ShowBox)
                        End If
                    Next
                    ' Restores the Excel settings changed above, and also sets DisplayAlerts and
                    ' EnableEvents to True.
                    ApplicationCurrent.ScreenUpdating = True
                    ApplicationCurrent.AskToUpdateLinks = True
                    ApplicationCurrent.DisplayAlerts = True
                    ApplicationCurrent.EnableEvents = True
                    SetGroupsEnabled(False)
                    AddinGlobals.SelectionCache = Nothing
                    ApplicationCurrent = Nothing
                End If

                LogFile = My.Computer.FileSystem.SpecialDirectories.Temp & GetResourceString(604820)
                ' Non-empty NewName means log text exists. Otherwise the message reports the count
                ' n.
                msg = IIf(NewName <> "", ResourceStrings.StringTable.GetString(604842), String.Format(ResourceStrings.StringTable.GetString(604900), n))
                ' When the add-in is not initialized, the form closes before the summary is shown.
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                MsgBox(msg, MsgBoxStyle.Information, GetResourceString(11940))
                If NewName <> "" Then
                    ' The log goes to the temp folder in the encoding named by the resource string
                    ' and is then opened through Shell.
                    File.WriteAllText(LogFile, NewName, Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)))
                    Shell(ResourceStrings.StringTable.GetString(501800) & LogFile, AppWinStyle.NormalFocus, False, -1)
                End If
            Catch ex As Exception
                ' Any error restores the Excel state and shows the error message.
                AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, GetResourceString(380))
            End Try
        End Sub
    End Class
End Namespace
