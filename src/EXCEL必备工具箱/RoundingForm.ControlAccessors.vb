Namespace EXCEL必备工具箱
Partial Class RoundingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each accessor takes Object so callers can hold the form untyped. DirectCast throws
    ''' InvalidCastException for any other type, and a Nothing target fails with
    ''' NullReferenceException on the member access.
    ''' </summary>
    Friend Shared Function GetTitleLabel5(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label5
    End Function

    Friend Shared Function GetRadioButton7(target As Object) As Object
        Return DirectCast(target, RoundingForm).RadioButton7
    End Function

    Friend Shared Function GetRadioButton6(target As Object) As Object
        Return DirectCast(target, RoundingForm).RadioButton6
    End Function

    Friend Shared Function GetTabPage2(target As Object) As Object
        Return DirectCast(target, RoundingForm).TabPage2
    End Function

    Friend Shared Function GetCgQwf(target As Object) As Object
        Return DirectCast(target, RoundingForm).ConfirmCheckBox
    End Function

    Friend Shared Function GetTabPage1(target As Object) As Object
        Return DirectCast(target, RoundingForm).TabPage1
    End Function

    Friend Shared Function GetTitleLabel9(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label9
    End Function

    Friend Shared Function GetTsExit(target As Object) As Object
        Return DirectCast(target, RoundingForm).TS_EXIT
    End Function

    Friend Shared Function GetSettingsGroup6(target As Object) As Object
        Return DirectCast(target, RoundingForm).GroupBox6
    End Function

    Friend Shared Function GetTitleLabel11(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label11
    End Function

    Friend Shared Function GetTitleLabel18(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label18
    End Function

    Friend Shared Function GetTsJs(target As Object) As Object
        Return DirectCast(target, RoundingForm).SourceTextBox
    End Function

    Friend Shared Function GetTitleLabel10(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label10
    End Function

    Friend Shared Function GetSettingsGroup5(target As Object) As Object
        Return DirectCast(target, RoundingForm).GroupBox5
    End Function

    Friend Shared Function GetTsFs1(target As Object) As Object
        Return DirectCast(target, RoundingForm).ToolbarModeOneRadio
    End Function

    Friend Shared Function GetTsFs2(target As Object) As Object
        Return DirectCast(target, RoundingForm).ToolbarModeTwoRadio
    End Function

    Friend Shared Function GetTsHelp(target As Object) As Object
        Return DirectCast(target, RoundingForm).TS_HELP
    End Function

    Friend Shared Function GetTsJg2(target As Object) As Object
        Return DirectCast(target, RoundingForm).ResultLabelTwo
    End Function

    Friend Shared Function GetTsText1(target As Object) As Object
        Return DirectCast(target, RoundingForm).TS_text1
    End Function

    Friend Shared Function GetStatusLabel12(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label12
    End Function

    Friend Shared Function GetStatusLabel13(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label13
    End Function

    Friend Shared Function GetStatusLabel14(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label14
    End Function

    Friend Shared Function GetTsJg1(target As Object) As Object
        Return DirectCast(target, RoundingForm).ResultLabelOne
    End Function

    Friend Shared Function GetTsText2(target As Object) As Object
        Return DirectCast(target, RoundingForm).TS_text2
    End Function

    Friend Shared Function GetStatusLabel15(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label15
    End Function

    Friend Shared Function GetStatusLabel16(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label16
    End Function

    Friend Shared Function GetTsQd(target As Object) As Object
        Return DirectCast(target, RoundingForm).QuickRunButton
    End Function

    Friend Shared Function GetStatusLabel17(target As Object) As Object
        Return DirectCast(target, RoundingForm).Label17
    End Function

    Friend Shared Function GetTsXx2(target As Object) As Object
        Return DirectCast(target, RoundingForm).ToolbarXxTwoRadio
    End Function

    Friend Shared Function GetTsXx1(target As Object) As Object
        Return DirectCast(target, RoundingForm).ToolbarXxOneRadio
    End Function

    ''' <summary>
    ''' DirectCast does no conversion, so key and value must already be String or Nothing. Passing a
    ''' number throws InvalidCastException instead of saving its text.
    ''' </summary>
    Friend Shared Sub WriteRangeText(key As Object, value As Object)
        Global.ExcelExport.AddinGlobals.SaveSetting(DirectCast(key, String), DirectCast(value, String))
    End Sub

    ''' <summary>
    ''' The key follows the same String-only rule as WriteRangeText. The result comes back as
    ''' Object, so callers must cast it themselves.
    ''' </summary>
    Friend Shared Function ReadRangeText(key As Object) As Object
        Return Global.ExcelExport.AddinGlobals.ReadSetting(DirectCast(key, String))
    End Function

    ''' <summary>
    ''' The argument must be an Excel Interop Workbooks collection. Count is read from the live COM
    ''' object on each call, so it reflects the workbooks open at that moment and is zero when none
    ''' are.
    ''' </summary>
    Friend Shared Function GetWorkbookCount(workbooks As Object) As Integer
        Return DirectCast(workbooks, Microsoft.Office.Interop.Excel.Workbooks).Count
    End Function

    ''' <summary>
    ''' It takes no form or workbook argument, so it can be called without a form instance.
    ''' </summary>
    Friend Shared Sub ResetWorkbookState()
        Global.ExcelExport.AddinGlobals.ReportError()
    End Sub

    ''' <summary>
    ''' The value is passed through unchanged as Object, so any casting or Nothing handling is left
    ''' to the helper.
    ''' </summary>
    Friend Shared Function IsValidValue(value As Object) As Boolean
        Return Global.Validation.ExcelHelper.IsErrorCellValue(value)
    End Function
End Class
End Namespace
