Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Class FormulaLibraryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses a formula from the clicked link's Tag and writes it into the active cell of the
    ''' active workbook.
    ''' </summary>
    Private Sub ApplyFormulaFromLink(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim item As String
        item = ""
        ' sender is typed As Object, so .Tag is late-bound and needs Option Strict Off. A sender
        ' with no Tag member fails only at run time.
        Dim s = sender.Tag
        If s = "" Then
            item = ""
        ElseIf s = "" Then
            item = ""
        End If
        ' A Tag that matches no branch leaves item empty, so nothing is written, but the dispose
        ' check below still runs.
        If item <> "" Then
            ' InStr returns 0 when the text is not found in the workbook's full path. The message
            ' is shown and the sub exits before the active cell is touched. This exit also skips
            ' the dispose check below.
            If InStr(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.FullName, "") = 0 Then
                MsgBox("", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            Dim cell As Excel.Range = ExcelExport.AddinGlobals.ExcelApp.ActiveCell
            ' ProcessRange gets the cell before its formula is replaced, so it still sees the old
            ' content. Keep this call ahead of the write.
            ProcessRange(cell)
            ' Range.Formula takes English function names and A1-style references, whatever the
            ' user's Excel language is.
            cell.Formula = item
            SheetExport.ExcelSheetExporter.ProcessText("")
        End If
        ' This runs after every click that passes the save check, whether or not a formula was
        ' written.
        If Not ExcelExport.AddinGlobals.IsInitialized Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as ApplyFormulaFromLink. Keep the two in step when changing the path check or the
    ''' order of steps around the write.
    ''' </summary>
    Private Sub ApplyFormulaWithPrompt(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim item As String
        item = ""
        Dim s = sender.Tag
        If s = "" Then
            item = ""
        ElseIf s = "" Then
            item = ""
        End If
        If item <> "" Then
            If InStr(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.FullName, "") = 0 Then
                MsgBox("", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            Dim cell As Excel.Range = ExcelExport.AddinGlobals.ExcelApp.ActiveCell
            SheetExport.ExcelSheetExporter.ProcessRange(cell)
            cell.Formula = item
            ProcessText("")
        End If
        If Not ExcelExport.AddinGlobals.IsInitialized Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Each MenuLinkClicked handler only forwards the link's Tag to 菜单处理. The Tag set on each link
    ''' decides which command runs.
    ''' </summary>
    Private Sub MenuLinkClicked01(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked02(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked03(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked04(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked05(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked06(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked07(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked08(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked09(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked10(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked11(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked12(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked13(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked14(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked15(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked16(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked17(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked18(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked19(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked20(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    ''' <summary>
    ''' Runs ConfirmedMenuLinkClicked only after the user confirms.
    ''' </summary>
    Private Sub ConfirmAndRunMenuLink(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
        ' Only a Yes answer goes on to ConfirmedMenuLinkClicked; No leaves the sub at once.
        If MsgBox("", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Me is passed as sender here, not the clicked link, so the confirmed handler cannot read
        ' the link's Tag from its sender.
        ConfirmedMenuLinkClicked(Me, e)
    End Sub

    Private Sub MenuLinkClicked21(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked22(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked23(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked24(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked25(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked26(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked27(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked28(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked29(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked30(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked31(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked32(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked33(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked34(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub

    Private Sub MenuLinkClicked35(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        菜单处理(CStr(sender.Tag))
    End Sub
End Class
End Namespace
