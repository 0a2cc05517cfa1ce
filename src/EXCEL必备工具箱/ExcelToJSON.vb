' Exports the active worksheet's data to a text file, using the first row of the data block as
' field names and writing each later row as a comma-joined record of name/value pairs. Button1
' runs the export: it checks the sheet, reads the cells into an array, builds the text and saves
' it through a file dialog that remembers the last folder. Button4 builds a sample workbook
' showing the expected layout. Every handler works through the shared AddinGlobals.ExcelApp
' instance.
Imports Microsoft.Office.Interop
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
Partial Public Class ExcelToJSON


    Private Sub ExcelToJSON_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AddinGlobals.GetFormIcon(Me)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AddinGlobals.ShowHelp(Me)
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Exit Sub
            End If

            Dim sheet As Excel.Worksheet
            sheet = AddinGlobals.ExcelApp.ActiveSheet

            If ExcelHelper.IsInvalidSheet(sheet, False) Then
                MsgBox("请选择工作表", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            Dim lastRow As Integer = ExcelHelper.GetLastRow(sheet, 0)
            Dim lastColumn As Integer = ExcelHelper.GetLastColumn(sheet)
            Dim rng As Excel.Range = sheet.UsedRange
            ' UsedRange is clipped to the block from A1 to the last data cell, so formatted but
            ' empty cells past the data are left out. The array below is indexed from this range,
            ' so if UsedRange starts at B2, arr(1, 1) is cell B2.
            rng = AddinGlobals.ExcelApp.Intersect(rng, sheet.Range(sheet.Cells(1), sheet.Cells(lastRow, lastColumn)))

            ' Intersect returns Nothing when the two ranges do not overlap.
            If rng Is Nothing Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' At least one data row under the header is required, which also means rng.Value is
            ' always a two-dimensional array.
            If rng.Rows.Count = 1 Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            If AddinGlobals.ExcelApp.WorksheetFunction.CountA(rng.Rows(1)) = 0 Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            '获取excel中的所有值
            Dim arr(,) As Object = rng.Value
            Dim value As Object = Nothing
            Dim title As String = ""
            Dim rowText As String = ""
            Dim json As String = ""
            Dim quote As String = ""
            ' listIndex holds the positions of columns whose header is not blank, and zdDic maps
            ' each position to its header text. For headers 电话, blank, 年龄, listIndex is {1, 3}.
            Dim listIndex As System.Collections.Generic.List(Of Integer) = New System.Collections.Generic.List(Of Integer)

            Dim zdDic As System.Collections.Generic.Dictionary(Of Integer, String) _
                    = New Dictionary(Of Integer, String)

            '读取标题行作为字段名
            For i = 1 To UBound(arr, 2)
                title = CStr(ExcelHelper.ReadCellValue(arr(1, i), False, False))
                If title <> "" Then
                    listIndex.Add(i)
                    zdDic(i) = title
                End If
            Next

            ' There is nothing to export when every header cell is blank.
            If listIndex.Count = 0 Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            ' Data starts at array row 2, and columns without a header are skipped. A blank cell
            ' leaves that field out of its record instead of writing it empty.
            For i = 2 To UBound(arr, 1)
                rowText = ""
                For j = 1 To UBound(arr, 2)
                    If listIndex.Contains(j) Then
                        quote = ""
                        '取值
                        value = ExcelHelper.ReadCellValue(arr(i, j), False, False)
                        If CStr(value) <> "" Then
                            If TypeName(value) = "" Then
                                quote = """"
                            End If
                            ' A separator is added after each pair except the pair in the array's
                            ' last column. If that last column is blank or has no header, the
                            ' previous pair leaves a trailing comma, which is removed below.
                            rowText &= """" & zdDic(j) & "" & quote & CStr(value) & quote & IIf(j < UBound(arr, 2), ",", "")
                        End If
                    End If
                Next
                If rowText.EndsWith(",") Then
                    rowText = rowText.Substring(0, rowText.Length - 1)
                End If
                ' Records are separated by commas, with none after the last data row.
                rowText &= "" & IIf(i < UBound(arr, 1), ",", "") & ""
                json &= rowText
            Next
            json &= ""
            json = Replace(json, "", "")

            Dim fileName As String
            fileName = ""
            Dim saveDialog As New SaveFileDialog
            ' The stored folder is used as the dialog's starting folder only if it still exists.
            Dim lastPath As String = AddinGlobals.ReadSetting("")
            If My.Computer.FileSystem.DirectoryExists(lastPath) Then
                saveDialog.InitialDirectory = lastPath
            End If
            saveDialog.Filter = ""
            saveDialog.FileName = ""
            ' The form is hidden while the dialog is open. It is shown again both on cancel and
            ' after a file is chosen.
            Me.Hide()
            If saveDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Me.Show()
                Exit Sub
            End If
            fileName = saveDialog.FileName
            ' The chosen file's parent folder is saved for the next export.
            AddinGlobals.SaveSetting("", AddinGlobals.GetParentPath(fileName))
            Me.Show()

            ' Encoding.Default makes the file's bytes depend on the machine's default encoding.
            System.IO.File.WriteAllText(fileName, json, System.Text.Encoding.Default)
            ' The form closes only when AddinGlobals.IsInitialized is false. Otherwise it stays
            ' open after saving.
            If Not AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            MsgBox("", MsgBoxStyle.Information, "提示")

        Catch ex As Exception
            ' Any exception in the export, including COM errors from Excel, goes to ReportError.
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Dim ws As Excel.Worksheet
            ' The sample is written to a new workbook, so the user's open workbooks are left
            ' untouched.
            ws = AddinGlobals.ExcelApp.Workbooks.Add().ActiveSheet
            AddinGlobals.ExcelApp.ScreenUpdating = False

            With ws
                .Range("A1").Value = "电话"
                .Range("B1").Value = "姓名"
                .Range("C1").Value = "年龄"
                .Range("D1").Value = ""

                .Range("A2").Value = "13800000001"
                .Range("B2").Value = "张三"
                .Range("C2").Value = 25
                .Range("D2").Value = ""

                .Range("A3").Value = "13800000002"
                .Range("B3").Value = "李四"
                .Range("C3").Value = 26

                .Range("A4").Value = "13800000003"
                .Range("B4").Value = "张三"
                .Range("C4").Value = 23

                ' Sets row height, hides gridlines and formats the header row A1:C1 to make the
                ' sample readable.
                ws.Rows.RowHeight = 22
                AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False

                With ws.Range("A1:C1")
                    .Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    .HorizontalAlignment = Excel.Constants.xlCenter
                    .Interior.ColorIndex = 24
                End With

                .Columns(4).NumberFormatLocal = 2

                ' Merges the cells A5:C5, one row below the last sample record, and aligns them
                ' left.
                With .Range("A5:C5")
                    .Merge()
                    .HorizontalAlignment = Excel.Constants.xlLeft
                End With

                AddinGlobals.ExcelApp.ScreenUpdating = True
            End With
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
