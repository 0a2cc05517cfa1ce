Namespace EXCEL必备工具箱
Partial Class PictureSelectionForm
    Inherits System.Windows.Forms.Form

#Region " 窗体事件 / 控件回调 "

    ''' <summary>
    ''' WinForms raises DrawItem only when the tab control's DrawMode is set to owner draw;
    ''' otherwise this handler never runs.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles TabControl1.DrawItem
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    ''' <summary>
    ''' This has no Handles clause, so it runs only when attached with AddHandler.
    ''' </summary>
    Private Sub GTX(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    ''' <summary>
    ''' This also has no Handles clause, so switching tabs refreshes the view only if it is attached
    ''' with AddHandler.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs)
        刷新(False)
    End Sub

#End Region

#Region " 辅助函数 "

    ''' <summary>
    ''' Cases 5, 10, 12, 13 and 24 read the string table directly, while the rest go through
    ''' GetLocalizedText.
    ''' </summary>
    Private Function 提示文字(a As Integer) As String
        Dim jhes As String = ""
        Select Case a
            Case 1
                jhes = CStr(GetLocalizedText(211104))
            Case 2
                jhes = CStr(GetLocalizedText(211096))
            Case 3
                jhes = CStr(GetLocalizedText(211088))
            Case 4
                jhes = CStr(GetLocalizedText(39472))
            Case 5
                jhes = ResourceStrings.StringTable.GetString(211078)
            Case 6
                jhes = CStr(GetLocalizedText(211070))
            Case 7
                jhes = CStr(GetLocalizedText(211058))
            Case 8
                jhes = CStr(GetLocalizedText(212710))
            Case 9
                jhes = CStr(GetLocalizedText(211038))
            Case 10
                jhes = ResourceStrings.StringTable.GetString(211018)
            Case 11
                jhes = CStr(GetLocalizedText(210974))
            Case 12
                jhes = ResourceStrings.StringTable.GetString(212718)
            Case 13
                jhes = ResourceStrings.StringTable.GetString(211030)
            Case 17
                jhes = CStr(GetLocalizedText(211008))
            Case 21
                jhes = CStr(GetLocalizedText(210948))
            Case 24
                jhes = ResourceStrings.StringTable.GetString(210924)
            ' Catches the gaps 14–16, 18–20 and 22–23, values above 24, and zero or negatives.
            Case Else
                jhes = CStr(GetLocalizedText(194960))
        End Select
        Return jhes

    End Function

#End Region

End Class
End Namespace
