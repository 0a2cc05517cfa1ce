Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class SplitSheetForm
        Inherits Form

        Private Sub PrintPreviewLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            Try
                ' With no workbook open there is no sheet to preview, so nothing happens.
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count <> 0 Then
                    Dim sheet As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet     '当前工作表
                    ' A failed check warns the user and the preview does not run.
                    If Validation.ExcelHelper.CheckSheetNull(sheet, False) Then
                        MsgBox(ResourceStrings.StringTable.GetString(620062), vbInformation, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    ' The dialog is closed before the preview opens, so the preview is not shown
                    ' with this form still on screen.
                    Me.Close()
                    sheet.PrintPreview()
                Else
                    Exit Sub
                End If
            Catch ex As Exception
                GC.Collect()
            End Try
        End Sub

        Private Sub UpdateCheckboxStates(sender As Object, e As EventArgs)
            ' While _savedState is true, these handlers change nothing, so setting boxes in code
            ' does not clear or disable others as a side effect.
            If CBool(_savedState) Then
                Exit Sub
            End If
            If TyRadioButton.Checked Then
                TitleLabel.Text = ResourceStrings.StringTable.GetString(616616)
            Else
                TitleLabel.Text = ResourceStrings.StringTable.GetString(620098)
            End If
            DY_GroupBox4.Enabled = Not TyRadioButton.Checked
        End Sub

        Private Sub SaveTextToFolderLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            Dim FilePath As String
            Try
                Dim m_OpenDia As FolderBrowserDialog
                m_OpenDia = New FolderBrowserDialog()
                With m_OpenDia
                    .ShowNewFolderButton = True
                    .Description = ResourceStrings.StringTable.GetString(620114)
                    FilePath = DY_SaveMLtext.Text
                    ' Only an existing, non-blank folder is preselected; otherwise the dialog
                    ' opens at its default.
                    If Trim(FilePath) <> "" Then
                        If My.Computer.FileSystem.DirectoryExists(FilePath) Then
                            .SelectedPath = FilePath
                        End If
                    End If
                    If .ShowDialog() = DialogResult.OK Then
                        DY_SaveMLtext.Text = .SelectedPath
                        ' The folder is stored so the choice is remembered next time.
                        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), .SelectedPath)
                    End If
                End With
            Catch ex As Exception
                GC.Collect()
            End Try
        End Sub

        Private Sub UpdateYwdState(sender As Object, e As EventArgs)
            If CBool(_savedState) Then
                Exit Sub
            End If
            If KS_CheckYWD.Checked Then
                ' KS_CheckYWD and KS_chkADD are exclusive; checking either one clears the other.
                KS_chkADD.Checked = False
            End If
        End Sub

        Private Sub UpdateDotAddState(sender As Object, e As EventArgs)
            If CBool(_savedState) Then
                Exit Sub
            End If
            ' KS_chkDotAddBT can only be used while KS_chkADD is checked.
            KS_chkDotAddBT.Enabled = KS_chkADD.Checked
            If KS_chkADD.Checked Then
                KS_CheckYWD.Checked = False
            End If
        End Sub

        Private Sub ApplyRadioSelection(sender As Object, e As EventArgs)
            Try
                If CBool(_savedState) = False Then
                    If RadioButton3.Checked Then
                        SkipBlankCheck.Checked = False
                        ChkYXX.Checked = False
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub UpdateMhgsState(sender As Object, e As EventArgs)
            Try
                If CBool(_savedState) Then
                    Exit Sub
                End If
                If KS_XLS.Checked Then
                    KS_MHGS.Checked = False
                    KS_JCYM.Checked = False
                    KS_GS.Checked = False
                End If
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
