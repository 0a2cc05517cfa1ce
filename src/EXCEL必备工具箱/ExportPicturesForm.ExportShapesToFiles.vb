Imports System.IO
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ExportPicturesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports every exportable shape on each unprotected sheet. picCounter is ByRef so numbering
    ''' carries on across calls; any exception stops the remaining sheets and calls
    ''' ResetWorkbookState.
    ''' </summary>
    Private Sub ExportShapesToFiles(ByRef wb As Workbook, ByVal newFolder As String, ByVal sheetName As String, ByRef picCounter As Integer)
        Try
            ' Cleared first so a sheet-name path from an earlier run does not carry over when
            ' HasSheetName is unchecked.
            _lastFolderPath = ""
            Dim extractPath As String = ""
            If HasFNname.Checked Then
                extractPath = Path.GetFileNameWithoutExtension(wb.FullName) & "(Word保存)"
            End If
            For Each sh As Worksheet In wb.Worksheets
                sh.Activate()
                Dim i As Integer
                For i = 0 To sh.Shapes.Count - 1
                    If Not sh.ProtectContents Then
                        If HasSheetName.Checked Then
                            ' The workbook prefix is empty unless HasFNname is checked.
                            _lastFolderPath = extractPath & sh.Name & "(Word保存)"
                        End If
                        ' The index is zero-based, and each lookup enumerates the Shapes
                        ' collection again.
                        If IsExportableShape(CType(sh.Shapes.Cast(Of Object)().ElementAtOrDefault(i), Shape)) Then
                            ' The file number is picCounter + 1 and the counter rises only for
                            ' exported shapes, so a run starting at 0 numbers files 1, 2, 3 with
                            ' no gaps.
                            CopyShapeToFile(newFolder, CType(sh.Shapes.Cast(Of Object)().ElementAtOrDefault(i), Shape), sheetName, picCounter + 1, Nothing)
                            picCounter += 1
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ResetWorkbookState()
        End Try
    End Sub

    Private Sub RunExportJob(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim filesPuoerty As New HelpForm
            filesPuoerty.StartPosition = FormStartPosition.CenterScreen
            filesPuoerty.ShowDialog()
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnLoadAction(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub

    Private Sub OnFormRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
        AppContext.ErrorReporter.ApplyFormStyle(Me)
    End Sub

    Private Sub SetOptionEnabled(ByVal sender As Object, ByVal e As System.EventArgs)
        ' While _isBusy is set, these handlers leave the options unchanged.
        If Not _isBusy Then
            OptionRadioButton.Checked = True
        End If
    End Sub

    Private Sub RefreshCaption(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isBusy Then
            GJZML.Enabled = GJR7.Checked
        End If
    End Sub

    Private Sub ShowAboutMessage(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MsgBox(ChrW(231) & ChrW(169) & ChrW(186) & ChrW(228) & ChrW(184) & ChrW(169) & ChrW(228) & ChrW(184) & ChrW(173) & ChrW(232) & ChrW(190) & ChrW(176) & ChrW(232) & ChrW(191) & ChrW(153) & ChrW(228) & ChrW(184) & ChrW(170) & ChrW(230) & ChrW(150) & ChrW(135) & ChrW(228) & ChrW(187) & ChrW(182) & ChrW(228) & ChrW(184) & ChrW(141) & ChrW(230) & ChrW(142) & ChrW(168) & ChrW(232) & ChrW(141) & ChrW(144) & ChrW(231) & ChrW(173) & ChrW(137) & ChrW(229) & ChrW(138) & ChrW(159) & ChrW(232) & ChrW(131) & ChrW(189) & ChrW(227) & _
                  ChrW(128) & _
                  ChrW(130) & ChrW(228) & ChrW(189) & ChrW(191) & ChrW(231) & ChrW(148) & ChrW(168) & ChrW(230) & ChrW(150) & ChrW(185) & ChrW(230) & ChrW(179) & ChrW(149) & ChrW(191) & ChrW(227) & ChrW(128) & ChrW(130), MsgBoxStyle.Information, ChrW(12304) & "" & ChrW(25552) & "" & ChrW(31034) & "" & ChrW(12305))
    End Sub

End Class
End Namespace
