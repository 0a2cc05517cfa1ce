Namespace EXCEL必备工具箱
    Partial Public Class BatchRenameForm
        Inherits Form

        ''' <summary>
        ''' Narrows the list in place through up to four filters, run in this order, each on what
        ''' the one before left. If an enabled filter's box is empty, it shows a message, focuses
        ''' that box and stops, so any earlier filters stay applied.
        ''' </summary>
        Private Sub SplitAndFilterEntries(ByRef list As List(Of String))
            Dim i, j As Integer
            Dim includeArr As String()
            Dim k As Integer
            Dim excludeArr As String()
            Dim m As Integer
            Dim fileKey As String
            Dim filterText As String
            fileKey = ""
            filterText = ""

            If ThirdOptionCheckBox.Checked Then
                filterText = ExtraTextBox2.Text
                If filterText = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(594528), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    ExtraTextBox2.Focus()
                    Exit Sub
                End If
                ' Walks backward so RemoveAt never shifts an entry that has not been checked yet.
                For i = list.Count - 1 To 0 Step -1
                    ' Binary compare, so matching is case-sensitive. InStr returns 0 when the text
                    ' is absent, and those entries are dropped.
                    If InStr(CStr(GetFileName(list(i))), filterText, CompareMethod.Binary) = 0 Then
                        list.RemoveAt(i)
                    End If
                Next
            End If

            If ExtraOptionCheckBox.Checked Then
                filterText = ExtraSecondTextBox.Text
                If filterText = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(594554), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    ExtraSecondTextBox.Focus()
                    Exit Sub
                End If
                For j = list.Count - 1 To 0 Step -1
                    ' Unlike the keep filter, this tests only the base name from GetBaseName, and
                    ' it drops entries that contain the text.
                    If InStr(ExcelExport.AddinGlobals.GetBaseName(list(j)), filterText, CompareMethod.Binary) > 0 Then
                        list.RemoveAt(j)
                    End If
                Next
            End If

            If KzmSuffixCheckBox.Checked Then
                filterText = KzmSuffixTextBox.Text
                filterText = filterText.Replace(ResourceStrings.StringTable.GetString(56154), ResourceStrings.StringTable.GetString(12048))
                filterText = LCase(filterText)
                ' Entries are split on commas and not trimmed, so " csv" will not equal "csv". For
                ' example, "XLS,csv" becomes {"xls","csv"}.
                includeArr = filterText.Split(","c)
                If filterText = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(594582), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    KzmSuffixTextBox.Focus()
                    Exit Sub
                End If
                For k = list.Count - 1 To 0 Step -1
                    fileKey = LCase(ExcelExport.AddinGlobals.GetExtension(list(k), False))
                    ' Both sides are lowercased, so this is a case-insensitive exact match on a
                    ' whole entry, not a substring test.
                    If Not includeArr.Contains(fileKey) Then
                        list.RemoveAt(k)
                    End If
                Next
            End If

            If EnableOptionCheck.Checked Then
                filterText = InputTextBox3.Text
                filterText = filterText.Replace(ResourceStrings.StringTable.GetString(56154), ResourceStrings.StringTable.GetString(12048))
                filterText = LCase(filterText)
                excludeArr = filterText.Split(","c)
                If filterText = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(594610), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    InputTextBox3.Focus()
                    Exit Sub
                End If
                For m = list.Count - 1 To 0 Step -1
                    fileKey = LCase(ExcelExport.AddinGlobals.GetExtension(list(m), False))
                    ' Uses the same matching as the keep list, but drops the matches instead of
                    ' keeping them.
                    If excludeArr.Contains(fileKey) Then
                        list.RemoveAt(m)
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Returns False as soon as any character of str appears in the resource string; an empty
        ''' str returns True. Mid is 1-based.
        ''' </summary>
        Private Function ValidateInput(ByVal str As String) As Boolean
            Dim result As Boolean
            Dim myint, i As Integer
            result = True
            myint = Len(str)
            For i = 1 To myint
                If InStr(ResourceStrings.StringTable.GetString(593662), Mid(str, i, 1), CompareMethod.Binary) > 0 Then
                    result = False
                    Exit For
                End If
            Next i
            Return result
        End Function

        Private Sub UpdateKzmControls(sender As Object, e As EventArgs)
            ' Empty text clears both options. Otherwise at least one stays checked, and ChangeKZM
            ' is the default when neither is.
            If KzmTextBox.Text = "" Then
                ChangeKZM.Checked = False
                CheckBox1.Checked = False
            Else
                ' The empty branches keep whichever option the user already picked.
                If ChangeKZM.Checked Then
                ElseIf CheckBox1.Checked Then
                Else
                    ChangeKZM.Checked = True
                End If
            End If
        End Sub

        Private Sub UpdateSenderState(sender As Object, e As EventArgs)
            ' Reads a property of sender by name at run time, so sender must expose that property.
            If CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get) = "" Then
                ThirdOptionCheckBox.Checked = True
            Else
                ThirdOptionCheckBox.Checked = False
            End If
        End Sub

        Private Sub UpdateKzmTextState(sender As Object, e As EventArgs)
            If CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get) = "" Then
                ExtraOptionCheckBox.Checked = True
            Else
                ExtraOptionCheckBox.Checked = False
            End If
        End Sub

        Private Sub UpdateCkzmStateFromSender(sender As Object, e As EventArgs)
            If CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get) = "" Then
                KzmSuffixCheckBox.Checked = True
            Else
                KzmSuffixCheckBox.Checked = False
            End If
        End Sub

        Private Sub UpdateEnableOptionFromSender(sender As Object, e As EventArgs)
            If CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get) = "" Then
                EnableOptionCheck.Checked = True
            Else
                EnableOptionCheck.Checked = False
            End If
        End Sub

        Private Sub OnPlaceholderEvent1(sender As Object, e As EventArgs)
        End Sub

        Private Sub OnPlaceholderEvent2(sender As Object, e As EventArgs)
        End Sub

        Private Sub UpdateOptionStates(sender As Object, e As EventArgs)
            ' Same rule as UpdateKzmControls, applied to the Check2/CheckBox2 pair.
            If ExtensionTextBox.Text = "" Then
                Check2.Checked = False
                CheckBox2.Checked = False
            Else
                If Check2.Checked Then
                ElseIf CheckBox2.Checked Then
                Else
                    Check2.Checked = True
                End If
            End If
        End Sub

        Private Sub OnChangeKzmCheckedChanged(sender As Object, e As EventArgs)
            ' Keeps the pair exclusive. Unchecking the other box raises its handler, but that
            ' handler acts only when its box is checked, so the two never call each other in a
            ' loop.
            If ChangeKZM.Checked Then
                CheckBox1.Checked = False
            End If
        End Sub

        Private Sub UpdateChangeKzmEnabled(sender As Object, e As EventArgs)
            If CheckBox1.Checked Then
                ChangeKZM.Checked = False
            End If
        End Sub

        Private Sub OnExtensionEnabledChanged(sender As Object, e As EventArgs)
            If Check2.Checked Then
                CheckBox2.Checked = False
            End If
        End Sub

        Private Sub OnSecondOptionChanged(sender As Object, e As EventArgs)
            If CheckBox2.Checked Then
                Check2.Checked = False
            End If
        End Sub

        Private Sub OnFormShownCenter(sender As Object, e As EventArgs)
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub OnFormLoadedInit(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.InitializeForm(Me)
        End Sub
    End Class
End Namespace
