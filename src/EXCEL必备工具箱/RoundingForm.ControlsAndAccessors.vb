Namespace EXCEL必备工具箱
Partial Public Class RoundingForm

    Private ReadOnly Property N3 As NumericUpDown
        Get
            Return NumericInput3
        End Get
    End Property

    Private ReadOnly Property TS_FS2 As RadioButton
        Get
            Return ToolbarModeTwoRadio
        End Get
    End Property

    ''' <summary>
    ''' The scope chosen in 参数 (_scopeText) under the name the rounding loop reads it by.
    ''' </summary>
    Private ReadOnly Property _modeText As String
        Get
            Return _scopeText
        End Get
    End Property

    Private Shared Function IsExcludedValue(ByVal value As Object) As Boolean
        Return Validation.ExcelHelper.IsErrorValue(value)
    End Function

    Private Sub ResetInputs()
        ExcelExport.AddinGlobals.CloseForm(Me)
    End Sub

    Friend Shared Function GetSpareControl1(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).NumericInput1
    End Function

    Friend Shared Function GetSpareControl2(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).NumericInput2
    End Function

    Friend Shared Function GetSheetRadio1(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).RadioSpace1
    End Function

    Friend Shared Function GetSheetRadio2(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).SizeOption2
    End Function

    Friend Shared Function GetSheetRadio3(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).SizeOption3
    End Function

    Friend Shared Function GetSheetRadio4(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).ModeFourRadio
    End Function

    Friend Shared Function GetSheetRadio5(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).ModeFiveRadio
    End Function

    Friend Shared Function GetWorkbookRadioA(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).OptionRadioOne
    End Function

    Friend Shared Function GetWorkbookRadioB(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).RadioWidth2
    End Function

    Friend Shared Function GetWorkbookRadioC(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).OptionRadioThree
    End Function

    Friend Shared Function GetHintLabel1(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).GuideLabel1
    End Function

    Friend Shared Function GetHintLabel2(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).GuideLabel2
    End Function

    Friend Shared Function GetTextBox2(ByVal form As Object) As Object
        Return DirectCast(form, RoundingForm).TextBox2
    End Function

End Class
End Namespace
