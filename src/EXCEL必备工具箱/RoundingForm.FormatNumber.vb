Namespace EXCEL必备工具箱
    Partial Public Class RoundingForm
        Inherits Form

        Private _scopeText As String

        ''' <summary>
        ''' Copies the dialog's choices into the fields FormatNumber reads. If more than one option
        ''' in a group is checked, the last test below wins.
        ''' </summary>
        Private Sub 参数()
            Dim text As String = Nothing
            ' These switches must run before the reads below, so the stored settings reflect the
            ' adjusted choice rather than the one the user clicked.
            If GetSheetRadio4(Me).Checked Then
                If GetWorkbookRadioA(Me).Checked Then
                    GetSpareControl1(Me).Value = Decimal.Zero
                End If
                If RadioWidth2.Checked Then
                    RadioSpace1.Checked = True
                End If
                If OptionRadioThree.Checked Then
                    RadioSpace1.Checked = True
                End If
            End If
            If OptionRadioOne.Checked Then
                _secondaryText = StringResources.StringResources.GetString(29512)
            End If
            If RadioWidth2.Checked Then
                _secondaryText = StringResources.StringResources.GetString(29502)
            End If
            If GetWorkbookRadioC(Me).Checked Then
                _secondaryText = CStr(LookupText(29466))
            End If
            If OptionRadioOne.Checked Then
                _decimalPlaces = CInt(NumericInput1.Value)
            End If
            If RadioWidth2.Checked Then
                _decimalPlaces = CInt(NumericInput2.Value)
            End If
            If OptionRadioThree.Checked Then
                _decimalPlaces = CInt(NumericInput3.Value)
            End If
            If GetSheetRadio1(Me).Checked Then
                _scopeText = StringResources.StringResources.GetString(2072)
            End If
            If GetSheetRadio2(Me).Checked Then
                _scopeText = CStr(LookupText(2244))
            End If
            If GetSheetRadio3(Me).Checked Then
                _scopeText = StringResources.StringResources.GetString(2222)
            End If
            If ModeFourRadio.Checked Then
                _scopeText = CStr(LookupText(2262))
            End If
            If GetSheetRadio5(Me).Checked Then
                _scopeText = CStr(LookupText(39422))
            End If
            text = TextBox1.Text
            text = Replace(text, CStr(LookupText(56154)), StringResources.StringResources.GetString(16858))
            If IsNumeric(text) Then
                GetHintLabel1(Me).Text = FormatNumber(CDec(text))
            Else
                GuideLabel1.Text = ""
            End If
            text = GetTextBox2(Me).Text
            text = Replace(text, StringResources.StringResources.GetString(56154), CStr(LookupText(16858)))
            If IsNumeric(text) Then
                GetHintLabel2(Me).Text = FormatNumber(CDec(text))
            Else
                GuideLabel2.Text = ""
            End If
        End Sub

        Private Sub OnApplyClick(sender As Object, e As EventArgs)
            参数()
        End Sub

        ''' <summary>
        ''' Returns an empty string if rounding or formatting fails. The error is reported, not
        ''' rethrown.
        ''' </summary>
        Private Function FormatNumber(ByVal value As Decimal) As String
            Dim result As String
            Dim zeros As String
            Dim rounded As Decimal
            rounded = Decimal.Zero
            result = ""
            Try
                rounded = RoundToDigits(value)
                If ConfirmCheckBox.Checked Then
                    zeros = ""
                    ' This matches only when 参数 has stored the OptionRadioOne text, so padding
                    ' depends on 参数 having run first. With 3 decimal places, "000" is appended to
                    ' the format prefix.
                    If _secondaryText = StringResources.StringResources.GetString(29512) AndAlso _decimalPlaces > 0 Then
                        zeros = New String("0"c, _decimalPlaces)
                        result = Format(rounded, CStr(LookupText(127658)) & zeros)
                    Else
                        result = Format(rounded, CStr(LookupText(86008)))
                    End If
                Else
                    ' Without the checkbox, the rounded value is shown in the current culture's
                    ' default text, with no padding.
                    result = CStr(rounded)
                End If
            Catch ex As Exception
                AppContext.AddinGlobals.ReportError()
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Does nothing once _isInitialized is set.
        ''' </summary>
        Private Sub OnImportClick(sender As Object, e As EventArgs)
            If _isInitialized Then
                Return
            End If
            Try
                ' Late-bound reads let any sender that exposes these properties share this
                ' handler. The second property decides which label is updated.
                Dim text As String = CStr(CallByName(sender, CStr(LookupText(10214)), CallType.Get))
                text = Replace(text, CStr(LookupText(56154)), CStr(LookupText(16858)))
                If CallByName(sender, StringResources.StringResources.GetString(43576), CallType.Get) = LookupText(2202) Then
                    If IsNumeric(text) Then
                        GuideLabel1.Text = FormatNumber(CDec(text))
                    Else
                        GuideLabel1.Text = ""
                    End If
                End If
                If CallByName(sender, StringResources.StringResources.GetString(43576), CallType.Get) = LookupText(9802) Then
                    ' IsNumeric can accept a value beyond the Decimal range, and CDec then throws.
                    ' The empty Catch leaves the label as it was.
                    If IsNumeric(text) Then
                        GuideLabel2.Text = FormatNumber(CDec(text))
                    Else
                        GuideLabel2.Text = ""
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnFormShown(sender As Object, e As EventArgs)
            If _isInitialized Then
                Return
            End If
            OptionRadioOne.Checked = True
            ' With zero places, FormatNumber adds no padding zeros.
            NumericInput1.Value = Decimal.Zero
            ModeFourRadio.Checked = True
        End Sub

        Private Sub OnHelpClick(sender As Object, e As EventArgs)
            Me.Close()
        End Sub

        Private Sub OnCloseClick(sender As Object, e As EventArgs)
            AppContext.AddinGlobals.CloseForm(Me)
        End Sub
    End Class
End Namespace
