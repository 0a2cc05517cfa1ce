' Fills the column to the right of a selection with a result computed for each non-empty cell in
' the selection's first column. It first checks for an open workbook, a range selection and an
' unprotected sheet, and runs CheckCodeTable when RadioButton2 is checked. Each cell's text goes
' through TYDM, and in RadioButton2 mode also through GetORGname. Screen updating is off during
' the loop, and DoEvents between cells lets form events run and change _fillEnabled.
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class CodeLookupForm
        Inherits Form

        ''' <summary>
        ''' Polled once per cell. When it is true, the loop restores screen updating, alerts and
        ''' link prompts, and stops without finishing the column.
        ''' </summary>
        Private _fillEnabled As Boolean

        Private Sub RunButtonClick(sender As Object, e As EventArgs)
            Dim g As Excel.Range
            Dim n As String
            Dim o As Object
            Dim s As String
            Dim cb As Boolean
            Dim hq As String
            Dim xlApp As Excel.Application
            Try
                If RadioButton2.Checked Then
                    If Not CheckCodeTable() Then
                        MsgBox(LookupString(96496), MsgBoxStyle.Information, LookupString(380))
                        Return
                    End If
                End If
                xlApp = ExcelExport.AddinGlobals.ExcelApp
                If xlApp.Workbooks.Count = 0 Then
                    Return
                End If
                ' The Then branch is empty, so only a selection whose TypeName matches string 8906
                ' continues. Any other selection gets a message and the handler returns.
                If TypeName(xlApp.Selection) = ResourceStrings.StringTable.GetString(8906) Then
                Else
                    MsgBox(ResourceStrings.StringTable.GetString(96544), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If
                If CType(xlApp.ActiveSheet, Excel.Worksheet).ProtectContents Then
                    ' The form closes before the message is shown, so no run starts on a protected
                    ' sheet.
                    Me.Close()
                    MsgBox(LookupString(96566), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If
                g = CType(xlApp.Selection, Excel.Range)
                '只取选区的第一列
                If g.Columns.Count > 1 Then
                    ' For example, a selection of A1:C10 becomes A1:A10, and the user is told
                    ' about it.
                    g = CType(g.Columns(1), Excel.Range)
                    MsgBox(ResourceStrings.StringTable.GetString(96608), MsgBoxStyle.Information, LookupString(380))
                End If
                g = Validation.ExcelHelper.ResizeToUsedRange(g, 7)
                If g Is Nothing Then
                    Me.Close()
                    MsgBox(LookupString(96656), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If
                ' The mode is read once, so changing the radio button during DoEvents does not
                ' change how the remaining cells are handled.
                cb = RadioButton2.Checked
                n = ""
                o = Nothing
                hq = ""
                xlApp.ScreenUpdating = False '关闭屏幕刷新，提高代码运行速度
                SetBusy(True)
                ProgressBar1.Value = 0
                ' Empty cells also advance the bar, so it ends exactly at the maximum.
                ProgressBar1.Maximum = g.Cells.Count
                SheetExport.ExcelSheetExporter.PrepareRange(g, 0)
                s = ""
                For Each y As Excel.Range In g
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    If _fillEnabled Then
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        SetBusy(False)
                        Return
                    End If
                    o = CStr(y.Value)
                    ' Empty cells are skipped, and the cell to their right is left unchanged.
                    If o = "" Then Continue For
                    ' In RadioButton2 mode, a non-empty GetORGname result wins. Otherwise the TYDM
                    ' result is written, unless it contains string 96274, in which case string
                    ' 96698 is written instead.
                    If cb Then
                        n = GetORGname(CStr(o))
                    End If
                    hq = TYDM(CStr(o))
                    s = ""
                    If cb Then
                        If n = "" Then
                            If hq.Contains(CStr(LookupString(96274))) Then
                                s = ResourceStrings.StringTable.GetString(96698)
                            Else
                                s = hq
                            End If
                        Else
                            s = n
                        End If
                    Else
                        s = hq
                    End If
                    '结果写入右侧单元格
                    y.Offset(0, 1).Value = s
                Next
                xlApp.ScreenUpdating = True '打开屏幕刷新
                SetBusy(False)
                ShowStatus(ResourceStrings.StringTable.GetString(96730))
                ' The form stays open after a run unless IsInitialized is false.
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                xlApp = Nothing
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
