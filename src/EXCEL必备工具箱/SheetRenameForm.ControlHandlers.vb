Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class SheetRenameForm
        Inherits System.Windows.Forms.Form

        Private Sub OnFormLoadClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Global.MethodCaller.Bind(Me, Global.MethodCaller.Close)
        End Sub

        Private Sub OnCloseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ProcessItem(Me)
        End Sub

        Private Sub OnExportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' The selected tab index is saved as text only while _isInitialized is False.
            If Not _isInitialized Then
                ProcessPair(ResourceStrings.StringTable.GetString(603748), CStr(TabControl1.SelectedIndex))
            End If
        End Sub

        Private Sub OnRadioOptionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If RadioFold.Checked Then
                SecondaryCheck.Enabled = True
            Else
                SecondaryCheck.Enabled = False
            End If
            ' Option3 is only available in RadioOnly mode.
            If Not RadioOnly.Checked Then
                StatusLabel.Text = ResourceStrings.StringTable.GetString(605606)
                Option3.Enabled = False
                ' A disabled Option3 must not stay selected, so the check moves to the option from
                ' ReadOption1.
                If Option3.Checked Then
                    ReadOption1(Me).Checked = True
                End If
            Else
                StatusLabel.Text = ""
                Option3.Enabled = True
            End If
        End Sub

        Private Sub OnRefreshClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Try
                If FirstOptionRadio.Checked Then
                    Label8.Text = ResourceStrings.StringTable.GetString(602554)
                End If
                If SecondOptionRadio.Checked Then
                    Label8.Text = ResourceStrings.StringTable.GetString(605662)
                End If
                ' The hint is cleared first so an old message does not stay when the mode changes.
                StatusLabel.Text = ""
                If Not RadioOnly.Checked Then
                    If SecondOptionRadio.Checked Then
                        StatusLabel.Text = ResourceStrings.StringTable.GetString(605606)
                    End If
                End If
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnFileNameChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If NameTextBox.Text <> "" Then
                Achk.Checked = True
            End If
        End Sub

        Private Sub OnOption4Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' While _isInitialized is True, these handlers leave the option checks unchanged.
            If _isInitialized Then Return
            Option4.Checked = True
        End Sub

        Private Sub OnOption5Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If _isInitialized Then Return
            Option5.Checked = True
        End Sub

        Private Sub OnSheetTextValidated(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If _isInitialized Then Return
            ' Empty sheet text does not select Option5.
            If SHtext.Text = "" Then Return
            Option5.Checked = True
        End Sub

        Private Sub OnOption6Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If _isInitialized Then Return
            Option6.Checked = True
        End Sub

        Private Sub OnSelectRangeClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim selectedRange As Excel.Range
            Dim selection As Object
            Try
                Me.Hide()
                ' Type 8 makes Excel's InputBox return a Range reference. The form is hidden first
                ' so the user can click on the sheet.
                selection = ExcelExport.AddinGlobals.ExcelApp.InputBox(ResourceStrings.StringTable.GetString(594296), ResourceStrings.StringTable.GetString(380), InputTextBox.Text, , , , , 8)
                If selection.ToString() = ResourceStrings.StringTable.GetString(8906) Then
                    selectedRange = CType(selection, Excel.Range)
                    If selectedRange IsNot Nothing Then
                        ' Only the first area of a multi-area selection is used.
                        selectedRange = selectedRange.Areas(1)
                        ' At least two columns are required. Every early exit re-shows the form,
                        ' because it was hidden above.
                        If ReadRangeCount(selectedRange.Columns) < 2 Then
                            MsgBox(ResourceStrings.StringTable.GetString(259952), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Me.Show()
                            Exit Sub
                        End If
                        ' Selections of more than 100000 rows are rejected.
                        If selectedRange.Rows.Count > 100000 Then
                            MsgBox(ResourceStrings.StringTable.GetString(605830), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Me.Show()
                            Exit Sub
                        End If
                        _worksheet = CType(selectedRange.Parent, Excel.Worksheet)
                        ' The address is relative A1 style with no dollar signs, for example
                        ' "B2:D20".
                        DataTextBox.Text = selectedRange.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        Me.Show()
                    End If
                    Me.Show()
                Else
                    Me.Show()
                End If
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
