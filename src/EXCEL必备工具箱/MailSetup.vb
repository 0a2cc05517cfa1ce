' Saves the mail settings and handles the form's link and button clicks. The Command2 handler
' trims each text field and writes it through AddinGlobals.SaveSetting under keys taken from the
' resource string table. It turns the check boxes into flag strings, then shows a confirmation.
' The other handlers close the form, start resource-table targets through Process.Start, or show
' resource-table messages. None of them read the saved settings, so they need no call order.
Option Explicit On
Imports Microsoft.VisualBasic.MsgBoxStyle

Namespace EXCEL必备工具箱
Partial Public Class MailSetup
    Inherits System.Windows.Forms.Form

    Private Sub SendMailClick(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Each setting key and each stored flag value is looked up in ResourceStrings.StringTable
        ' by number, so changing a number changes which stored entry is written.
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(497900), Trim(server.Text))
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(497924), Trim(UserName.Text))
        ' PSW is the only text field saved without Trim, and its text passes through EncodeValue
        ' first, so the stored value is the encoded form rather than the typed text.
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(498022), ExcelExport.AddinGlobals.EncodeValue(PSW.Text))
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(497970), Trim(FJRmail.Text))
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(497996), Trim(FJRname.Text))
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(81450), Trim(FSJG.Text))
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(496524), Trim(PORT.Text))
        ' SSL and SecureCheck store string 10170 when checked and an empty string when unchecked.
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(496620), CStr(IIf(SSL.Checked, ResourceStrings.StringTable.GetString(10170), "")))
        ' These two flags run the other way from the SSL ones: checked stores an empty string and
        ' unchecked stores string 2462, so an empty stored value means the box was checked.
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(80292), CStr(IIf(HtmlCheck.Checked, "", ResourceStrings.StringTable.GetString(2462))))
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(496964), CStr(IIf(HtmlFormatCheck.Checked, "", ResourceStrings.StringTable.GetString(2462))))
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(498040), CStr(IIf(SecureCheck.Checked, ResourceStrings.StringTable.GetString(10170), "")))

        MsgBox(ResourceStrings.StringTable.GetString(498072), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))

        ' After saving, the form closes only when IsInitialized is False; otherwise it stays open
        ' once the message is dismissed.
        If Not ExcelExport.AddinGlobals.IsInitialized Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Nothing is written before Close here, so edits made since opening are discarded.
    ''' </summary>
    Private Sub CancelClick(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub OpenDownloadLink(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Process.Start hands the resource string to the shell, so it opens with whatever the
        ' system associates with it, and a failure to start throws out of this handler.
        System.Diagnostics.Process.Start(ResourceStrings.StringTable.GetString(498088))
    End Sub

    Private Sub HelpClick(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub ShowAboutMessage(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox(ResourceStrings.StringTable.GetString(498208))
    End Sub

    Private Sub OpenHomepageLink(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' LinkLabel4 and LinkLabel3 both start string 498518, so both links lead to the same
        ' target.
        System.Diagnostics.Process.Start(ResourceStrings.StringTable.GetString(498518))
    End Sub

    Private Sub OpenSupportLink(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start(ResourceStrings.StringTable.GetString(498518))
    End Sub

    Private Sub ShowLinkInfo(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        MsgBox(ResourceStrings.StringTable.GetString(498638), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub OpenTutorialLink(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        System.Diagnostics.Process.Start(ResourceStrings.StringTable.GetString(499242))
    End Sub
End Class
End Namespace
