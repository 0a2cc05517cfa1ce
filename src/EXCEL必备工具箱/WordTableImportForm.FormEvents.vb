Namespace EXCEL必备工具箱
Partial Public Class WordTableImportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings are written back only while this is False.
    ''' </summary>
    Private _isInitialized As Boolean

    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        FormPropertySetter.Bind(Me, ExcelExport.AddinGlobals.GetFormIcon(Me), FormPropertySetter.Icon)
        Dim value As String = DirectCast(LookupText(GetStringResource(67064)), String)
        ' An empty stored path leaves the text box's current text unchanged.
        If value <> "" Then
            PathTextBox.Text = value
        End If
        value = DirectCast(LookupText(ResourceStrings.StringTable.GetString(67080)), String)
        ' Empty selects XQ1 and any other value XQ2, matching how the close handler stores this
        ' choice.
        If value = "" Then
            XQ1.Checked = True
        Else
            XQ2.Checked = True
        End If
        value = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(67096))
        If value = "" Then
            TQ1.Checked = True
        Else
            TQ2.Checked = True
        End If
        value = ExcelExport.AddinGlobals.ReadSetting(DirectCast(GetStringResource(67112), String))
        ' The box is checked only on an exact match with resource string 10170, the same string
        ' the save writes.
        If value = ResourceStrings.StringTable.GetString(10170) Then
            EnableCheckBox.Checked = True
        Else
            EnableCheckBox.Checked = False
        End If
        _isInitialized = False
    End Sub

    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isInitialized Then
            ' XQ1 is stored as "" and XQ2 as resource string 2462.
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(67080), CStr(IIf(XQ1.Checked, "", GetStringResource(2462))))
        End If
    End Sub

    Private Sub HandleTimerTick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isInitialized Then
            ExcelExport.AddinGlobals.SaveSetting(GetStringResource(67096), CStr(IIf(TQ1.Checked, "", GetStringResource(2462))))
        End If
    End Sub

    Private Sub HandleActivation(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isInitialized Then
            XQ2.Checked = True
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(67112), CStr(IIf(EnableCheckBox.Checked, GetStringResource(10170), "")))
        End If
    End Sub

    Private Sub HandleResize(ByVal sender As Object, ByVal e As System.EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub HandleRefreshClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ExcelExport.AddinGlobals.CloseForm(Me)
    End Sub

    Private Sub HandleUnhandledError(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not _isInitialized Then
                ' The group is enabled only while TQ2 is selected. Any exception here goes to
                ' ResetState.
                GroupBox3.Enabled = TQ2.Checked
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
