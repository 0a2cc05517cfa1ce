' Inserts a local image file into an Excel range as an embedded picture sized to fit the cells,
' and handles the form's help links and control toggling. InsertImageIntoRange converts the
' image's pixel size to points using a DPI read from the current user's registry. It then fits the
' size to the range. It can rewrite the file on disk as a resampled bitmap, adds the picture to
' the range's worksheet and can centre it in the range. Every handler routes exceptions to
' ExcelExport.AddinGlobals.ReportError instead of letting them reach the caller.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Win32

Namespace EXCEL必备工具箱
Partial Public Class ImageDownloadForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label

    ''' <summary>
    ''' Shows a fixed help string from the resource table; OnSecondLinkClicked and
    ''' OnThirdLinkClicked do the same with other string ids.
    ''' </summary>
    Private Sub OnFirstLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            MsgBox(ResourceStrings.StringTable.GetString(209922), MsgBoxStyle.OkOnly, Nothing)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnSecondLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            MessageBox.Show(ResourceStrings.StringTable.GetString(210160))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' Makes the two control groups mutually exclusive: when the mode check box is ticked, XZML,
    ''' tML and the dependent control are enabled and both DRTP options are disabled, and the
    ''' reverse when it is cleared. It does nothing while _isProcessing is set.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        Try
            If _isProcessing Then
                Return
            End If
            Dim isChecked As Boolean = GetModeCheckBox(Me).Checked
            XZML.Enabled = isChecked
            GetDependentControl(Me).Enabled = isChecked
            tML.Enabled = isChecked
            DRTP_JZXS.Enabled = Not isChecked
            DRTP_YS.Enabled = Not isChecked
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' Margins are fixed at zero and keepRatio at True here, so the not-keep-ratio branches below
    ''' do not run as written.
    ''' </summary>
    Private Sub InsertImageIntoRange(ByRef rng As Range, imagePath As String, fallbackPath As String)
        Dim marginX As Single
        Dim keepRatio As Boolean
        Try
            Dim ratio As Double
            Dim cellLeft As Double
            Dim picWidth As Double
            Dim picHeight As Double
            Dim cellTop As Double
            Dim dpi As Integer
            Dim newWidth As Integer
            Dim newHeight As Integer
            Dim fitWidth As Double
            Dim fitHeight As Object
            Dim centered As Shape
            Dim marginY As Single = 0.0F
            marginX = 0.0F
            keepRatio = True
            Dim xlApp = ExcelExport.AddinGlobals.ExcelApp
            If rng IsNot Nothing Then
                Dim sheet As Worksheet = rng.Parent
                Dim rowCount As Integer = rng.Rows.Count
                cellLeft = CDbl(rng.Left)
                cellTop = CDbl(rng.Top)
                Dim img As Image = Nothing
                ' An empty file is skipped without inserting anything.
                If New FileInfo(imagePath).Length = 0 Then
                    Return
                End If
                Try
                    img = Image.FromFile(imagePath)
                Catch ex As Exception
                    ' If loading fails, the image is reloaded only when RepairImage returns an
                    ' empty string. Otherwise img stays Nothing and the fallback path is used.
                    If RIclass.RepairImage(imagePath) = "" Then
                        img = Image.FromFile(imagePath)
                    End If
                End Try
                Dim shapeName As String = TextFunctions.GetFileName.Invoke(imagePath)
                ' Without a loaded image, the picture simply fills the range.
                If img Is Nothing Then
                    picHeight = CDbl(rng.Height - marginY * 2.0F)
                    picWidth = CDbl(rng.Width - marginX * 2.0F)
                Else
                    Using dpiKey As RegistryKey = Registry.CurrentUser.OpenSubKey(ResourceStrings.StringTable.GetString(125548))
                        dpi = CInt(dpiKey.GetValue(ResourceStrings.StringTable.GetString(125622)))
                    End Using
                    ' A missing or zero DPI value is treated as 72, which makes the pixel-to-point
                    ' factor 1.
                    If dpi = 0 Then
                        dpi = 72
                    End If
                    ' Example: at 96 DPI the factor is 96/72 ≈ 1.333, so an 800x600 px image
                    ' becomes 600x450 points with a ratio of about 1.333.
                    picWidth = img.Width / (dpi / 72)
                    picHeight = img.Height / (dpi / 72)
                    img.Dispose()
                    ratio = picWidth / picHeight
                    ' Caps the height at 408 points per row; for one row, 450 becomes 408 and the
                    ' width becomes 544.
                    If picHeight > 408 * rowCount Then
                        picHeight = 408 * rowCount
                        If keepRatio Then
                            picWidth = picHeight * ratio
                        End If
                    End If
                    If CInt(picHeight + marginY * 2.0F) > 408 * rowCount Then
                        Dim maxHeight As Integer = CInt(408 * rowCount - marginY * 2.0F)
                    End If
                    ' The fit starts at the full range height and lowers it in 0.1-point steps
                    ' until the width fits. Example: for a range 20 points high and 20 wide with
                    ' ratio 1.333, the start width 26.67 is too wide, and the loop stops near a
                    ' height of 15.
                    If keepRatio Then
                        fitHeight = rng.Height - marginY * 2.0F
                        fitWidth = CDbl(fitHeight * ratio)
                        Do While fitWidth > rng.Width - marginX * 2.0F
                            fitHeight = fitHeight - 0.1
                            fitWidth = CDbl(fitHeight * ratio)
                        Loop
                        If fitHeight < 0 Then
                            fitHeight = 0
                        End If
                        If fitWidth < 0 Then
                            fitWidth = 0
                        End If
                        picHeight = CDbl(fitHeight)
                        picWidth = fitWidth
                    Else
                        picHeight = CDbl(rng.Height - marginY * 2.0F)
                        picWidth = CDbl(rng.Width - marginX * 2.0F)
                    End If
                    ' img was disposed but not cleared, so this runs whenever a load succeeded and
                    ' DRTP_YS is ticked. It overwrites the source file with a copy scaled to the
                    ' fitted size in pixels, using bicubic resampling.
                    If img IsNot Nothing AndAlso DRTP_YS.Checked Then
                        newWidth = CInt(picWidth * (dpi / 72))
                        newHeight = CInt(picHeight * (dpi / 72))
                        Dim bmp As New Bitmap(newWidth, newHeight)
                        Dim gr As Graphics = Graphics.FromImage(bmp)
                        gr.InterpolationMode = InterpolationMode.HighQualityBicubic
                        img = Image.FromFile(imagePath)
                        gr.DrawImage(img, 0, 0, newWidth, newHeight)
                        img.Dispose()
                        bmp.Save(imagePath)
                        bmp.Dispose()
                        gr.Dispose()
                    End If
                End If
                Dim picShape As Shape = Nothing
                ' The fallback file is used only when the image could not be loaded at all.
                If img Is Nothing Then
                    If fallbackPath <> "" Then
                        imagePath = fallbackPath
                    End If
                End If
                ' The picture is embedded rather than linked, and is placed at the range's
                ' top-left corner with the fitted size.
                picShape = sheet.Shapes.AddPicture(imagePath, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue, CSng(cellLeft + marginX), CSng(cellTop + marginY), CSng(picWidth), CSng(picHeight))
                picShape.Name = shapeName
                If Not keepRatio Then
                    picShape.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoFalse
                End If
                picShape.Line.Visible = Microsoft.Office.Core.MsoTriState.msoFalse
                ' Texture tiling is set only when running under the WPS host.
                If ExcelExport.AddinGlobals.IsWpsHost Then
                    picShape.Fill.TextureTile = Microsoft.Office.Core.MsoTriState.msoTrue
                End If
                ' The picture moves and resizes with its cells.
                picShape.Placement = XlPlacement.xlMoveAndSize
                ' Centring uses the shape's actual size after insertion, so it still holds if
                ' Excel adjusted the size.
                If DRTP_JZXS.Checked Then
                    centered = picShape
                    centered.Top = CSng(rng.Top + (rng.Height - centered.Height) / 2)
                    centered.Left = CSng(rng.Left + (rng.Width - centered.Width) / 2)
                    centered = Nothing
                End If
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnThirdLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            MsgBox(ResourceStrings.StringTable.GetString(210280), MsgBoxStyle.OkOnly, Nothing)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
