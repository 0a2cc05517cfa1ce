Imports ExcelExport
Imports ResourceStrings
Imports SheetExport
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ExtraToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowStartupMessage(sender As Object, e As EventArgs)
        AddinGlobals.SaveSetting(StringTable.GetString(193506), CStr(TabControl1.SelectedIndex))
    End Sub

    Private Sub InitializeForm(sender As Object, e As EventArgs)
        AddinGlobals.InitializeForm(Me)
    End Sub

    Private Sub DisposeForm(sender As Object, e As EventArgs)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Passing True locks the tab control, group box and FY_DY and enables the progress bar. The
    ''' default False reverses this.
    ''' </summary>
    Private Sub SetWorkingState(Optional ByVal value As Boolean = False)
        TabControl1.Enabled = Not value
        GroupBox3.Enabled = Not value
        ProgressBar1.Enabled = value
        FY_DY.Enabled = Not value
    End Sub

    Private Sub CleanActiveSheet(sender As Object, e As EventArgs)
        Dim isTable As Boolean
        Dim values(,) As Object
        Dim deleteRange As Excel.Range
        Dim lastRow As Integer
        Dim rowIndex As Integer
        Dim dataColumn As Excel.Range
        Dim cellText As String
        Dim pageBreakIndex As Integer
        Dim activeSheet As Excel.Worksheet

        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                MsgBox(StringTable.GetString(198030), MsgBoxStyle.Information, StringTable.GetString(380))
                Exit Sub
            End If

            '获取当前处于激活状态的工作表
            activeSheet = AddinGlobals.ExcelApp.ActiveSheet

            If CallByName(CallByName(AddinGlobals.ExcelApp.Cells(1), StringTable.GetString(132600), CallType.Get), StringTable.GetString(8212), CallType.Get) = 0 Then
                MsgBox(StringTable.GetString(198070), MsgBoxStyle.Information, StringTable.GetString(380))
                Exit Sub
            End If

            isTable = False
            Try
                ' Any error in this lookup leaves isTable False.
                If CallByName(CallByName(AddinGlobals.ExcelApp.Cells(1), StringTable.GetString(132600), CallType.Get, 1), StringTable.GetString(44688), CallType.Get) = StringTable.GetString(197674) Then
                    isTable = True
                End If
            Catch ex As Exception

            End Try

            ' The message is informational only, and processing continues.
            If Not isTable Then
                MsgBox(StringTable.GetString(198070), MsgBoxStyle.Information, StringTable.GetString(380))
            End If

            If activeSheet.ProtectContents Then
                MsgBox(StringTable.GetString(198122), MsgBoxStyle.Information, StringTable.GetString(380))
                Exit Sub
            End If

            If isTable Then
                Try
                    CallByName(CallByName(AddinGlobals.ExcelApp.Cells(1), StringTable.GetString(132600), CallType.Get, 1), StringTable.GetString(38084), CallType.Method)
                Catch ex As Exception

                End Try
            End If

            ' The used range may not start at row 1 or column A, so row indexes below are relative
            ' to its top-left cell. For example, if it starts at C3, values(1, 1) and
            ' dataColumn.Rows(1) both refer to C3.
            dataColumn = activeSheet.UsedRange.Columns(1)
            ' Needs at least two rows so that Value returns a two-dimensional array rather than a
            ' single scalar.
            If dataColumn.Rows.Count < 2 Then
                MsgBox(StringTable.GetString(198166), MsgBoxStyle.Information, StringTable.GetString(380))
                Exit Sub
            End If

            values = dataColumn.Value
            cellText = ""
            deleteRange = Nothing

            lastRow = UBound(values, 1)
            For rowIndex = 1 To lastRow
                cellText = CStr(values(rowIndex, 1))
                If cellText = StringTable.GetString(197956) OrElse cellText = StringTable.GetString(197968) Then
                    If deleteRange IsNot Nothing Then
                        ' Matching rows are gathered into one range and deleted in a single call,
                        ' so deleting rows cannot shift the indexes still being scanned.
                        deleteRange = AddinGlobals.ExcelApp.Union(deleteRange, dataColumn.Rows(rowIndex))
                    Else
                        deleteRange = dataColumn.Rows(rowIndex)
                    End If
                End If
            Next

            ' With no marker rows, the sheet is left untouched and screen updating is never
            ' switched off.
            If deleteRange Is Nothing Then
                MsgBox(StringTable.GetString(198166), MsgBoxStyle.Information, StringTable.GetString(380))
                Exit Sub
            End If

            AddinGlobals.ExcelApp.ScreenUpdating = False

            '去除所有人工分页符
            For pageBreakIndex = activeSheet.HPageBreaks.Count To 1 Step -1
                ' Counts down because deleting a break renumbers the later ones. A break that
                ' throws is skipped and the loop goes on.
                Try
                    If activeSheet.HPageBreaks(pageBreakIndex).Type = Excel.XlPageBreak.xlPageBreakManual Then
                        activeSheet.HPageBreaks(pageBreakIndex).Delete()
                    End If
                Catch ex As Exception

                End Try
            Next

            ExcelSheetExporter.PrepareRange(dataColumn, True)

            AddinGlobals.ExcelApp.DisplayAlerts = False
            deleteRange.EntireRow.Delete()
            AddinGlobals.ExcelApp.DisplayAlerts = True
            AddinGlobals.ExcelApp.ScreenUpdating = True

            ExcelSheetExporter.WriteStatus(StringTable.GetString(198206))
            MsgBox(StringTable.GetString(198226), MsgBoxStyle.Information, StringTable.GetString(380))
        Catch ex As Exception
            ' Any failure above ends here, and no message is shown from this method.
            RunStartup()
        End Try
    End Sub

#Region "窗体操作"
    Private Sub MarkClosing(sender As Object, e As FormClosingEventArgs)
        _isClosing = True
    End Sub
#End Region
End Class
End Namespace
