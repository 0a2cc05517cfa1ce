Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Namespace EXCEL必备工具箱
Partial Public Class SettingsDialog
    Inherits System.Windows.Forms.Form

    Private Sub OnTabDrawItem(sender As Object, e As DrawItemEventArgs) Handles TabControl1.DrawItem
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    ''' <summary>
    ''' 方便添加新选项卡
    ''' </summary>
    ''' <param name="XM">选项卡</param>
    ''' <param name="RBitem">选项卡下的控件</param>
    Public Sub YCribbon(XM As Object, RBitem As Object)
        ' XM must expose CheckState and text, and RBitem must expose enabled; both are late-bound, so
        ' a mismatch fails only at run time.
        If XM.CheckState = CheckState.Checked Then
            With RBitem
                .enabled = False
            End With
            ' The setting key is the looked-up prefix plus the option's caption, so changing a
            ' checkbox's text changes which setting it maps to.
            ExcelExport.AddinGlobals.SaveSetting(CStr(LookupText(577968) & XM.text), CStr(LookupText(10170)))
        Else
            With RBitem
                .enabled = True
            End With
            ExcelExport.AddinGlobals.SaveSetting(CStr(LookupText(577968) & XM.text), CStr(LookupText(2462)))
        End If
    End Sub

    Private Sub OnPrimaryButtonClick(sender As Object, e As EventArgs) Handles CheckBox1.Click
        YCribbon(sender, _hostContext.DayLight)
    End Sub

    Private Sub OnSecondaryButtonClick(sender As Object, e As EventArgs) Handles CheckBox2.Click
        YCribbon(sender, _hostContext.Tab1)
    End Sub

    Private Sub OnBgGroupClick(sender As Object, e As EventArgs) Handles CheckBox6.Click
        YCribbon(sender, _hostContext.grpBG)
    End Sub

    Private Sub OnPlGroupClick(sender As Object, e As EventArgs) Handles CheckBox7.Click
        YCribbon(sender, _hostContext.GrpPL)
    End Sub

    Private Sub OnClGroupClick(sender As Object, e As EventArgs) Handles CheckBox9.Click
        YCribbon(sender, _hostContext.grpCLGJ)
    End Sub

    Private Sub OnCheckToggleClick(sender As Object, e As EventArgs) Handles CheckBox10.Click
        ' YCribbon runs first; OtherOptionsGroup then follows CheckBox10 and is usable only while
        ' that box is unticked.
        YCribbon(sender, _hostContext.GRP_HUI)
        If CheckBox10.Checked Then
            OtherOptionsGroup.Enabled = False
        Else
            OtherOptionsGroup.Enabled = True
        End If
    End Sub

    Private Sub OnRgGroupClick(sender As Object, e As EventArgs) Handles CheckBox12.Click
        YCribbon(sender, _hostContext.grpRG)
    End Sub

    Private Sub OnCloseRequested(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub OnDhClick(sender As Object, e As EventArgs) Handles CheckBox3.Click
        YCribbon(sender, _hostContext.DH)
    End Sub

    Private Sub OnYjClick(sender As Object, e As EventArgs) Handles CheckBox5.Click
        YCribbon(sender, _hostContext.YJ)
    End Sub

    Private Sub OnFzkchClick(sender As Object, e As EventArgs) Handles CheckBox11.Click
        YCribbon(sender, _hostContext.FZKCH)
    End Sub

    Private Sub OnHbdClick(sender As Object, e As EventArgs) Handles CheckBox13.Click
        YCribbon(sender, _hostContext.HBD)
    End Sub

    Private Sub OnZxbzClick(sender As Object, e As EventArgs) Handles CheckBox14.Click
        YCribbon(sender, _hostContext.ZXBZ)
    End Sub

    Private Sub OnPjClick(sender As Object, e As EventArgs) Handles CheckBox15.Click
        YCribbon(sender, _hostContext.PJ)
    End Sub

    Private Sub OnMbClick(sender As Object, e As EventArgs) Handles CheckBox8.Click
        YCribbon(sender, _hostContext.MB)
    End Sub

    Private Sub OnGalleryClick(sender As Object, e As EventArgs) Handles CheckBox4.Click
        YCribbon(sender, _hostContext.ZWZS)
    End Sub

    Private Sub ClearCheckStates(sender As Object, e As EventArgs) Handles ActionButton1.Click
        ' Only controls placed directly on the form are visited; checkboxes inside group boxes or
        ' tab pages are not ticked.
        For Each control As Object In Me.Controls
            If TypeName(control) = "CheckBox" Then
                control.checked = CheckState.Checked
            End If
        Next
    End Sub

    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles ZCHE.Click
        ' The question is asked only when LastSheetName is non-empty; answering No leaves this
        ' window open and shows no form.
        If ExcelExport.AddinGlobals.LastSheetName <> "" Then
            If MsgBox("是否保存参数并重启Word？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Dim ex As New RegistrationForm
        ' The follow-up form is shown before this one closes.
        ex.Show()
        Me.Close()
    End Sub

    Private Sub OnCheckBoxValidate(sender As Object, e As EventArgs) Handles CheckBox16.Click
        If CheckBox16.Checked Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(LookupText(626172)), CStr(LookupText(10170)))
        Else
            ExcelExport.AddinGlobals.SaveSetting(CStr(LookupText(626172)), CStr(LookupText(2462)))
        End If
    End Sub

    Public Sub RefreshGalleries()
        ' Each label goes into column A one row below the active cell, and that cell is then
        ' selected, so output starts under the current selection and overwrites what is there.
        For Each grpQZT As Microsoft.Office.Tools.Ribbon.RibbonGroup In _hostContext.Tab1.Groups
            For Each ctrl As Object In grpQZT.Items
                ExcelExport.AddinGlobals.ExcelApp.Cells(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Row + 1, 1).Select()
                ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value = ctrl.Label
                ' A gallery's button labels follow directly under the gallery's own label.
                If TypeName(ctrl) = "RibbonGallery" Then
                    FillGallery(ctrl)
                End If
                If TypeName(ctrl) = "RibbonSplitButton" Then
                    hqsubSplit(ctrl)
                End If
            Next
        Next
    End Sub

    Public Sub FillGallery(XX As Microsoft.Office.Tools.Ribbon.RibbonGallery)
        ' Same row-by-row advance as RefreshGalleries, so rows continue from wherever the caller
        ' left the selection.
        For Each btn As Object In XX.Buttons
            ExcelExport.AddinGlobals.ExcelApp.Cells(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Row + 1, 1).Select()
            ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value = btn.Label
        Next
    End Sub

    Private Sub CallBackRibbonButtonClick(sender As Object, e As EventArgs) Handles DataButton.Click
        RefreshGalleries()
    End Sub

End Class
End Namespace
