Namespace EXCEL必备工具箱
    ' The controls the layout creates and no piece declares, the accessors the code uses
    ' for its own controls and for DuplicateValuesForm's, and the helpers it calls.
    Partial Public Class CustomSortForm

        Friend WithEvents CG_tQY As TextBox
        Friend WithEvents CG_Button4 As Button
        Friend WithEvents CG_CheckBox2 As CheckBox
        Friend WithEvents CG_CQB As CheckBox
        Friend WithEvents CG_cSW As CheckBox
        Friend WithEvents CG_ComboBox1 As ComboBox
        Friend WithEvents CG_Tseries1 As TextBox
        Friend WithEvents CG_bQY1 As Button
        Friend WithEvents CG_RadioButton2 As RadioButton
        Friend WithEvents CG_RadioButton1 As RadioButton
        Friend WithEvents CG_Button1 As Button
        Friend WithEvents CG_Button2 As Button
        Friend WithEvents CG_Button3 As Button
        Friend WithEvents TabPage1 As TabPage
        Friend WithEvents TabPage2 As TabPage
        Friend WithEvents GroupBox4 As GroupBox
        Friend WithEvents SZ_tQY As TextBox
        Friend WithEvents SZ_Button4 As Button
        Friend WithEvents SZ_CheckBox2 As CheckBox
        Friend WithEvents SZ_Button3 As Button
        Friend WithEvents SZ_Button2 As Button
        Friend WithEvents SZ_CQB As CheckBox
        Friend WithEvents SZ_cSW As CheckBox
        Friend WithEvents SZ_ComboBox1 As ComboBox
        ' Custom-order tab (CG_): the second key's combo, hint label, pick button and series box,
        ' the descending option and the text option.
        Private Shared Function GetRowComboBox(f As CustomSortForm) As ComboBox
            Return f.CG_ComboBox2
        End Function
        Private Shared Function GetKeyHintLabel(f As CustomSortForm) As Label
            Return f.CG_ckeyLabel
        End Function
        Private Shared Function GetSecondValueBox(f As CustomSortForm) As Button
            Return f.CG_bQY2
        End Function
        Private Shared Function GetFirstSeriesBox(f As CustomSortForm) As TextBox
            Return f.CG_Tseries1
        End Function
        Private Shared Function GetSecondRadioButton(f As CustomSortForm) As RadioButton
            Return f.CG_RadioButton2
        End Function
        Private Shared Function GetWorkbookOptionCheckBox(f As CustomSortForm) As CheckBox
            Return f.CG_cSW
        End Function
        ' Ranked tab (SZ_): the key column combo and the whole-row option.
        Private Shared Function GetSheetComboBox(f As CustomSortForm) As ComboBox
            Return f.SZ_ComboBox1
        End Function
        Private Shared Function GetShowHeaderCheckBox(f As CustomSortForm) As CheckBox
            Return f.SZ_CheckBox2
        End Function
        ' DuplicateValuesForm, opened to show a repeated reference value: its clear option and its
        ' repeated-values list box.
        Private Shared Function GetSecondOption(f As DuplicateValuesForm) As RadioButton
            Return f.Option2
        End Function
        Private Shared Function GetSecondCheck(f As DuplicateValuesForm) As CheckBox
            Return f.Check2
        End Function

        ' "C" (a column combo's item less its suffix) is column 3.
        Private Shared Function GetTextLength(letters As String) As Integer
            Return Validation.ExcelHelper.GetColumnNumber(letters)
        End Function
        Private Shared Function IsBlankValue(v As Object) As Boolean
            Return Validation.ExcelHelper.IsBlankValue(v)
        End Function
        Private Shared Function GetWorkbookCount(wbs As Microsoft.Office.Interop.Excel.Workbooks) As Integer
            Return wbs.Count
        End Function
        Private Shared Function IsSheetProtected(ws As Microsoft.Office.Interop.Excel.Worksheet) As Boolean
            Return ws.ProtectContents
        End Function
    End Class
End Namespace
