' Event handlers for a Windows Forms dialog in an Excel add-in: most dispose or close the form,
' show a message from the string table, or enable a group box, while SplitRangesIntoSheets inserts
' repeated copies of a block of title rows down the active sheet. That routine checks the sheet,
' reads the dialog's spin boxes, freezes the title rows as values and checks them with
' ExcelSheetExporter.ValidateInput. It then fills ExcelSheetExporter's shared Book, Sheet and Jobs
' fields and inserts one title block per interval, recording each block's address in
' Jobs(1).Headers.
Imports Microsoft.Office.Interop
Imports ExcelExport
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
Partial Public Class BlankRowForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowAboutMessage(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(545722), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub DisposeForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub CloseToolbox(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddinGlobals.CloseForm(Me)
    End Sub

    Private Sub ShowWorkbookNotice(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(546174), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub OpenSettingsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub RunCleanupTask(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowMessage(Me)
    End Sub

    Private Sub OpenFeedbackPage(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub CloseForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddinGlobals.CloseForm(Me)
    End Sub

    Private Sub ShowCompletionNotice(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(546452), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub ValidateSheetSelection(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ZD_Grp1 is usable only while ZD_cTC is checked.
        If ZD_cTC.Checked Then
            ZD_Grp1.Enabled = True
        Else
            ZD_Grp1.Enabled = False
        End If
    End Sub

    Private Sub OpenUpdatePage(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub RunMergeTask(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowMessage(Me)
    End Sub

    Private Sub SplitRangesIntoSheets(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            Dim sh As Excel.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            If ExcelHelper.IsSheetBlocked(sh, False) Then
                MsgBox(ResourceStrings.StringTable.GetString(546726), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            If sh.ProtectContents Then
                MsgBox(ResourceStrings.StringTable.GetString(546768), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            Dim title_row_Start As Integer = CInt(BTH_TitleStart.Value)
            Dim title_row_End As Integer = CInt(BTH_TitleEnd.Value)
            Dim Row_Start_index As Integer = CInt(BTH_KS.Value)
            Dim Row_End_index As Integer = CInt(BTH_JS.Value)
            Dim NumOfRowAttack As Integer = CInt(BTH_JG.Value)
            ' Counts rows inclusively; titles in rows 1 to 2 give 2.
            Dim NumOfTitleRow As Integer = title_row_End - title_row_Start + 1

            ' When the data starts right under the titles, the first copy moves one interval down
            ' so it does not sit directly below the originals. Example: titles 1 to 2, start 3,
            ' interval 20 gives a start of 23.
            If Row_Start_index = title_row_End + 1 Then
                Row_Start_index = Row_Start_index + NumOfRowAttack
            End If
            ' A start past the end row means nothing to insert, so the routine returns without a
            ' message.
            If Row_Start_index > Row_End_index Then Exit Sub

            If Row_End_index - Row_Start_index > 50000 Then
                ' Answering Yes to this prompt stops the run; any other answer continues.
                If MsgBox(ResourceStrings.StringTable.GetString(546012), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            Dim BaseTitle_Row As Integer = 0
            Dim r1 As Excel.Range = Nothing
            ' r2 is the whole-row range of the title rows, built from the start and end numbers
            ' joined by a string-table separator.
            Dim r2 As Excel.Range = CType(sh.Rows(title_row_Start & ResourceStrings.StringTable.GetString(8970) & title_row_End), Excel.Range)

            AddinGlobals.ExcelApp.ScreenUpdating = False
            r2.Select()
            ' Reads a selection property, named by a string-table entry, through late binding and
            ' compares it with r2's address; a mismatch restores screen updating and stops.
            If CallByName(AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(44612), CallType.Get) <> r2.Address Then
                AddinGlobals.ExcelApp.ScreenUpdating = True
                MsgBox(ResourceStrings.StringTable.GetString(546810), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            ' Copying and pasting values in place replaces any formulas in the title rows, so
            ' every inserted copy holds the same fixed values.
            r2.Copy()
            r2.PasteSpecial(Excel.XlPasteType.xlPasteValues)

            If Not ExcelSheetExporter.ValidateInput() Then
                ' Clears the copy marquee and restores screen updating before leaving on failed
                ' validation.
                AddinGlobals.ExcelApp.CutCopyMode = False
                AddinGlobals.ExcelApp.ScreenUpdating = True
                MsgBox(ResourceStrings.StringTable.GetString(8976), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            ExcelSheetExporter.Book = AddinGlobals.ExcelApp.ActiveWorkbook
            ExcelSheetExporter.Sheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            ExcelSheetExporter.Jobs = Nothing
            ' ReDim makes indices 0 and 1; only index 1 is filled.
            ReDim ExcelSheetExporter.Jobs(1)
            ExcelSheetExporter.Jobs(1).Layout = ExcelSheetExporter.LayoutMode.BlockRows
            ExcelSheetExporter.Jobs(1).SheetName = sh.Name

            ' Integer division drops the remainder, so no block starts below the end row.
            ' Example: (100 - 10) \ 20 = 4, so k runs 0..4 and makes five copies. An interval of
            ' 0 raises a division by zero, which goes to the Catch.
            Dim loop_Sum_Counter As Integer = (Row_End_index - Row_Start_index) \ NumOfRowAttack
            For k As Integer = 0 To loop_Sum_Counter
                ' Each earlier insertion pushes later rows down by the title height, so blocks are
                ' spaced by interval plus title rows. Example: start 23, interval 20, two title
                ' rows gives 23, 45, 67.
                BaseTitle_Row = Row_Start_index + k * (NumOfRowAttack + NumOfTitleRow)
                r1 = CType(sh.Rows(BaseTitle_Row & ResourceStrings.StringTable.GetString(8970) & (BaseTitle_Row + NumOfTitleRow - 1)), Excel.Range)
                If k = 0 Then
                    ' The first pass starts a fresh Headers array; later passes grow it with
                    ' Preserve.
                    ReDim ExcelSheetExporter.Jobs(1).Headers(1)
                Else
                    ReDim Preserve ExcelSheetExporter.Jobs(1).Headers(k + 1)
                End If
                ' The address is taken before insertion; the inserted block then occupies these
                ' same rows, so the entry names the new title copy.
                ExcelSheetExporter.Jobs(1).Headers(k + 1) = r1.Address(False)
                r1.Insert(Excel.XlDirection.xlDown)
                ' Copies the title rows straight into the empty rows just made by the insertion.
                r2.Copy(sh.Rows(BaseTitle_Row & ResourceStrings.StringTable.GetString(8970) & (BaseTitle_Row + NumOfTitleRow - 1)))
            Next

            ' Ends copy mode and restores screen updating, then makes a late-bound call on the
            ' first cell and saves settings.
            AddinGlobals.ExcelApp.CutCopyMode = False
            AddinGlobals.ExcelApp.ScreenUpdating = True
            CallByName(AddinGlobals.ExcelApp.Cells(1), ResourceStrings.StringTable.GetString(13336), CallType.Method)
            SaveSetting(ResourceStrings.StringTable.GetString(546886))
        Catch ex As Exception
            ' Any error, including a zero interval, goes to ReportError; screen updating is not
            ' reset on this path.
            AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
