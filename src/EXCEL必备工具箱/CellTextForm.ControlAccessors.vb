Namespace EXCEL必备工具箱
    ' The controls the layout creates and no piece declares, the accessors the code uses
    ' for its own controls, and the helpers it calls.
    Partial Public Class CellTextForm

        Friend WithEvents chkSSWR As CheckBox
        Friend WithEvents ChkKJ As CheckBox
        Friend WithEvents RadioButton7 As RadioButton
        Friend WithEvents RadioButton6 As RadioButton
        Friend WithEvents chkHLGS As CheckBox
        Friend WithEvents JG As Label
        Friend WithEvents TabPage1 As TabPage
        Friend WithEvents TabPage2 As TabPage
        Friend WithEvents WB_XSW As NumericUpDown
        Friend WithEvents GroupBox4 As GroupBox
        Friend WithEvents WB_JG As Label
        Friend WithEvents WB_TextBox1 As TextBox
        Friend WithEvents GroupBox7 As GroupBox
        Friend WithEvents WB_WZ2 As RadioButton
        Friend WithEvents WB_WZ1 As RadioButton
        Private Shared Function GetTitleLabel(f As CellTextForm) As Label
            Return f.Label2
        End Function
        Private Shared Function GetSheetCombo(f As CellTextForm) As ComboBox
            Return f.Combo1
        End Function
        Private Shared Function GetRadioButton6(f As CellTextForm) As RadioButton
            Return f.RadioButton6
        End Function
        Private Shared Function GetRadioButton7(f As CellTextForm) As RadioButton
            Return f.RadioButton7
        End Function
        ' Frame1's output kinds: the value option and the default (general) one.
        Private Shared Function GetValueRadio(f As CellTextForm) As RadioButton
            Return f.FormatRadio1
        End Function
        Private Shared Function GetGeneralRadio(f As CellTextForm) As RadioButton
            Return f.FormatRadio2
        End Function
        Private Shared Function GetJG(f As CellTextForm) As Label
            Return f.JG
        End Function
        ' Tab 2's scope option beside WB_WZ1.
        Private Shared Function GetWorkbookRadio2(f As CellTextForm) As RadioButton
            Return f.WB_WZ2
        End Function

        Private Shared Function GetWorkbookCount(wbs As Microsoft.Office.Interop.Excel.Workbooks) As Integer
            Return wbs.Count
        End Function
        Private Shared Function IsSheetProtected(ws As Microsoft.Office.Interop.Excel.Worksheet) As Boolean
            Return ws.ProtectContents
        End Function
    End Class
End Namespace
