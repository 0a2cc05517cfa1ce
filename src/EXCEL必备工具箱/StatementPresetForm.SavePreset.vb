Namespace EXCEL必备工具箱
    Partial Public Class StatementPresetForm
        Inherits Form

        Private Sub SaveEntryButton_Click(sender As Object, e As EventArgs) Handles Button1.Click
            Try
                Dim key As String = ""

                ' The name is trimmed, so a name of only spaces is rejected and "a " and "a" count
                ' as the same name.
                If Trim(ComYH.Text) = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(117010), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                key = Trim(ComYH.Text)

                ' The overwrite prompt comes before any field checks, so a confirmed replace can
                ' still be stopped by a later blank or repeated entry, and then nothing is stored.
                If _dataStore.DIC.Keys.Contains(key) Then
                    If MsgBox(ResourceStrings.StringTable.GetString(117032) & key & ResourceStrings.StringTable.GetString(117054), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                Dim comboTexts As New List(Of String)
                Dim boxTexts As New List(Of String)

                ' List texts are compared untrimmed, so text made only of spaces passes here and
                ' is stored as typed. Text box values are trimmed before both the check and
                ' storage.
                If RQcom.Text = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(117072), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                comboTexts.Add(RQcom.Text)

                If ZYcom.Text = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(117096), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ' Repeats are found by exact, case-sensitive match. List texts and box texts are
                ' kept in separate lists, so a list text may equal a box text.
                If comboTexts.Contains(ZYcom.Text) Then
                    MsgBox(ResourceStrings.StringTable.GetString(117120), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                comboTexts.Add(ZYcom.Text)

                ' Entries on a hidden panel are neither checked nor counted as repeats.
                If SZpanel.Visible Then
                    If SZcom.Text = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(117152), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    If comboTexts.Contains(SZcom.Text) Then
                        MsgBox(ResourceStrings.StringTable.GetString(117180), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    comboTexts.Add(SZcom.Text)
                End If

                If SRcom.Text = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(117216), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If comboTexts.Contains(SRcom.Text) Then
                    MsgBox(ResourceStrings.StringTable.GetString(117244), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                comboTexts.Add(SRcom.Text)

                If ZCpanel.Visible Then
                    If ZCcom.Text = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(117280), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    If comboTexts.Contains(ZCcom.Text) Then
                        MsgBox(ResourceStrings.StringTable.GetString(117308), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    comboTexts.Add(ZCcom.Text)
                End If

                If RQbt.Text.Trim = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(117344), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                boxTexts.Add(RQbt.Text.Trim)

                If ZYbt.Text.Trim = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(117366), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If boxTexts.Contains(ZYbt.Text.Trim) Then
                    MsgBox(ResourceStrings.StringTable.GetString(117388), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                boxTexts.Add(ZYbt.Text.Trim)

                If SZpanel.Visible Then
                    If SZbt.Text.Trim = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(117418), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    If boxTexts.Contains(SZbt.Text.Trim) Then
                        MsgBox(ResourceStrings.StringTable.GetString(117444), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    boxTexts.Add(SZbt.Text.Trim)
                End If

                If SRbt.Text.Trim = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(117478), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If boxTexts.Contains(SRbt.Text.Trim) Then
                    MsgBox(ResourceStrings.StringTable.GetString(117504), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                boxTexts.Add(SRbt.Text.Trim)

                If ZCpanel.Visible Then
                    If ZCbt.Text.Trim = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(117538), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    If boxTexts.Contains(ZCbt.Text.Trim) Then
                        MsgBox(ResourceStrings.StringTable.GetString(117504), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    boxTexts.Add(ZCbt.Text.Trim)
                End If

                Dim entry As String
                ' Fields keep fixed positions: count, then pairs joined by 117572 and separated by
                ' 117564, with the grade index after the second pair. A hidden panel still writes
                ' its separators around empty text, so later fields never shift. SelectedIndex is
                ' -1 when no grade is chosen.
                entry = CStr(CStr(nBT.Value) & ResourceStrings.StringTable.GetString(117564) &
                    RQcom.Text & ResourceStrings.StringTable.GetString(117572) &
                    Trim(RQbt.Text) & ResourceStrings.StringTable.GetString(117564) &
                    ZYcom.Text & ResourceStrings.StringTable.GetString(117572) &
                    Trim(ZYbt.Text) & ResourceStrings.StringTable.GetString(117564) &
                    CStr(GradeCombo.SelectedIndex) & ResourceStrings.StringTable.GetString(117564) &
                    IIf(SZpanel.Visible, SZcom.Text, "") & ResourceStrings.StringTable.GetString(117572) &
                    IIf(SZpanel.Visible, Trim(SZbt.Text), "") & ResourceStrings.StringTable.GetString(117564) &
                    SRcom.Text & ResourceStrings.StringTable.GetString(117572) &
                    Trim(SRbt.Text) & ResourceStrings.StringTable.GetString(117564) &
                    IIf(ZCpanel.Visible, ZCcom.Text, "") & ResourceStrings.StringTable.GetString(117572) &
                    IIf(ZCpanel.Visible, Trim(ZCbt.Text), ""))

                ' Assigning through the indexer adds a new name or replaces the record of an
                ' existing one.
                _dataStore.DIC(key) = entry

                ' Both name lists are checked, so replacing an existing name never adds it twice.
                If Not _dataStore.ComYH.Items.Contains(key) Then
                    _dataStore.ComYH.Items.Add(key)
                End If

                If Not ComYH.Items.Contains(key) Then
                    ComYH.Items.Add(key)
                End If

                ' Stored data is written only after every check has passed. If this call throws,
                ' the in-memory record and list names stay changed.
                SaveAllEntries()
            Catch ex As Exception
                AppContext.ErrorReporter.ReportError()
            End Try
        End Sub

    End Class
End Namespace
