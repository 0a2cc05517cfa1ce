Imports Microsoft.Win32
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ComboBox
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Text
Imports System.Web
Imports Excel = Microsoft.Office.Interop.Excel


Namespace EXCEL必备工具箱
Partial Public Class TextExtractForm
    Inherits System.Windows.Forms.Form

    Private Sub OnIgnoredClick(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnRegexLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Call New RegExTest().Show()
        '单个文本正则表达式测试工具
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' The enabling and disabling below runs only while _isInitialized is False.
        If _isInitialized = False Then
            ' ZZ_FGF, the control from GetZzFgfCom and ZZ_YCCF always follow ZZ_HQ together, so
            ' none of the three stays usable while the other two are not.
            If ZZ_HQ.Checked = True Then
                ZZ_FGF.Enabled = True
                GetZzFgfCom(Me).Enabled = True
                ZZ_YCCF.Enabled = True
            Else
                ZZ_FGF.Enabled = False
                GetZzFgfCom(Me).Enabled = False
                ZZ_YCCF.Enabled = False
            End If
            If ZZ_HS.Checked = True Then
                GetZzGrwz(Me).Enabled = False
            Else
                ZZ_grWZ.Enabled = True
            End If
        End If
    End Sub

    Private Sub ApplyRegistrySettings(sender As Object, e As EventArgs)
        ' Only the first Case whose text matches applies. An empty selection clears the pattern
        ' box, and text that matches no case leaves the current pattern unchanged.
        Select Case GetZzCYcom(Me).Text
            Case ""
                GetZzRegstr(Me).Text = ""
            Case CStr(GetLookupItem(445152))
                GetZzRegstr(Me).Text = CStr(GetLookupItem(448286))
            Case ResourceStrings.StringTable.GetString(445162)
                GetZzRegstr(Me).Text = ResourceStrings.StringTable.GetString(448390)
            Case ResourceStrings.StringTable.GetString(445178)
                ZZ_regstr.Text = ResourceStrings.StringTable.GetString(166464)
            Case ResourceStrings.StringTable.GetString(445200)
                GetZzRegstr(Me).Text = ResourceStrings.StringTable.GetString(164706)
            Case ResourceStrings.StringTable.GetString(445226)
                GetZzRegstr(Me).Text = ResourceStrings.StringTable.GetString(164724)
            Case CStr(GetLookupItem(445264))
                ZZ_regstr.Text = ResourceStrings.StringTable.GetString(448564)
            Case ResourceStrings.StringTable.GetString(445294)
                ZZ_regstr.Text = CStr(GetLookupItem(448578))
            Case ResourceStrings.StringTable.GetString(445336)
                ZZ_regstr.Text = ResourceStrings.StringTable.GetString(448610)
            Case ResourceStrings.StringTable.GetString(445362)
                ZZ_regstr.Text = ResourceStrings.StringTable.GetString(448624)
            Case CStr(GetLookupItem(445400))
                ZZ_regstr.Text = ResourceStrings.StringTable.GetString(448656)
            Case ResourceStrings.StringTable.GetString(164654)
                ZZ_regstr.Text = CStr(GetLookupItem(448744))
            Case ResourceStrings.StringTable.GetString(445432)
                ZZ_regstr.Text = ResourceStrings.StringTable.GetString(448816)
            Case CStr(GetLookupItem(445444))
                ZZ_regstr.Text = ResourceStrings.StringTable.GetString(448996)
            Case CStr(GetLookupItem(445460))
                ZZ_regstr.Text = CStr(GetLookupItem(449044))
            Case ResourceStrings.StringTable.GetString(445476)
                ZZ_regstr.Text = CStr(GetLookupItem(449072))
            Case ResourceStrings.StringTable.GetString(445504)
                ZZ_regstr.Text = CStr(GetLookupItem(449108))
            Case ResourceStrings.StringTable.GetString(163164)
                GetZzRegstr(Me).Text = ResourceStrings.StringTable.GetString(163182)
        End Select
    End Sub

    Private Sub OnDetailLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim newform As New AddTextToCellsForm
        ' Reads a property of the clicked link by name through late binding, so the sender must
        ' expose that property or CallByName throws.
        newform.tbDuzhe.Text = CStr(CallByName(sender, CStr(GetLookupItem(107170)), CallType.Get))
        Validation.ExcelHelper.RestoreFormState(newform)
    End Sub

    Private Sub OnSummaryLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim newform As New SummaryForm
        newform.tbDuzhe.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
        Validation.ExcelHelper.RestoreFormState(newform)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btnComfirm_Click(sender As Object, e As EventArgs)
        ProcessInput(Me)
    End Sub

    Private Sub OnUnusedClick(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnReportErrorClick(sender As Object, e As EventArgs)
        Try
            If _isInitialized = False Then
                ' The setting key is built from a property of the sender placed between two fixed
                ' parts, and another property of the sender is the stored value. Any exception is
                ' ignored, so a failed save has no visible effect.
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(449158) & CallByName(sender, ResourceStrings.StringTable.GetString(8238), CallType.Get) & ResourceStrings.StringTable.GetString(449176), CallByName(sender, CStr(GetLookupItem(10214)), CallType.Get))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnSaveClick(sender As Object, e As EventArgs)
        Try
            If _isInitialized = False Then
                ' Each dependent control's Enabled state copies its radio button's Checked state.
                GetR7chk(Me).Enabled = Option7RadioButton.Checked
                GetR7combo(Me).Enabled = GetR7(Me).Checked
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnEnableClick(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            ' This handler only ever enables the control and never disables it.
            GetZzYc(Me).Enabled = True
        End If
    End Sub
End Class
End Namespace
