Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class PictureInfoForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Writes a new worksheet with row 1 as headers and one row per selected picture, reading
        ''' pixel size, resolution and EXIF tags from each file.
        ''' </summary>
        Private Sub BuildImageReport(sender As Object, e As EventArgs)

            Try

                同时支持按文件夹或所选文件获取所有图片全名函数(RadioFold.Checked, GetCzmlControl(Me).Checked, True, "", "所有文件", "图片文件|*.bmp;*.jpg;*.png;*.gif;*.jpeg")

                '未选择任何文件时
                If Convert.ToString(AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) Then

                    ' The selection can hold a Boolean False instead of an array when nothing was
                    ' chosen; leave then without a message.
                    If AddinGlobals.SelectionCache = False Then

                        Me.Activate()

                        Exit Sub

                    End If

                End If

                ' Entries are read from index 1, so an upper bound of 0 means no pictures. The
                ' message is shown only in folder mode.
                If AddinGlobals.SelectionCache Is Nothing OrElse UBound(AddinGlobals.SelectionCache, 1) = 0 Then

                    If Not Radiofiles.Checked Then

                        MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, GetResourceString(380))

                    End If

                    Me.Activate()

                    Exit Sub

                End If

                ' Worksheets.Add below needs an active workbook.
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then  '未打开工作簿时

                    AddinGlobals.ExcelApp.Workbooks.Add() '新建工作簿

                End If

                Dim xls As Excel.Worksheet = AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets.Add() '新加一个表

                Dim RNO As Integer = 0 '行号

                Dim imgPath As String = "" '图片全名

                Dim img As FileInfo = Nothing

                Dim latRef As String = ResourceStrings.StringTable.GetString(38604)

                Dim lonRef As String = GetResourceString(22252)

                Dim degrees As Double = 0, minutes As Double = 0, seconds As Double = 0

                SetOptionsEnabled(True)

                GetProgressBar(Me).Value = 0

                ' The loop runs from 1 to this bound and adds 1 per picture, so the bar ends
                ' exactly at Maximum.
                GetProgressBar(Me).Maximum = UBound(AddinGlobals.SelectionCache, 1)

                ' Screen updating is off for speed, so each exit below turns it back on.
                AddinGlobals.ExcelApp.ScreenUpdating = False

                '表头

                xls.Cells(1, 1).Value = ResourceStrings.StringTable.GetString(109040)

                xls.Cells(1, 2).Value = ResourceStrings.StringTable.GetString(41268)

                xls.Cells(1, 3).Value = ResourceStrings.StringTable.GetString(109050)

                xls.Cells(1, 4).Value = GetResourceString(109060)

                xls.Cells(1, 5).Value = ResourceStrings.StringTable.GetString(109076)

                xls.Cells(1, 6).Value = ResourceStrings.StringTable.GetString(109092)

                xls.Cells(1, 7).Value = ResourceStrings.StringTable.GetString(109100)

                xls.Cells(1, 8).Value = ResourceStrings.StringTable.GetString(109114)

                xls.Cells(1, 9).Value = ResourceStrings.StringTable.GetString(109128)

                xls.Cells(1, 10).Value = ResourceStrings.StringTable.GetString(109140)

                xls.Cells(1, 11).Value = GetResourceString(109152)

                xls.Cells(1, 12).Value = ResourceStrings.StringTable.GetString(109164)

                xls.Cells(1, 13).Value = ResourceStrings.StringTable.GetString(109172)

                xls.Cells(1, 14).Value = ResourceStrings.StringTable.GetString(109180)

                xls.Cells(1, 15).Value = ResourceStrings.StringTable.GetString(109194)

                xls.Cells(1, 16).Value = ResourceStrings.StringTable.GetString(109206)

                '设置数字格式

                xls.Columns(9).NumberFormat = ResourceStrings.StringTable.GetString(109218)

                xls.Columns(10).NumberFormat = ResourceStrings.StringTable.GetString(109218)

                xls.Columns(11).NumberFormat = GetResourceString(109218)

                xls.Columns(12).NumberFormat = GetResourceString(80196)

                xls.Columns(13).NumberFormat = ResourceStrings.StringTable.GetString(80196)

                xls.Columns(16).NumberFormat = ResourceStrings.StringTable.GetString(109288)

                '设置列宽

                xls.Columns(1).ColumnWidth = 19

                xls.Columns(2).ColumnWidth = 12

                xls.Columns(3).ColumnWidth = 6

                xls.Columns(ResourceStrings.StringTable.GetString(109306)).ColumnWidth = 8.38

                xls.Columns(6).ColumnWidth = 11.25

                xls.Columns(GetResourceString(109316)).ColumnWidth = 7

                xls.Columns(ResourceStrings.StringTable.GetString(109326)).ColumnWidth = 26.5

                xls.Columns(ResourceStrings.StringTable.GetString(109336)).ColumnWidth = 18

                xls.Columns(ResourceStrings.StringTable.GetString(109346)).ColumnWidth = 11

                xls.Columns(ResourceStrings.StringTable.GetString(109356)).HorizontalAlignment = Excel.Constants.xlCenter

                xls.Rows.RowHeight = 20

                '数据行

                For index As Integer = 1 To UBound(AddinGlobals.SelectionCache, 1)

                    imgPath = CStr(AddinGlobals.SelectionCache(index))

                    ProgressBar1.Value += 1

                    ' Lets the form handle a close request; _isClosing then stops the loop.
                    Application.DoEvents()

                    If _isClosing Then

                        AddinGlobals.ExcelApp.ScreenUpdating = True

                        AddinGlobals.ExcelApp.DisplayAlerts = True

                        AddinGlobals.ExcelApp.AskToUpdateLinks = True

                        Exit Sub

                    End If

                    ' Row 1 holds the headers, so picture 1 goes to row 2.
                    RNO = index + 1

                    xls.Cells(RNO, 1).Value = Path.GetDirectoryName(imgPath)

                    xls.Cells(RNO, 2).Value = Path.GetFileNameWithoutExtension(imgPath)

                    xls.Cells(RNO, 3).Value = Path.GetExtension(imgPath)

                    img = My.Computer.FileSystem.GetFileInfo(imgPath)

                    xls.Cells(RNO, 10).Value = img.CreationTime

                    xls.Cells(RNO, 11).Value = img.LastWriteTime

                    Dim imgs As Image = Nothing '创建图片

                    ' A zero-length file gets only its path and date columns; loading it is
                    ' skipped.
                    If New FileInfo(imgPath).Length <> 0 Then

                        Try

                            imgs = Image.FromFile(imgPath)

                        Catch ex As Exception

                            ' An empty result means the repair worked and the file is loaded
                            ' again. Otherwise the user chooses: Yes skips this picture and keeps
                            ' its partial row, No closes the form and stops.
                            Dim str As String = RIclass.RepairImage(imgPath) '修复图片

                            If str = "" Then

                                imgs = Image.FromFile(imgPath)

                            Else

                                Select Case MsgBox(ResourceStrings.StringTable.GetString(31050) & imgPath & ResourceStrings.StringTable.GetString(31064) & str & ResourceStrings.StringTable.GetString(31120), vbYesNo + vbQuestion, GetResourceString(380))

                                    Case vbYes

                                        Continue For

                                    Case vbNo

                                        Me.Close()

                                        AddinGlobals.ExcelApp.ScreenUpdating = True

                                        Exit Sub

                                End Select

                            End If

                        End Try

                        If imgs Is Nothing Then Exit Sub

                        '图片属性

                        xls.Cells(RNO, 4).Value = imgs.Width '图片宽度

                        xls.Cells(RNO, 5).Value = imgs.Height '图片高度

                        xls.Cells(RNO, 6).Value = CStr(imgs.Width) & GetResourceString(52416) & CStr(imgs.Height)

                        xls.Cells(RNO, 7).Value = imgs.HorizontalResolution

                        xls.Cells(RNO, 8).Value = imgs.VerticalResolution

                        xls.Cells(RNO, 16).Value = img.Length

                        Dim pi() As PropertyItem = imgs.PropertyItems

                        ' EXIF tag ids: 1 and 3 are the latitude and longitude reference letters,
                        ' 2 and 4 the coordinates, 271 camera make, 272 model, 36867 original
                        ' capture time.
                        For Each prop As PropertyItem In pi

                            Select Case prop.Id

                                Case 1

                                    ' The reference is stored as ASCII followed by a NUL byte, so
                                    ' reading two bytes as a little-endian char gives the letter.
                                    latRef = CStr(BitConverter.ToChar(prop.Value, 0))

                                Case 2

                                    ' A coordinate is three rationals of two 4-byte integers each,
                                    ' numerator then denominator, 24 bytes in all. For example
                                    ' 39/1, 54/1, 2712/100 gives 39, 54 and 27.12. Int drops the
                                    ' fraction of degrees and minutes; seconds keep theirs. "/"
                                    ' gives a Double, so a zero denominator yields Infinity or NaN
                                    ' instead of an exception.
                                    If prop.Len = 24 Then

                                        degrees = BitConverter.ToInt32(prop.Value, 0) / BitConverter.ToInt32(prop.Value, 4)

                                        minutes = BitConverter.ToInt32(prop.Value, 8) / BitConverter.ToInt32(prop.Value, 12)

                                        seconds = BitConverter.ToInt32(prop.Value, 16) / BitConverter.ToInt32(prop.Value, 20)

                                        ' The reference letter is read before this tag only when
                                        ' its id comes first; otherwise the value held from before
                                        ' is used.
                                        xls.Cells(RNO, 13).Value = IIf(latRef = CStr(GetResourceString(38604)), ResourceStrings.StringTable.GetString(52404), GetResourceString(24518)) & CStr(Int(degrees)) & ResourceStrings.StringTable.GetString(109366) & CStr(Int(minutes)) & GetResourceString(21076) & CStr(seconds) & GetResourceString(25808)

                                    End If

                                Case 3

                                    lonRef = CStr(BitConverter.ToChar(prop.Value, 0))

                                Case 4

                                    If prop.Len = 24 Then

                                        degrees = BitConverter.ToInt32(prop.Value, 0) / BitConverter.ToInt32(prop.Value, 4)

                                        minutes = BitConverter.ToInt32(prop.Value, 8) / BitConverter.ToInt32(prop.Value, 12)

                                        seconds = BitConverter.ToInt32(prop.Value, 16) / BitConverter.ToInt32(prop.Value, 20)

                                        xls.Cells(RNO, 12).Value = IIf(lonRef = ResourceStrings.StringTable.GetString(22252), GetResourceString(52404), GetResourceString(24518)) & CStr(Int(degrees)) & ResourceStrings.StringTable.GetString(109366) & CStr(Int(minutes)) & ResourceStrings.StringTable.GetString(21076) & CStr(seconds) & ResourceStrings.StringTable.GetString(25808)

                                    End If

                                Case 271

                                    xls.Cells(RNO, 14).Value = Encoding.ASCII.GetString(prop.Value)

                                Case 272

                                    xls.Cells(RNO, 15).Value = Encoding.ASCII.GetString(prop.Value)

                                Case 36867 '拍摄时间

                                    xls.Cells(RNO, 9).Value = GetImgDate(prop)

                            End Select

                        Next

                        ' Image.FromFile keeps the file open until the image is disposed.
                        imgs.Dispose()

                    End If

                Next

                xls.Range(ResourceStrings.StringTable.GetString(109372)).Interior.ColorIndex = 19

                '绘制边框

                xls.Range(GetResourceString(109386) & CStr(UBound(AddinGlobals.SelectionCache, 1) + 1)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False

                ' Splitting after column 2 and row 1, then freezing, keeps the folder, name and
                ' header cells in view while scrolling.
                SetSplitColumn(AddinGlobals.ExcelApp.ActiveWindow, 2)

                AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 1

                AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = True

                xls = Nothing

                AddinGlobals.ExcelApp.ScreenUpdating = True

                SetOptionsEnabled(False)

                ' Cleared so a later run cannot reuse this list.
                AddinGlobals.SelectionCache = Nothing

                If Not AddinGlobals.IsInitialized Then

                    Me.Close()

                End If

                MsgBox(String.Format(CStr(GetResourceString(109398))), MsgBoxStyle.Information, GetResourceString(380))

            Catch ex As Exception

                ' Any failure puts the Excel application settings back and is shown to the user.
                AddinGlobals.RestoreExcelState()

                MsgBox(ex.Message, MsgBoxStyle.Critical, GetResourceString(380))

            End Try

        End Sub

    End Class
End Namespace
