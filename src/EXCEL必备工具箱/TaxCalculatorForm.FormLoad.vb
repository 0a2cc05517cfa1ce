Namespace EXCEL必备工具箱
Partial Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' Only runs until the form counts as loaded, so later calls leave the layout and result as
        ' they are.
        If _isLoaded Then
            Return
        End If
        ' If neither option is checked, no fields change state, but the result is still
        ' recalculated below.
        If NOption1.Checked Then
            NLabel1.Text = ResourceStrings.StringTable.GetString(396008)
            NLabel6.Text = ResourceStrings.StringTable.GetString(685672)
            NLabel4.Enabled = True
            NText3.Enabled = True
            NLabel5.Enabled = True
            NText4.Enabled = True
            NLabel49.Enabled = True
            GetResultBox(Me).Enabled = True
            NLabel7.Enabled = True
            NText7.Enabled = True
            ' Narrow width leaves room for the fields enabled above.
            NText2.Width = 100
        End If
        If GetNoteOption3(Me).Checked Then
            NLabel1.Text = ResourceStrings.StringTable.GetString(692332)
            NLabel6.Text = ResourceStrings.StringTable.GetString(692362)
            GetNoteLabel4(Me).Enabled = False
            NText3.Enabled = False
            NLabel5.Enabled = False
            NText4.Enabled = False
            GetNoteLabel49(Me).Enabled = False
            GetResultBox(Me).Enabled = False
            NLabel7.Enabled = False
            NText7.Enabled = False
            ' With the other inputs disabled, this field widens to 200.
            NText2.Width = 200
        End If
        ' Recalculate after the layout switch so the result matches the new mode.
        OnComputeClick(sender, e)
    End Sub

    Private Sub OnHelpClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub OnSubmitClick(sender As Object, e As EventArgs)
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim form As New HelpForm()
            NameTextSetter.Bind(form, CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get), NameTextSetter.Text)
            form.Show()
            Me.Close()
        Else
            Me.Close()
            Dim toolForm As New IncomeTaxForm()
            toolForm.Show()
        End If
    End Sub

    Private Sub ApplyActiveCellValue(sender As Object, e As EventArgs)
        Try
            ' With no workbook open there is no active cell, so return quietly.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Return
            End If
            ' Non-numeric cells leave the amount and result unchanged.
            If IsNumeric(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value) Then
                GetStatusJe(Me).Text = CStr(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value)
                OnCalculateClick(sender, e)
            End If
        Catch ex As Exception
            ' Excel interop errors are shown to the user rather than thrown into Excel.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs)
        If GetQuickRadio1(Me).Checked Then
            QNlabel1.Text = ResourceStrings.StringTable.GetString(687646)
            GetQuickLabel2(Me).Text = ResourceStrings.StringTable.GetString(685672)
        Else
            QNlabel1.Text = ResourceStrings.StringTable.GetString(696466)
            GetQuickLabel2(Me).Text = ResourceStrings.StringTable.GetString(696486)
        End If
    End Sub
End Class
End Namespace
