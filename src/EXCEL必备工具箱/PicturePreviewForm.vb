' Lets the user choose a picture folder, a width and a column offset, and stores them as add-in
' settings. It also provides the shared handler that shows a picture for the selected cell. The
' form's buttons only write settings and the global busy flag. PicturePreviewEvent reads those
' same settings every time it runs, so a change takes effect on its next call. The ribbon
' reference passed to Instance is used when the form closes, so Instance must be called before the
' form can close cleanly. Each preview first removes one earlier picture named "bmp" and then adds
' its own picture under that name.
Option Explicit On
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Drawing
Namespace EXCEL必备工具箱
Public Class PicturePreviewForm
    ''' <summary>
    ''' Ribbon that owns the checkbox updated on closing; it stays Nothing until Instance is called.
    ''' </summary>
    Dim R1 As ExcelToolsRibbon

    ''' <summary>
    ''' Only stores the ribbon reference; the return value is always Nothing.
    ''' </summary>
    Public Function Instance(ByVal RB1 As ExcelToolsRibbon) As Object
        R1 = RB1
        Instance = Nothing
    End Function

    Private Sub PicturePreviewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Owner = ExcelExport.AddinGlobals.GetOwnerForm(Me)
            Dim savedPath As String
            ' Setting 27118 holds the picture folder that PicturePreviewEvent later reads. A saved
            ' folder that no longer exists is ignored, so the text box stays as designed.
            savedPath = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(27118))
            If savedPath <> "" Then
                If Directory.Exists(savedPath) Then
                    PathTextBox.Text = savedPath
                End If
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim currentPath As String
        Try
            Dim selectedPath As String = ""
            currentPath = ""
            ' The dialog starts in the folder typed in the text box if it exists. Otherwise it
            ' falls back to the last folder saved under setting 17186, and if neither exists it
            ' keeps its default.
            If PathTextBox.Text <> "" Then
                If My.Computer.FileSystem.DirectoryExists(PathTextBox.Text) Then
                    FolderBrowserDialog1.SelectedPath = PathTextBox.Text
                    currentPath = PathTextBox.Text
                End If
            End If
            If currentPath = "" Then
                If My.Computer.FileSystem.DirectoryExists(ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))) Then
                    FolderBrowserDialog1.SelectedPath = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
                End If
            End If
            If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                selectedPath = FolderBrowserDialog1.SelectedPath
                PathTextBox.Text = selectedPath
                ' The choice goes to both the general last-folder setting and the preview folder
                ' setting, so PicturePreviewEvent uses it at once.
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), selectedPath)
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(27118), selectedPath)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim widthValue, offsetValue As Integer
        Try
            ' Nothing is saved unless the folder exists; otherwise only message 27158 is shown.
            If My.Computer.FileSystem.DirectoryExists(PathTextBox.Text) Then
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(27118), PathTextBox.Text)
                widthValue = CInt(NumericUpDown1.Value)
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(27192), widthValue.ToString())
                offsetValue = CInt(NumericUpDown2.Value)
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(27234), offsetValue.ToString())
                ' The busy flag is what the closing handler copies into the ribbon checkbox.
                ' Setting it here marks preview as switched on.
                ExcelExport.AddinGlobals.IsBusy = True
                ' Before initialization the form is closed, which runs the closing handler;
                ' otherwise it is only hidden, and the handler does not run now.
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Close()
                Else
                    Me.Hide()
                End If
                MsgBox(ResourceStrings.StringTable.GetString(27272), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Else
                MsgBox(ResourceStrings.StringTable.GetString(27158), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Public Shared Sub PicturePreviewEvent(ByRef SH As Excel.Worksheet, ByRef Target As Excel.Range)
        Dim picLeft, picWidth, picHeight As Single
        Dim cell As Excel.Range = Nothing
        Dim cellValue As Object = Nothing
        Dim name As String = "", picPath As String = "", ext As String = ""
        Dim img As System.Drawing.Image = Nothing
        Dim columnOffset As Integer
        Dim ratio As Single
        Dim picTop As Single
        Dim MM As Excel.Shape
        MM = Nothing
        Try
            ' Scans the shapes from last to first and deletes only the first one named "bmp" it
            ' finds. Any failure is swallowed so that a new picture can still be placed.
            If SH.Shapes.Count > 0 Then
                For x As Integer = SH.Shapes.Count To 1 Step -1
                    MM = CType(SH.Shapes.Cast(Of Object)().ElementAtOrDefault(x - 1), Excel.Shape)
                    If MM.Name = "bmp" Then
                        MM.Delete()
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        Try
            Dim filemin As String = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(27118))
            If filemin = "" Then Exit Sub
            If Not Directory.Exists(filemin) Then Exit Sub
            ' Makes sure the folder ends with resource string 400, so a file name can be appended
            ' directly.
            If Not filemin.EndsWith(ResourceStrings.StringTable.GetString(400)) Then
                filemin = filemin & ResourceStrings.StringTable.GetString(400)
            End If
            picLeft = 0
            picTop = 0
            picWidth = 0
            picHeight = 0
            cell = Target
            ' For a merged cell only its first cell is used for the value. Anything still spanning
            ' several rows, columns or areas ends the preview silently.
            If CBool(cell.MergeCells) Then
                cell = CType(cell.Cells(1), Excel.Range)
            End If
            If cell.Rows.Count > 1 Then Exit Sub
            If cell.Columns.Count > 1 Then Exit Sub
            If cell.Areas.Count > 1 Then Exit Sub
            cellValue = cell.Value
            If cellValue Is Nothing Then Exit Sub
            If Validation.ExcelHelper.IsErrorValue(cellValue) Then Exit Sub
            name = CStr(cellValue)
            If name = "" Then Exit Sub
            ' A value with any character that is not valid in a file name cannot name a file, so
            ' no lookup is tried.
            For i As Integer = 1 To name.Length
                If Path.GetInvalidFileNameChars().Contains(CChar(Mid(name, i, 1))) Then Exit Sub
            Next
            picPath = ""
            ext = ""
            ' Takes the text after the first occurrence of resource string 16858 as the extension,
            ' in lower case. It is kept only if it is one of the six listed extensions. Otherwise
            ' the value is treated as a bare name.
            If InStr(name, ResourceStrings.StringTable.GetString(16858)) > 0 Then
                ext = Strings.Right(name, Len(name) - InStr(name, ResourceStrings.StringTable.GetString(16858))).ToLower()
                If Not New String() {ResourceStrings.StringTable.GetString(27338), ResourceStrings.StringTable.GetString(27348), ResourceStrings.StringTable.GetString(27360), ResourceStrings.StringTable.GetString(27370), ResourceStrings.StringTable.GetString(27380), ResourceStrings.StringTable.GetString(27390)}.Contains(ext) Then
                    ext = ""
                End If
            End If
            ' Bare names are tried with the six suffixes in this fixed order, and the first
            ' existing file wins. A name with a recognised extension is looked up exactly as
            ' written.
            If ext = "" Then
                If picPath = "" AndAlso File.Exists(filemin & name & ResourceStrings.StringTable.GetString(27402)) Then
                    picPath = filemin & name & ResourceStrings.StringTable.GetString(27402)
                End If
                If picPath = "" AndAlso File.Exists(filemin & name & ResourceStrings.StringTable.GetString(27414)) Then
                    picPath = filemin & name & ResourceStrings.StringTable.GetString(27414)
                End If
                If picPath = "" AndAlso File.Exists(filemin & name & ResourceStrings.StringTable.GetString(27428)) Then
                    picPath = filemin & name & ResourceStrings.StringTable.GetString(27428)
                End If
                If picPath = "" AndAlso File.Exists(filemin & name & ResourceStrings.StringTable.GetString(27440)) Then
                    picPath = filemin & name & ResourceStrings.StringTable.GetString(27440)
                End If
                If picPath = "" AndAlso File.Exists(filemin & name & ResourceStrings.StringTable.GetString(27452)) Then
                    picPath = filemin & name & ResourceStrings.StringTable.GetString(27452)
                End If
                If picPath = "" AndAlso File.Exists(filemin & name & ResourceStrings.StringTable.GetString(27464)) Then
                    picPath = filemin & name & ResourceStrings.StringTable.GetString(27464)
                End If
                If picPath = "" Then Exit Sub
            Else
                If picPath = "" AndAlso File.Exists(filemin & name) Then
                    picPath = filemin & name
                End If
                If picPath = "" Then Exit Sub
            End If
            picWidth = Val(ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(27192)))
            ' The saved width is scaled by a fixed factor, e.g. a setting of 5 gives 5 * 28.3527 =
            ' 141.7635.
            picWidth = picWidth * 28.3527
            ratio = 0
            img = Nothing
            Try
                ' If loading fails, RepairImage is called, and the file is loaded again only when
                ' it returns an empty string. A second failure here is caught by the outer handler
                ' and ends the preview.
                img = System.Drawing.Image.FromFile(picPath)
            Catch ex As Exception
                If RIclass.RepairImage(picPath) = "" Then
                    img = System.Drawing.Image.FromFile(picPath)
                End If
            End Try
            If img Is Nothing Then Exit Sub
            Try
                img.Dispose()
                ' The image is reopened only to read its size; it is disposed in Finally so the
                ' file is not left open. If this read fails, ratio stays 0.
                img = System.Drawing.Image.FromFile(picPath)
                ratio = img.Height / img.Width
            Catch ex As Exception
            Finally
                img.Dispose()
            End Try
            ' Height follows the image's aspect ratio, e.g. a 200 wide by 300 high image gives
            ' ratio 1.5, so a width of 141.76 gives a height of about 212.6. With ratio 0 the
            ' height becomes 50 times the width.
            picHeight = picWidth * ratio
            If picHeight = 0 Then
                picHeight = picWidth * 50
            End If
            columnOffset = CInt(Val(ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(27234))))
            ' For a merged target the whole merge area is shifted by the column offset, so the
            ' picture starts beside the full merged block. A plain cell is shifted directly.
            If CBool(Target.MergeCells) Then
                picLeft = CSng(Target.MergeArea.Offset(0, columnOffset).Left)
                picTop = CSng(Target.MergeArea.Offset(0, columnOffset).Top)
            Else
                picLeft = CSng(cell.Offset(0, columnOffset).Left)
                picTop = CSng(cell.Offset(0, columnOffset).Top)
            End If
            MM = SH.Shapes.AddPicture(picPath, Microsoft.Office.Core.MsoTriState.msoTrue, Microsoft.Office.Core.MsoTriState.msoFalse, picLeft, picTop, picWidth, picHeight)
            ' The fixed name is what the deletion loop looks for on the next call.
            MM.Name = "bmp"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PicturePreviewForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' If Instance was never called, R1 is Nothing and the resulting error is reported
            ' instead of stopping the close.
            R1.chkTPYL.Checked = ExcelExport.AddinGlobals.IsBusy
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
