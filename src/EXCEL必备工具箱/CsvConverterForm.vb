' Reads a user-selected set of text files with one chosen encoding and delivers them in one of
' three forms: a single concatenated text file, one worksheet holding all the text, or one
' worksheet per file. The click handler picks the mode from the TXTr1 and TXToneSheet options and
' drives a progress bar that advances once per file. It hands worksheet filling to TextToSheet,
' with the separator taken from GetTxtComFgf. Both file loops pump UI messages and poll _isBusy,
' so a run can stop between files.
Imports System.IO
Imports System.Text
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class CsvConverterForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Polled after each DoEvents in both file loops. When it is True, the handler puts
        ''' ScreenUpdating, DisplayAlerts and AskToUpdateLinks back to True and returns without
        ''' writing any output.
        ''' </summary>
        Private _isBusy As Boolean

        '批量文本文件导入Sheets 仅拼合TXT
        Private Sub ConvertButton_Click(sender As Object, e As EventArgs)
            Try
                Dim TXTFileNames As List(Of String) = Validation.ExcelHelper.SelectFiles(RadioFold.Checked, Czml.Checked, ResourceStrings.StringTable.GetString(94348), "", ResourceStrings.StringTable.GetString(28018), ResourceStrings.StringTable.GetString(24354))
                ' An empty selection ends the handler with a message before the progress bar or
                ' Excel is touched.
                If TXTFileNames.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(94166), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                MethodCaller.ApplyAction(Me, MethodCaller.Show)

                Dim mergeToTxt As Boolean = TXTr1.Checked
                Dim eachToSheet As Boolean = TXToneSheet.Checked
                Dim separator As String = GetTxtComFgf(Me).Text
                Dim FieldName As String = ""
                Dim FieldNameA As String = ""
                ' Index 0 of TXTcom1 selects the encoding named in the string table, and any other
                ' index selects the system default. The same encoding is used to read every file
                ' and to write the merged file.
                Dim TXTcodecA As Encoding = CType(IIf(TXTcom1.SelectedIndex = 0, Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)), Encoding.Default), Encoding)

                ' Exactly one of the two loops below runs, and each adds 1 per file, so with 5
                ' files the bar ends at 5 of 5.
                TXT_ProgressBar1.Maximum = TXTFileNames.Count
                TXT_ProgressBar1.Value = 0
                SetRunning(True)

                ' Covers merge-to-text and the case where neither option is checked, which merges
                ' into a single sheet. The per-sheet branch needs TXToneSheet checked and TXTr1
                ' unchecked, so the two blocks never both run.
                If mergeToTxt OrElse (Not mergeToTxt AndAlso Not eachToSheet) Then
                    For j As Integer = 0 To TXTFileNames.Count - 1
                        TXT_ProgressBar1.Value += 1
                        ' DoEvents lets queued UI events run, so anything that sets _isBusy is
                        ' seen before the next file is read.
                        Application.DoEvents()
                        If _isBusy Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        FieldNameA = File.ReadAllText(TXTFileNames(j), TXTcodecA)
                        ' Files are appended end to end with nothing inserted between them, so a
                        ' file without a final line break runs into the first line of the next.
                        FieldName &= FieldNameA
                    Next
                    SetRunning(False)

                    If mergeToTxt Then
                        Dim ofd As New SaveFileDialog
                        Dim lastFolder As String = CStr(ReadSetting(ResourceStrings.StringTable.GetString(17186)))
                        ' The remembered folder is used only if it still exists; otherwise the
                        ' dialog opens at its own default.
                        If My.Computer.FileSystem.DirectoryExists(lastFolder) Then
                            ofd.InitialDirectory = lastFolder
                        End If
                        ofd.Title = ResourceStrings.StringTable.GetString(94358)
                        ofd.Filter = ResourceStrings.StringTable.GetString(94398)
                        ofd.FileName = ResourceStrings.StringTable.GetString(94434)

                        Dim FileName As String = ""
                        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            FileName = ofd.FileName
                            ' Saved under the same key that supplies InitialDirectory above.
                            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), CStr(FindSetting(FileName)))
                        End If
                        ' Cancelling the dialog leaves FileName empty, so nothing is written and
                        ' no message is shown.
                        If FileName <> "" Then
                            File.WriteAllText(FileName, FieldName, TXTcodecA)
                            If Not AddinGlobals.IsInitialized Then
                                MethodCaller.Bind(Me, MethodCaller.Close)
                            End If
                            MsgBox(ResourceStrings.StringTable.GetString(94456) & TXTFileNames.Count, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        End If
                    Else
                        If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                            AddinGlobals.ExcelApp.Workbooks.Add()
                        End If
                        Dim sheet As Excel.Worksheet = AddinGlobals.ExcelApp.ActiveSheet
                        ' A sheet that already holds data is kept, and the merged text goes to a
                        ' newly added sheet instead.
                        If Not Validation.ExcelHelper.IsSheetEmpty(sheet, False) Then
                            sheet = AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets.Add()
                        End If
                        AddinGlobals.ExcelApp.ScreenUpdating = False
                        ' The merged text has no single source file, so an empty string is passed
                        ' where the per-sheet loop passes the file path.
                        TextToSheet(sheet, FieldName, separator, "")
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        If Not AddinGlobals.IsInitialized Then
                            MethodCaller.Bind(Me, MethodCaller.Close)
                        End If
                        MsgBox(ResourceStrings.StringTable.GetString(94506) & TXTFileNames.Count, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                End If

                If Not mergeToTxt AndAlso eachToSheet Then
                    If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                        AddinGlobals.ExcelApp.Workbooks.Add()
                    End If
                    Dim wb As Excel.Workbook = AddinGlobals.ExcelApp.ActiveWorkbook
                    ' The active workbook is reused only when it has exactly one sheet and that
                    ' sheet is empty; otherwise a new workbook receives the files.
                    If wb.Worksheets.Count <> 1 OrElse Not Validation.ExcelHelper.IsSheetEmpty(wb.Worksheets(1), False) Then
                        wb = AddinGlobals.ExcelApp.Workbooks.Add()
                    End If
                    ' Existing sheets are filled first, in order. For example, with 3 files and
                    ' sheetCount 1, file 0 goes to sheet 1 and files 1 and 2 get new sheets 2 and
                    ' 3.
                    Dim sheetCount As Integer = wb.Worksheets.Count
                    Dim ws As Excel.Worksheet = Nothing
                    AddinGlobals.ExcelApp.ScreenUpdating = False
                    For i As Integer = 0 To TXTFileNames.Count - 1
                        TXT_ProgressBar1.Value += 1
                        Application.DoEvents()
                        If _isBusy Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        FieldNameA = File.ReadAllText(TXTFileNames(i), TXTcodecA)
                        If i + 1 > sheetCount Then
                            ' Each new sheet is added after the last one, so files keep their order.
                            ws = wb.Worksheets.Add(After:=wb.Worksheets(wb.Worksheets.Count))
                        Else
                            ws = wb.Worksheets(i + 1)
                        End If
                        ' Each sheet receives one file's text, with that file's path as the last
                        ' argument.
                        TextToSheet(ws, FieldNameA, separator, TXTFileNames(i))
                    Next
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    SetRunning(False)
                    If Not AddinGlobals.IsInitialized Then
                        MethodCaller.Bind(Me, MethodCaller.Close)
                    End If
                    MsgBox(ResourceStrings.StringTable.GetString(94566) & TXTFileNames.Count, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
            Catch ex As Exception
                ' Any failure, whether a file read or an Excel call, resets the running state
                ' before the error is reported.
                SetRunning(False)
                AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' Shows a fixed help text from the string table in an information box.
        ''' </summary>
        Private Sub OnHelpLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            MsgBox(ResourceStrings.StringTable.GetString(94952), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        End Sub

        ''' <summary>
        ''' Shows a fixed support text from the string table under the same title used by the other
        ''' messages.
        ''' </summary>
        Private Sub OnSupportLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            MsgBox(ResourceStrings.StringTable.GetString(95086), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        End Sub
    End Class
End Namespace
