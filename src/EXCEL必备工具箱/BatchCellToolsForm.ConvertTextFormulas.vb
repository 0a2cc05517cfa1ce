Imports System
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports Microsoft.Vbe.Interop
Imports Microsoft.Office.Core
Imports System.Data
Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Private Function CountMatchingCells(ByVal rng As Microsoft.Office.Interop.Excel.Range) As Long
        Dim n As Long = 0
        Dim str As String = ""
        Try
            If rng IsNot Nothing Then
                For Each rng1 As Microsoft.Office.Interop.Excel.Range In rng
                    If Strings.Left(CStr(rng1.Formula), 1) = ResourceStrings.StringTable.GetString(43628) Then
                        If TypeName(rng1.Value) = CStr(GetResourceString(10292)) Then
                            ' Value equals Formula only while Excel stores the cell as literal
                            ' text. A working formula's value is its result, so cells that already
                            ' work are never counted.
                            If rng1.Value = rng1.Formula Then
                                str = CStr(rng1.NumberFormatLocal)
                                ' The number format is replaced before re-entering, so the text is
                                ' parsed as a formula rather than stored as text again.
                                rng1.NumberFormatLocal = ResourceStrings.StringTable.GetString(115550)
                                ' Assigning the formula to itself makes Excel re-evaluate the
                                ' entry.
                                rng1.Formula = rng1.Formula
                                ' The original format is restored only if it was non-empty.
                                If str <> "" Then
                                    rng1.NumberFormatLocal = str
                                End If
                                n = n + 1
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        ' When an error stops the loop, the cells converted so far are still counted and returned.
        Return n
    End Function

    Private Sub ConvertButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sht As Microsoft.Office.Interop.Excel.Worksheet
        Dim total As Long
        Dim opt As Boolean
        Dim sheetTotal As Long
        Dim rng As Microsoft.Office.Interop.Excel.Range
        Dim app As Microsoft.Office.Interop.Excel.Application
        ' Virtual-key 17 is Ctrl, and a negative state means it is held down. Ctrl+click opens the
        ' other form instead of converting anything.
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim frm As New HelpForm
            NameTextSetter.Bind(frm, CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get), NameTextSetter.Text)
            Global.MethodCaller.Bind(frm, Global.MethodCaller.Show)
            Exit Sub
        End If
        Try
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            sht = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            total = 0
            opt = True
            Dim result As MsgBoxResult = MsgBox(GetResourceString(671322), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, GetResourceString(380))
            ' Yes clears opt, No keeps it True, and Cancel aborts before anything is backed up.
            If result = MsgBoxResult.Yes Then opt = False
            If result = MsgBoxResult.Cancel Then Exit Sub
            app = ExcelExport.AddinGlobals.ExcelApp
            If GetFormatOptionOne(Me).Checked Then
                If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> CStr(GetResourceString(8906)) Then
                    MsgBox(ResourceStrings.StringTable.GetString(671530), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                rng = ExcelExport.AddinGlobals.ExcelApp.Selection
                ' Limiting the selection to the used range avoids walking whole empty columns. The
                ' result is Nothing when they do not overlap.
                rng = ExcelExport.AddinGlobals.ExcelApp.Intersect(sht.UsedRange, rng)
                If rng Is Nothing Then
                    MsgBox(GetResourceString(671574), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ' The check runs before the backup, so a refused edit leaves no backup behind.
                If Not IsRangeEditAllowed(rng) Then
                    MsgBox(GetResourceString(52358), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If
                SheetExport.ExcelSheetExporter.BackupRange(rng, 0)
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                total = CountProcessedCells(rng, opt)
            End If
            If SheetScopeOption.Checked Then
                If sht.ProtectContents Then
                    MsgBox(ResourceStrings.StringTable.GetString(671612), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                SheetExport.ExcelSheetExporter.BackupRange(sht.UsedRange, 0)
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                total = CountProcessedCells(sht.UsedRange, opt)
            End If
            If WorkbookScopeOption.Checked Then
                SheetExport.ExcelSheetExporter.BackupWorkbook(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook, 1)
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                sheetTotal = 0
                For Each sht In app.ActiveWorkbook.Worksheets
                    ' The per-sheet count is overwritten each pass, and only the running total
                    ' accumulates.
                    sheetTotal = CountProcessedCells(sht.UsedRange, opt)
                    total = total + sheetTotal
                Next
            End If
            app = Nothing
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            SheetExport.ExcelSheetExporter.CommitBackup(ResourceStrings.StringTable.GetString(671652))
            MsgBox(String.Format(CStr(GetResourceString(671672)), total), MsgBoxStyle.Information, GetResourceString(380))
            If chk_PLnotClosing.Checked Then
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
            Else
                Global.MethodCaller.Bind(Me, Global.MethodCaller.Close)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
