' Numbers the first column of the current Excel selection with consecutive integers, giving each
' merged area one number. The routine checks for an open workbook, the selection's type name, a
' partial-height column and edit permission, then backs up the column. It writes the numbers with
' screen updating off, then records the action and shows a message.
Imports Microsoft.Office.Interop
Imports ExcelExport
Imports SheetExport
Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits Form

    Public Sub 合并单元格编写序号()
        Try


            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then '本来是少于1就退出，改为0方便测试
                MsgBox("没有打开任何工作簿", MsgBoxStyle.Critical, "错误信息")
                Exit Sub
            End If

            Dim app As Excel.Application = AddinGlobals.ExcelApp
            If TypeName(app.Selection) <> CStr(BoxIndex(8906)) Then
                MsgBox(ResourceStrings.StringTable.GetString(127366), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            Dim rng As Excel.Range
            Dim sht As Excel.Worksheet
            Dim i As Integer
            rng = app.Selection
            ' Only the first selected column is numbered; other columns in the selection are left
            ' as they are.
            rng = rng.Columns(1)
            sht = rng.Parent
            ' A selection covering every row of the sheet is refused, so the loop never runs over
            ' the full sheet height.
            If GetRangeCount(rng.Rows) = sht.Rows.Count Then
                MsgBox(CStr(BoxIndex(645262)), MsgBoxStyle.Critical, "错误信息")
                Exit Sub
            End If
            If Not GetAllowEdit(rng) Then
                MsgBox(ResourceStrings.StringTable.GetString(645284), MsgBoxStyle.Critical, "错误信息")
                Exit Sub
            End If

            ' The starting number is read from the form's XH_N1 control.
            Dim intNum As Integer = CInt(XH_N1.Value)
            Dim KeyWords As New List(Of String)
            Dim rngTmp As Excel.Range = Nothing
            Dim strTmp As String = ""
            ExcelSheetExporter.BackupRange(rng, 0)
            AddinGlobals.ExcelApp.ScreenUpdating = False
            For i = 1 To GetRangeCount(rng.Rows)
                rngTmp = rng.Cells(i)
                ' Every cell inside a merged block yields the same MergeArea address, so that
                ' address is the skip key; starting at 5 with rows 1-3 merged and row 4 single,
                ' row 1 gets 5, rows 2-3 are skipped and row 4 gets 6.
                If rngTmp.MergeCells Then
                    rngTmp = rngTmp.MergeArea
                End If
                strTmp = rngTmp.Address(False, False, Excel.XlReferenceStyle.xlA1)
                If KeyWords.Contains(strTmp) Then
                    Continue For
                End If
                rngTmp.Value = intNum
                intNum = intNum + 1
                KeyWords.Add(strTmp)
            Next
            AddinGlobals.ExcelApp.ScreenUpdating = True

            ExcelSheetExporter.RecordAction(CStr(BoxIndex(645326)))
            If Not AddinGlobals.IsInitialized Then
                MethodCaller.Bind(Me, MethodCaller.Close)
            End If
            MsgBox(ResourceStrings.StringTable.GetString(645352), MsgBoxStyle.Information, "错误信息")
            app = Nothing

        Catch ex As Exception
            InvokeSetup()
        End Try
    End Sub


    Private Sub LinkLabel9_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub


End Class

End Namespace
