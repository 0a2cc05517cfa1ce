Namespace EXCEL必备工具箱
Partial Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks the form as closing; the close is not cancelled here, so it always proceeds.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs)
        _isBusy = True
    End Sub

    Private Sub OnFormLoad2(sender As Object, e As EventArgs)
        ' When _cancelRequested is set, the selected tab is not saved.
        If _cancelRequested Then
            Exit Sub
        End If
        ' Stores the selected tab's index, converted to a string, under a key taken from the
        ' string table, e.g. the third tab is saved as "2".
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(220474), TextConverter.Invoke(PropertyReader.Invoke(TabControl1, PropertyReader.SelectedIndex), TextConverter.AsText))
    End Sub

    ''' <summary>
    ''' TabControl raises DrawItem only when its DrawMode is owner-draw; header painting is left to
    ''' the shared helper.
    ''' </summary>
    Private Sub OnTabDrawItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub OnButtonClick(sender As Object, e As EventArgs)
        ' Every button wired to this handler opens the form's help (ShowHelp), with this form as its
        ' argument.
        AddinGlobals.ShowHelp(Me)
    End Sub
End Class
End Namespace
