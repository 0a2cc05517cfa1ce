Imports System.IO
Imports System.Text
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Class BatchReplaceForm
        Inherits Form

        Private Sub ShowActiveCellValue(a As Object, b As EventArgs)
            MsgBox(AddinGlobals.ExcelApp.ActiveCell.Value)
        End Sub

        Private Sub RunBatchLoop(a As Object, b As EventArgs)
            ' ZenZi and GetColorPanel(Me) must not both be ticked. Ticking one clears the other.
            If ZenZi.Checked Then
                GetColorPanel(Me).Checked = False
            End If
        End Sub

        Private Sub HandleExitClick(a As Object, b As EventArgs)
            AddinGlobals.CloseForm(Me)
        End Sub

        Private Sub ApplyRadioOption(a As Object, b As EventArgs)
            If RadioButton2.Checked Then
                MsgBox(ResourceStrings.StringTable.GetString(259974), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                cDYG.Checked = False
            End If
            If GetColorPanel(Me).Checked Then
                ZenZi.Checked = False
            End If
        End Sub

        Private Sub ShowContextMenuAt(a As Object, b As EventArgs)
            ' The menu opens just below the clicked control. The sender must be a control that has
            ' a Height.
            ContextMenuStrip1.Show(CType(a, Control), New Point(0, CInt(a.Height)))
        End Sub

        Private Sub LoadGridData(a As Object, b As EventArgs)
            Dim dataFile As String
            Try
                ' Commit any cell still being edited before the rows are cleared and the saved
                ' file is deleted.
                DataGridView1.EndEdit()
                GetDataGridView1(Me).Rows.Clear()
                ' Same path that BuildGridSummary writes to: the environment variable's value with
                ' a fixed file name appended.
                dataFile = Environment.GetEnvironmentVariable(CStr(GetResourceString(388))) & ResourceStrings.StringTable.GetString(259584)
                If File.Exists(dataFile) Then
                    File.Delete(dataFile)
                End If
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub BuildGridSummary(a As Object, b As EventArgs)
            Dim line As String
            Dim key As String
            Dim value As String
            Try
                Dim text As String = ""
                line = ""
                key = ""
                value = ""
                With DataGridView1
                    .EndEdit()
                    ' A row is written only when both its key and value are non-empty. Empty or
                    ' Nothing cells give no line, so blank rows are skipped.
                    For i As Integer = 0 To .Rows.Count - 1
                        line = ""
                        key = CStr(.Rows(i).Cells(0).Value)
                        value = CStr(.Rows(i).Cells(1).Value)
                        If key <> "" Then
                            If value <> "" Then
                                ' Each line is the key, a separator and the value, followed by a
                                ' terminator. The text is built in grid order.
                                line = key & ResourceStrings.StringTable.GetString(259624) & value & CStr(GetResourceString(28186))
                            End If
                        End If
                        If line <> "" Then
                            text = text & line
                        End If
                    Next
                End With
                ' When no row qualifies, show a message and return. Nothing is written, so an
                ' existing file is left as it was.
                If text = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(260010), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If
                ' The encoding name comes from the resource table, so the file's bytes depend on
                ' that entry.
                File.WriteAllText(Environment.GetEnvironmentVariable(CStr(GetResourceString(388))) & ResourceStrings.StringTable.GetString(259584), text, Encoding.GetEncoding(CStr(GetResourceString(1274))))
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub ExportGridToFile(a As Object, b As EventArgs)
            Dim line As String
            Dim key As String
            Dim value As String
            Dim fileName As String
            Dim dialog As SaveFileDialog
            Dim folder As String
            Try
                Dim text As String = ""
                line = ""
                key = ""
                value = ""
                With DataGridView1
                    .EndEdit()
                    For i As Integer = 0 To .Rows.Count - 1
                        line = ""
                        key = CStr(.Rows(i).Cells(0).Value)
                        value = CStr(.Rows(i).Cells(1).Value)
                        If key <> "" Then
                            If value <> "" Then
                                line = key & CStr(GetResourceString(259624)) & value & CStr(GetResourceString(28186))
                            End If
                        End If
                        If line <> "" Then
                            text = text & line
                        End If
                    Next
                End With
                If text = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(260046), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                fileName = ""
                dialog = New SaveFileDialog
                folder = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
                ' Use the stored setting only if it names an existing folder. Otherwise the dialog
                ' keeps its default.
                If My.Computer.FileSystem.DirectoryExists(folder) Then
                    dialog.InitialDirectory = folder
                End If
                dialog.Filter = ResourceStrings.StringTable.GetString(260082)
                dialog.Title = CStr(GetResourceString(260122))
                ' The form is hidden while the dialog is open. It is shown again on both the
                ' cancel path and the save path.
                Me.Hide()
                If dialog.ShowDialog() <> DialogResult.OK Then
                    Me.Show()
                    Exit Sub
                End If
                fileName = dialog.FileName
                ' Stored under the same key read above, so the next export starts from it.
                AddinGlobals.SaveSetting(CStr(GetResourceString(17186)), CStr(GetStringValue(fileName)))
                Me.Show()
                File.WriteAllText(fileName, text, Encoding.GetEncoding(CStr(GetResourceString(1274))))
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
