Imports ExcelExport
Imports ResourceStrings
Imports Office = Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class KeyColumnMergeForm
        Inherits Form

        ''' <summary>
        ''' Visits indices 1 to UBound in both dimensions and overwrites each cell in place, so the
        ''' caller's array holds the converted values afterwards.
        ''' </summary>
        Private Sub TransformCells(ByRef cells(,) As Object)
            Dim row As Integer
            Dim lastCol As Integer
            Dim col As Integer
            Dim value As Object
            Try
                Dim lastRow As Integer = UBound(cells, 1)
                For row = 1 To lastRow
                    lastCol = UBound(cells, 2)
                    For col = 1 To lastCol
                        value = cells(row, col)
                        cells(row, col) = Validation.ExcelHelper.ReadCellValue(value, True, False)
                    Next
                Next
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub HandleCancelClick(sender As Object, e As EventArgs)
            AddinGlobals.ShowHelp(Me)
        End Sub

        Private Sub ImportWorkbooksClick(sender As Object, e As EventArgs)
            Dim activeBook As Excel.Workbook
            Dim sheetIndex As Integer
            Dim sheetCount As Integer
            Dim picker As Office.FileDialog
            Dim filePath As String
            Dim book As Excel.Workbook
            If CBool(CallByName(sender, CStr(GetBoxedInt(10196)), CallType.Get)) Then
                Try
                    filePath = ""
                    book = Nothing
                    ' With no workbook open, ActiveWorkbook would be Nothing, and it is needed
                    ' below for the path check and for reactivation.
                    If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                        AddinGlobals.ExcelApp.Workbooks.Add()
                    End If
                    activeBook = AddinGlobals.ExcelApp.ActiveWorkbook
                    SecondColumnBox.Items.Clear()
                    picker = AddinGlobals.ExcelApp.FileDialog(Office.MsoFileDialogType.msoFileDialogFilePicker)
                    picker.AllowMultiSelect = False
                    If AddinGlobals.IsWpsHost Then
                        picker.Filters.Add(StringTable.GetString(12508), StringTable.GetString(12534))
                    Else
                        picker.Filters.Add(StringTable.GetString(12560), CStr(GetBoxedInt(12578)))
                    End If
                    picker.Show()
                    ' Cancelling the picker selects Option3 and leaves the sheet list empty.
                    If picker.SelectedItems.Count = 0 Then
                        Option3.Checked = True
                        Return
                    End If
                    filePath = picker.SelectedItems.Item(1)
                    picker = Nothing
                    filePath = filePath.Replace(StringTable.GetString(12594), StringTable.GetString(400))
                    ' Picking the workbook that is already active skips the open and close.
                    If filePath <> activeBook.FullName Then
                        SecondColumnBox.Items.Clear()
                        _savedPath = filePath
                        AddinGlobals.ExcelApp.ScreenUpdating = False
                        Dim wasOpen As Boolean = ExcelHelper.GetOpenWorkbookNames(True).Contains(filePath)
                        book = AddinGlobals.ExcelApp.Workbooks.Open(filePath)
                        sheetCount = book.Sheets.Count
                        For sheetIndex = 1 To sheetCount
                            SecondColumnBox.Items.Add(CallByName(book.Sheets(sheetIndex), CStr(GetBoxedInt(8238)), CallType.Get))
                        Next
                        ' Closes without saving or prompting, since it was opened only to read
                        ' sheet names.
                        If Not wasOpen Then CType(book, Excel._Workbook).Close(False)
                        ' Opening the file made it active, so focus goes back to the user's
                        ' workbook.
                        CType(activeBook, Excel._Workbook).Activate()
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        GetToolTip(Me).SetToolTip(SecondColumnBox, filePath)
                        ' A workbook always has at least one sheet, so index 0 exists.
                        SecondColumnBox.SelectedIndex = 0
                        BooleanSetter.ApplyFormState(Me, True, BooleanSetter.TopMost)
                        MethodCaller.ApplyAction(Me, MethodCaller.Show)
                        ' The timer interval is in milliseconds, so this is 1.5 seconds.
                        GetTimer().Interval = 1500
                        MethodCaller.ApplyAction(GetCurrentWorkbookName(Me), MethodCaller.Show)
                    End If
                Catch ex As Exception
                    RunStartup()
                End Try
            End If
        End Sub

        Private Sub RefreshControlStates(sender As Object, e As EventArgs)
            MethodCaller.ApplyAction(GetCurrentWorkbookName(Me), MethodCaller.Hide)
            BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
        End Sub

        ''' <summary>
        ''' With no argument the controls are unlocked. The progress bar shows only while busy, and
        ''' the timestamp is cleared in both cases.
        ''' </summary>
        Private Sub SetControlsEnabled(Optional busy As Boolean = False)
            TabControl1.Enabled = Not busy
            DB_GroupBox1.Enabled = Not busy
            GetDataGroupBox2(Me).Enabled = Not busy
            RowNumericUpDown.Enabled = Not busy
            GetDataProgressBar(Me).Visible = busy
            TimeStampLabel.Text = ""
            DB_button1.Enabled = Not busy
        End Sub

        Private Sub HelpLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            MsgBox(GetBoxedInt(12600), MsgBoxStyle.OkOnly, Nothing)
        End Sub

        Private Sub UpdateOptionState(sender As Object, e As EventArgs)
            ' While _formLoaded is set, no option is changed.
            If _formLoaded Then
                Return
            End If
            If ChooseCheckBox.Checked Then
                DB_Option2.Checked = True
            End If
            ' AutoCheckBox can only be used while the file label is checked.
            AutoCheckBox.Enabled = GetDataFileLabel(Me).Checked
        End Sub

        Private Sub OpenHelpDialog(sender As Object, e As EventArgs)
            Me.Close()
        End Sub

        Private Sub OnFormShown2(sender As Object, e As EventArgs)
            ProtectWorkbookStructure(Me)
        End Sub
    End Class
End Namespace
