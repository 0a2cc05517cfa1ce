Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class RoundingForm
    Inherits System.Windows.Forms.Form

    Dim perc As String

    ''' <summary>
    ''' Rounds num by the mode in perc and the target kind in _secondaryText. Any failure resets the
    ''' workbook state and returns 0, the default Decimal.
    ''' </summary>
    Private Function RoundToDigits(ByVal num As Decimal) As Decimal
        Try
            Dim N As Integer = 0
            Dim result As Decimal = New Decimal() '定义一个Decimal型变量接收结果值
            Dim DD As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
            '使用switch判断精度进行指定的数据计算处理
            If perc = CStr(LookupText(2222)) Then
                Select Case _secondaryText
                    Case ResourceStrings.StringTable.GetString(29512)
                        ' Halves round away from zero, so 2.5 at 0 places gives 3, not 2.
                        result = Math.Round(num, _decimalPlaces, MidpointRounding.AwayFromZero)

                    Case ResourceStrings.StringTable.GetString(29502)
                        '对传入的数据进行四舍五入处理，按照指定的精度结果
                        result = CDec(Math.Round(num / Math.Pow(10, _decimalPlaces), 0, MidpointRounding.AwayFromZero) * Math.Pow(10, _decimalPlaces))

                    Case CStr(LookupText(29466))
                        ' N is the integer digit count minus the wanted significant digits. For
                        ' 12345.6 with 3 digits, N = 5 - 3 = 2, so the result is 12300. A negative
                        ' N is clamped to 0, so short numbers round to whole units.
                        N = Len(CStr(Math.Truncate(Math.Abs(num)))) - _decimalPlaces
                        If N < 0 Then
                            N = 0
                        End If
                        result = CDec(Math.Round(num / Math.Pow(10, N), 0, MidpointRounding.AwayFromZero) * Math.Pow(10, N))

                End Select
            Else
                Select Case _secondaryText
                    Case ResourceStrings.StringTable.GetString(29512)
                        Select Case perc
                            Case ResourceStrings.StringTable.GetString(2072)
                                ' The worksheet ROUND rounds halves away from zero.
                                result = CDec(DD.WorksheetFunction.Round(num, _decimalPlaces))

                            Case ResourceStrings.StringTable.GetString(39422)
                                result = CDec(DD.WorksheetFunction.RoundUp(num, _decimalPlaces))

                            Case ResourceStrings.StringTable.GetString(2244)
                                ' Floor goes toward negative infinity, so -1.25 at 1 place gives
                                ' -1.3.
                                result = CDec(Math.Floor(num * CDec(Math.Pow(10, _decimalPlaces))) / CDec(Math.Pow(10, _decimalPlaces)))

                            Case ResourceStrings.StringTable.GetString(2262)
                                ' For example, 2.1 gives 3 and 2.05 gives 2.
                                result = CDec(Math.Truncate(num + 0.9))

                        End Select

                    Case ResourceStrings.StringTable.GetString(29502)
                        Select Case perc
                            Case ResourceStrings.StringTable.GetString(2072)
                                ' A negative digit count makes ROUND work left of the decimal
                                ' point.
                                result = CDec(DD.WorksheetFunction.Round(num, -_decimalPlaces))

                            Case ResourceStrings.StringTable.GetString(39422)
                                result = CDec(DD.WorksheetFunction.RoundUp(num, -_decimalPlaces))

                            Case ResourceStrings.StringTable.GetString(2244)
                                result = CDec(Math.Floor(num / Math.Pow(10, _decimalPlaces)) * Math.Pow(10, _decimalPlaces))

                        End Select

                    Case ResourceStrings.StringTable.GetString(29466)
                        Select Case perc
                            Case ResourceStrings.StringTable.GetString(2072)
                                ' N is capped at 0, so no decimals are kept. For 12345 with 3
                                ' digits, N = -2, giving 12300.
                                N = _decimalPlaces - Len(CStr(Math.Truncate(Math.Abs(num))))
                                If N > 0 Then
                                    N = 0
                                End If
                                result = CDec(DD.WorksheetFunction.Round(num, N))

                            Case CStr(LookupText(39422))
                                N = _decimalPlaces - Len(CStr(Math.Truncate(Math.Abs(num))))
                                If N > 0 Then
                                    N = 0
                                End If
                                result = CDec(DD.WorksheetFunction.RoundUp(num, N))

                            Case ResourceStrings.StringTable.GetString(2244)
                                N = Len(CStr(Math.Truncate(Math.Abs(num)))) - _decimalPlaces
                                If N < 0 Then
                                    N = 0
                                End If
                                result = CDec(Math.Floor(num / Math.Pow(10, N)) * Math.Pow(10, N))

                        End Select

                End Select
            End If

            DD = Nothing
            Return result

        Catch ex As Exception
            ResetWorkbookState()
        End Try
        Return Nothing
    End Function


    Private Sub OnHelpButtonClick(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' While _isInitialized is True, these handlers neither save nor apply settings.
        If _isInitialized Then
            Return
        End If
        OptionRadioOne.Enabled = True
        WriteRangeText(ResourceStrings.StringTable.GetString(127260), CStr(NumericInput1.Value))
        参数()
    End Sub


    Private Sub OnOptionOneChanged(sender As Object, e As EventArgs)
        If _isInitialized Then
            Return
        End If
        GetWorkbookRadioB(Me).Enabled = True
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(127280), CStr(NumericInput2.Value))
        参数()
    End Sub


    Private Sub OnOptionThreeChanged(sender As Object, e As EventArgs)
        If _isInitialized Then
            Return
        End If
        OptionRadioThree.Enabled = True
        WriteRangeText(LookupText(127300), CStr(NumericInput3.Value))
        参数()
    End Sub


End Class
End Namespace
