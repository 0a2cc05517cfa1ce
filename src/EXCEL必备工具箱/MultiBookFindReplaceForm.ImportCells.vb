Imports System.IO
Imports System.Text

Namespace EXCEL必备工具箱
    Partial Public Class MultiBookFindReplaceForm
        Inherits System.Windows.Forms.Form

        Private Sub ImportCellsClick(sender As Object, e As EventArgs)
            Try
                Dim strDir As String = ""
                Dim dlgOpenFile As New OpenFileDialog
                Dim strGKXDwdth As String = CStr(ReadIniValue(ResourceStrings.StringTable.GetString(17186)))

                If My.Computer.FileSystem.DirectoryExists(strGKXDwdth) Then
                    dlgOpenFile.InitialDirectory = strGKXDwdth
                End If
                dlgOpenFile.Filter = ResourceStrings.StringTable.GetString(260082)
                dlgOpenFile.Title = ResourceStrings.StringTable.GetString(260152)

                Me.Hide()
                ' On cancel, the stored folder stays unchanged.
                If dlgOpenFile.ShowDialog() <> DialogResult.OK Then
                    Me.Show()
                    Return
                End If
                strDir = dlgOpenFile.FileName

                ' The folder is saved before the file is read, so it is kept even if reading
                ' fails.
                SaveIniValue(ResourceStrings.StringTable.GetString(17186), ExcelExport.AddinGlobals.GetParentPath(strDir))
                Me.Show()

                Dim strDL As String = File.ReadAllText(strDir, Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)))

                If strDL <> "" Then
                    If strDL.Contains(",") Then
                        ' Text without a comma or a line break is ignored, and the grid keeps its
                        ' rows.
                        If strDL.Contains(vbNewLine) Then
                            Dim strGKgysl() As String = Validation.ExcelHelper.SplitByDelimiter(strDL, vbNewLine)

                            With DataGridView1
                                .ClearSelection()
                                If strGKgysl.Length > 0 Then
                                    .Rows.Clear()
                                End If
                                If strGKgysl.Length > 1 Then
                                    ' Adds one row fewer than there are lines; the loop writes row
                                    ' i for every line, so it relies on the grid still holding one
                                    ' row after Clear.
                                    .Rows.Add(strGKgysl.Length - 1)
                                End If

                                For i As Integer = 0 To strGKgysl.Length - 1
                                    If strGKgysl(i) <> ResourceStrings.StringTable.GetString(259612) Then
                                        Dim values() As String = CType(FindInSheet(strGKgysl(i), ","), String())

                                        ' Lines that don't split into exactly two fields leave
                                        ' their row blank, keeping row i aligned with line i.
                                        If values.Length = 2 Then
                                            DataGridView1(0, i).Value = values(0)
                                            DataGridView1(1, i).Value = values(1)
                                        End If
                                    End If
                                Next
                            End With
                        End If
                    End If
                End If

            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub CancelButtonClick(sender As Object, e As EventArgs)
            Me.Hide()
        End Sub

        Private Sub OnFormLoad2(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.InitializeForm(Me)
        End Sub

    End Class
End Namespace
