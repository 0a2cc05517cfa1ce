Imports Microsoft.Office.Interop.Excel
Imports ExcelHost
Imports Validation
Imports SheetExport
Namespace EXCEL必备工具箱
Public Class MergeColumnsForm
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AddinGlobals.ShowHelp(Me)
    End Sub
    Dim CheckBox1_control As Boolean = True
    Private Sub MergeColumnsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = AddinGlobals.GetFormLocation(Me)
        CheckBox1_control = False
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If Not CheckBox1_control Then
            ComboBox1.Enabled = CheckBox1.Checked
            chkHLKZ.Enabled = CheckBox1.Checked
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Rng, rngResult As Range
        Dim shtResult As Worksheet
        Dim j, k As Integer
        Dim arrResult(,) As Object
        Dim sArrResult As List(Of String)
        Dim tmp, str_Prtn, strSeparator As String
        Dim blnJump, colValue, t As Boolean
        Dim xz As Object
        Dim iEnd, intColumns, intRow As Integer
        Dim lstRow As List(Of String)
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub

            If TypeName(AddinGlobals.ExcelApp.Selection) <> "Range" Then
                MsgBox("请选中一列，请勿选择文字等其它对象！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Rng = AddinGlobals.ExcelApp.Selection
            If Rng.Areas.Count > 1 Then
                MsgBox("一次只能选择一列！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Rng = Rng.Areas(1)
            shtResult = AddinGlobals.ExcelApp.ActiveSheet
            If Rng.Address(, , XlReferenceStyle.xlA1) = AddinGlobals.ExcelApp.ActiveCell.Address(, , XlReferenceStyle.xlA1) Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Rng = AddinGlobals.ExcelApp.Intersect(shtResult.UsedRange, Rng)
            If Rng Is Nothing Then
                MsgBox("选择的数据源，不能选择含有标题的一列！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            iEnd = ExcelHelper.GetLastRow(shtResult, 0)
            iEnd = Math.Min(iEnd, Rng.Cells(1).Row + Rng.Rows.Count - 1)

            intColumns = Rng.Columns.Count
            If intColumns = 1 Then
                MsgBox("合并数据的时候，右键不能获取相关数据来源，请手动输入单元格引用！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            arrResult = Rng.Value

            sArrResult = New List(Of String)()
            str_Prtn = ""
            strSeparator = CStr(IIf(CheckBox1.Checked, ComboBox1.Text, ""))
            tmp = ""
            colValue = chkHLKZ.Checked
            t = chkHLCF.Checked

            intRow = CInt(iEnd - Rng.Cells(1).Row + 1)

            For j = 1 To intRow
                str_Prtn = ""
                lstRow = New List(Of String)()
                For k = 1 To intColumns
                    tmp = CStr(ExcelHelper.ReadCellValue(arrResult(j, k), False, False))
                    blnJump = False
                    If t Then
                        If colValue Then
                            If tmp <> "" Then
                                If Not lstRow.Contains(tmp) Then blnJump = True
                            End If
                        Else
                            If Not lstRow.Contains(tmp) Then blnJump = True
                        End If
                    Else
                        If colValue Then
                            If tmp <> "" Then blnJump = True
                        Else
                            blnJump = True
                        End If
                    End If
                    If blnJump Then
                        lstRow.Add(tmp)
                    End If
                Next

                If lstRow.Count > 0 Then
                    str_Prtn = Join(lstRow.ToArray(), strSeparator)
                End If
                sArrResult.Add(str_Prtn)
            Next

            If sArrResult.Count = 0 Then
                MsgBox("提取数据未获取到结果！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            Me.Hide()
            xz = AddinGlobals.ExcelApp.InputBox("请选中你想要提取数据的列", "提示", , , , , , 8)
            If TypeName(xz) <> "Range" Then
                Me.Show()
                Exit Sub
            End If
            Me.Show()

            rngResult = xz
            rngResult = rngResult.Cells(1)
            shtResult = rngResult.Parent

            If (shtResult.Rows.Count - rngResult.Row + 1) < sArrResult.Count Then
                MsgBox("选择的列中的单元格尺寸不够~~~!", MsgBoxStyle.Information, "提示")
                rngResult = shtResult.Cells(1, rngResult.Column)
            End If

            ExcelSheetExporter.BackupForUndo(rngResult, 0)
            AddinGlobals.ExcelApp.ScreenUpdating = False
            rngResult.Resize(sArrResult.Count, 1).Value = ExcelHelper.ToTwoDimensionalArray(sArrResult.ToArray())
            AddinGlobals.ExcelApp.ScreenUpdating = True

            ExcelSheetExporter.ShowTip("")
            If Not AddinGlobals.IsInitialized Then
                Me.Close()
            End If

        Catch ex As System.Exception
            AddinGlobals.RestoreExcelState()
        End Try


    End Sub


End Class
End Namespace
