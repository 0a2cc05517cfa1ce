Namespace EXCEL必备工具箱
Partial Public Class PictureSelectionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Codes are not contiguous: several numbers between 13 and 24 are never returned, and any name
    ''' not listed gives -2. Cases are tried in order, so if two resources resolve to the same text,
    ''' the earlier code wins.
    ''' </summary>
    Private Function ClassifyFileType(a As String) As Integer
        Dim b As Int32
        Select Case a
            Case StringResources.StringResources.GetString(211104)
                b = 1
            Case StringResources.StringResources.GetString(211096)
                b = 2
            Case CStr(GetLocalizedText(211088))
                b = 3
            Case StringResources.StringResources.GetString(39472)
                b = 4
            Case CStr(GetLocalizedText(211078))
                b = 5
            Case StringResources.StringResources.GetString(211070)
                b = 6
            Case CStr(GetLocalizedText(211058))
                b = 7
            Case StringResources.StringResources.GetString(212710)
                b = 8
            Case CStr(GetLocalizedText(211038))
                b = 9
            Case CStr(GetLocalizedText(211018))
                b = 10
            Case CStr(GetLocalizedText(210974))
                b = 11
            Case StringResources.StringResources.GetString(212718)
                b = 12
            Case StringResources.StringResources.GetString(211030)
                b = 13
            Case StringResources.StringResources.GetString(211008)
                b = 17
            Case StringResources.StringResources.GetString(210948)
                b = 21
            Case CStr(GetLocalizedText(210924))
                b = 24
            Case Else
                b = -2
        End Select
        Return b
    End Function
    Private Sub SelectAllPictures(sender As Object, e As EventArgs)
        ' On an empty list, only the message is shown and the group's boxes stay as they were.
        If CType(GetPicListBox(Me), CheckedListBox).Items.Count = 0 Then
            ResultLabel.Text = StringResources.StringResources.GetString(211732)
            Exit Sub
        End If
        ' Group boxes are cleared before the items are checked, so no group filter stays ticked
        ' beside a full selection.
        For Each ck As CheckBox In GroupLB.Controls
            ck.Checked = False
        Next
        Dim a As Integer
        For a = 0 To PicListBox.Items.Count - 1
            PicListBox.SetItemChecked(a, True)
        Next
        Dim xh As Integer = CountPictures()
        ' Shows the total, then total minus checked. With 8 pictures and 8 checked, that is 8 and
        ' 0.
        ResultLabel.Text = xh & StringResources.StringResources.GetString(212688) & xh - PicListBox.CheckedItems.Count & CStr(GetLocalizedText(174206))
    End Sub
    Private Sub DeselectAllPictures(sender As Object, e As EventArgs)
        If GetListItems(PicListBox).Count <> 0 Then
            For Each ck As CheckBox In GetControls(GroupLB)
                ck.Checked = False
            Next
            Dim a As Integer
            For a = 0 To GetListItems(GetPicListBox(Me)).Count - 1
                PicListBox.SetItemChecked(a, False)
            Next
            ' Deselecting also clears the preview boxes, which selecting and inverting leave
            ' alone.
            For Each ck As CheckBox In GetControls(GetPreviewGroupBox(Me))
                ck.Checked = False
            Next
            ResultLabel.Text = StringResources.StringResources.GetString(211732)
        End If
    End Sub
    Private Sub InvertPictureSelection(sender As Object, e As EventArgs)
        If GetListItems(GetPicListBox(Me)).Count <> 0 Then
            For Each ck As CheckBox In GroupLB.Controls
                ck.Checked = False
            Next
            Dim a, C As Integer
            For a = 0 To PicListBox.Items.Count - 1
                ' Each item flips on its own. With 5 items and 2 checked, 3 end up checked and the
                ' label shows 5 and 2.
                Dim yy As Boolean = CType(GetPicListBox(Me), CheckedListBox).GetItemChecked(a)
                PicListBox.SetItemChecked(a, Not yy)
            Next
            C = CountPictures()
            ResultLabel.Text = C & CStr(GetLocalizedText(212688)) & C - CType(GetPicListBox(Me), CheckedListBox).CheckedItems.Count & StringResources.StringResources.GetString(174206)
        End If
    End Sub
    Private Sub OnRefreshRequested(sender As Object, e As EventArgs)
        刷新(False)
    End Sub
    Private Sub OnEmptyClick(sender As Object, e As EventArgs)

    End Sub
    Private Sub OnShowDialog(sender As Object, e As EventArgs)
        AppContext.AddinGlobals.ShowHelp(Me)
    End Sub
    Private Sub UpdateCheckBoxState(sender As Object, e As EventArgs)
        ' Because FirstCheckBox is forced on, the test below depends only on SecondCheckBox.
        FirstCheckBox.Checked = True
        If Not (FirstCheckBox.Checked And SecondCheckBox.Checked) Then
        Else
            ZhbCheckBox.Checked = False
        End If
    End Sub
    Private Sub SyncCheckBoxState(sender As Object, e As EventArgs)
        GetTargetCheckBox2(Me).Checked = True
        ' ZhbCheckBox is never left checked while both FirstCheckBox and SecondCheckBox are
        ' checked.
        If FirstCheckBox.Checked And SecondCheckBox.Checked Then
            ZhbCheckBox.Checked = False
        End If
    End Sub
    Private Sub ResetDependentCheck(sender As Object, e As EventArgs)
        If FirstCheckBox.Checked And SecondCheckBox.Checked Then
            GetLinkedCheckBox(Me).Checked = False
        End If
    End Sub

End Class
End Namespace
