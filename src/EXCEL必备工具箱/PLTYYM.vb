' Sets up an options form that fills a font list with the installed font families, restores saved
' values into its controls, and passes user-chosen files to shanchu or a chosen folder to
' ProcessFolder. OnFormLoad sets _hasChanges to True before filling the controls and back to False
' at the end. File selection goes through the host application's file dialog, and folder selection
' goes through a FolderBrowserDialog. The grid helpers locate rows by screen position or by
' matching text in a named column.
Imports ExcelExport
Imports Validation
Namespace EXCEL必备工具箱
Partial Public Class PLTYYM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True while the load routine writes saved values into the controls and reset to False
    ''' once it finishes, so it reads False right after a successful load.
    ''' </summary>
    Dim _hasChanges As Boolean
    Public WithEvents FontList As System.Windows.Forms.ComboBox

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Location = AddinGlobals.GetFormLocation(Me)

            Dim s As String
            Dim possibleFonts() As FontFamily
            Dim installedFonts As New Drawing.Text.InstalledFontCollection()
            Dim t2 = False
            ' The collection is disposed only after all family names have been copied into the
            ' combo box.
            possibleFonts = installedFonts.Families
            For Each family As FontFamily In possibleFonts
                FontList.Items.Add(family.Name)
                ' The default font is applied only if it is actually installed, so the combo box
                ' never shows a name that is not in its list.
                If family.Name = "微软雅黑" Then
                    t2 = True
                End If
            Next
            installedFonts.Dispose()
            If t2 Then
                FontList.Text = "微软雅黑"
            End If
            _hasChanges = True

            ExcelHelper.ApplyGridStyle(Me, DataGrid, False)
            With DataGrid
                .ReadOnly = True
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                ' Splits the grid width between the two columns. For a width of 301, CInt(150.5)
                ' rounds to the even value 150, so the second column gets 151.
                .Columns(0).Width = CInt(.Size.Width / 2)
                .Columns(1).Width = .Size.Width - .Columns(0).Width
            End With

            ' A non-empty saved font overrides the default font picked above.
            s = AddinGlobals.ReadSetting("")
            If s <> "" Then
                FontList.Text = s
            End If
            s = AddinGlobals.ReadSetting("")
            If s <> "" Then
                ' Val gives 0 for text that is not numeric. A value outside the control's range
                ' is skipped and the designer value stays.
                If Val(s) >= DepthBox.Minimum AndAlso Val(s) <= DepthBox.Maximum Then
                    DepthBox.Value = Val(s)
                End If
            End If
            s = AddinGlobals.ReadSetting("")
            If s <> "" Then
                SummaryOne.Text = s
            End If
            s = AddinGlobals.ReadSetting("")
            If s <> "" Then
                SummaryTwo.Text = s
            End If
            s = AddinGlobals.ReadSetting("")
            If s <> "" Then
                LimitBox.Value = Val(s)
            End If
            s = AddinGlobals.ReadSetting("")
            If s = "" Then
                RadioOptionOne.Checked = True
            End If
            If s = "" Then
                RadioOptionTwo.Checked = True
            End If
            If s = "" Then
                RadioOptionThree.Checked = True
            End If
            ' An empty stored value means checked and any other value means unchecked, so a
            ' missing setting defaults to checked.
            s = AddinGlobals.ReadSetting("")
            If s = "" Then
                StatusBox.Checked = True
            Else
                StatusBox.Checked = False
            End If
            s = AddinGlobals.ReadSetting("")
            If s = "" Then
                OverwriteCheck.Checked = True
            Else
                OverwriteCheck.Checked = False
            End If
            ' Only a non-empty value changes this box; otherwise it keeps its designer state.
            s = AddinGlobals.ReadSetting("")
            If s <> "" Then
                FilterBox.Checked = True
            End If
            s = AddinGlobals.ReadSetting("")
            If s = "" Then
                SearchSubdirCheck.Checked = True
            Else
                SearchSubdirCheck.Checked = False
            End If
            _hasChanges = False
        Catch ex As Exception
            错误处理()
        End Try
    End Sub


    Private Sub OnHelpClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub



    Private Sub OnFileLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim dia As Microsoft.Office.Core.FileDialog
            Dim c As Integer
            Dim fn() As String
            dia = AddinGlobals.ExcelApp.FileDialog(Microsoft.Office.Core.MsoFileDialogType.msoFileDialogFilePicker)
            ' Under the WPS host the form is hidden while the picker is open and shown again after
            ' a selection.
            If AddinGlobals.IsWpsHost = True Then
                Me.Hide()
            End If
            If AddinGlobals.IsWpsHost = True Then
                dia.Filters.Add("所有文件", "*.*")
            Else
                ' The trailing 1 puts this filter first in the dialog's filter list.
                dia.Filters.Add("Excel文件", "*.xlsx;*.xls;*.et;*.xlsm", 1)
            End If
            dia.AllowMultiSelect = True '允许同时选择多个
            dia.Title = "请选择文件夹"
            dia.Show()
            ' Cancelling leaves no selected items; the form is shown again for either host before
            ' leaving.
            If dia.SelectedItems.Count = 0 Then
                Me.Show()
                Exit Sub
            End If
            If AddinGlobals.IsWpsHost = True Then
                Me.Show()
            End If
            ' The working directory becomes the parent folder of the first selected file.
            My.Computer.FileSystem.CurrentDirectory = AddinGlobals.GetParentPath(CStr(dia.SelectedItems(1)))
            ' SelectedItems is 1-based but fn is 0-based. With three files, items 1..3 fill
            ' fn(0)..fn(2).
            ReDim fn(dia.SelectedItems.Count - 1)
            For c = 0 To dia.SelectedItems.Count - 1
                fn(c) = CStr(dia.SelectedItems(c + 1))
            Next
            shanchu(fn)
            dia = Nothing
        Catch ex As Exception
            错误处理()
        End Try
    End Sub
    ''判定是否已有同名文件
    Public Function ExistFileName(Row() As DataGridViewRow, S1 As String, S2 As String) As Boolean
        ExistFileName = False
        Try
            ' Both sides are trimmed before comparing. A cell whose value is Nothing trims to an
            ' empty string, so it matches an S2 that is blank or only spaces. Any exception leaves
            ' the result False.
            If (From r In Row Where Trim(r.Cells(S1).Value) = Trim(S2)).Select(Function(r) r).Any Then
                ExistFileName = True
            End If
        Catch ex As Exception
        End Try
        Exit Function
    End Function


    Private Sub OnExportClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim s As String = ""
            SelectionResult.Text = ""
            FolderBrowserDialog1.ShowNewFolderButton = False
            ' Cancelling the folder dialog exits without calling ProcessFolder.
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            s = FolderBrowserDialog1.SelectedPath
            ProcessFolder(s)
        Catch ex As Exception
            错误处理()
        End Try
    End Sub


    ''' <summary>
    ''' x and y are screen coordinates. Each row's display rectangle is converted to screen space,
    ''' and rows scrolled out of view have an empty rectangle, so they never match. Returns -1 when
    ''' no visible row contains the point.
    ''' </summary>
    Private Function FindRowAtPoint(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim rect As Rectangle
        For i As Integer = 0 To DataGrid.RowCount - 1
            rect = DataGrid.RectangleToScreen(DataGrid.GetRowDisplayRectangle(i, False))
            If rect.Contains(x, y) Then
                Return i
            End If
        Next
        Return -1
    End Function


    Private Sub OnCloseClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


End Class
End Namespace
