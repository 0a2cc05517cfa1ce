Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls and accessors the other pieces use under names no piece declares, each
    ' standing for the plain member it reads; and the few helpers they call.
    Partial Public Class TextExtractForm

        Friend WithEvents Lbl_SL As Label
        Friend WithEvents R2_com As ComboBox
        Friend WithEvents LbCHlgs As CheckBox
        Friend WithEvents DC_CHlgs As CheckBox
        Friend WithEvents DC_TQ As RadioButton
        Friend WithEvents DC_QC As RadioButton
        Friend WithEvents DC_FG As RadioButton

        Private Const 提示标题 As String = "提示"

        Friend ReadOnly Property LB_Com21 As ComboBox
            Get
                Return ComboBox21
            End Get
        End Property
        Friend ReadOnly Property LB_Com31 As ComboBox
            Get
                Return ComboBox31
            End Get
        End Property
        Friend ReadOnly Property LB_Com32 As ComboBox
            Get
                Return ComboBox32
            End Get
        End Property
        Friend ReadOnly Property DZ_T1 As TextBox
            Get
                Return DelimiterText1
            End Get
        End Property
        Friend ReadOnly Property DZ_T5 As TextBox
            Get
                Return DelimiterText5
            End Get
        End Property
        Friend ReadOnly Property DZ_T6 As TextBox
            Get
                Return DelimiterText6
            End Get
        End Property
        Friend ReadOnly Property DZ_Com1 As ComboBox
            Get
                Return DelimiterCombo1
            End Get
        End Property

        Private Shared Function GetCgChkFgf(f As TextExtractForm) As CheckBox
            Return f.FgfCheck
        End Function
        Private Shared Function GetCgComFgf(f As TextExtractForm) As ComboBox
            Return f.FgfCombo
        End Function
        Private Shared Function GetCgJg3(f As TextExtractForm) As RadioButton
            Return f.Jg3Radio
        End Function
        Private Shared Function GetCgSzChkst(f As TextExtractForm) As CheckBox
            Return f.SzCheck
        End Function
        Private Shared Function GetCgDx2(f As TextExtractForm) As RadioButton
            Return f.DxRadio2
        End Function
        Private Shared Function GetCgDx4(f As TextExtractForm) As RadioButton
            Return f.DxRadio4
        End Function
        Private Shared Function GetCgDx7(f As TextExtractForm) As RadioButton
            Return f.DxRadio7
        End Function
        Private Shared Function GetCgFs1(f As TextExtractForm) As RadioButton
            Return f.FormatRadio1
        End Function
        Private Shared Function GetCgFs3(f As TextExtractForm) As RadioButton
            Return f.FormatRadio3
        End Function
        Private Shared Function GetCgCAllBlank(f As TextExtractForm) As CheckBox
            Return f.CG_cAllBlank
        End Function
        Private Shared Function GetChkCloseForm(f As TextExtractForm) As CheckBox
            Return f.chk_closeForm
        End Function
        Private Shared Function GetRadioOption5(f As TextExtractForm) As RadioButton
            Return f.Option5RadioButton
        End Function
        Private Shared Function GetR6(f As TextExtractForm) As RadioButton
            Return f.Option6RadioButton
        End Function
        Private Shared Function GetR7(f As TextExtractForm) As RadioButton
            Return f.Option7RadioButton
        End Function
        Private Shared Function GetR7chk(f As TextExtractForm) As CheckBox
            Return f.R7CheckBox
        End Function
        Private Shared Function GetR7combo(f As TextExtractForm) As ComboBox
            Return f.R7combo
        End Function
        Private Shared Function GetDcR3(f As TextExtractForm) As RadioButton
            Return f.DC_R3
        End Function
        Private Shared Function GetLbR1(f As TextExtractForm) As RadioButton
            Return f.LB_R1
        End Function
        Private Shared Function GetLbR2(f As TextExtractForm) As RadioButton
            Return f.RadioButton2
        End Function
        Private Shared Function GetLbR3(f As TextExtractForm) As RadioButton
            Return f.RadioButton3
        End Function
        Private Shared Function GetLbR1GroupBox1(f As TextExtractForm) As GroupBox
            Return f.LB_R1_GroupBox1
        End Function
        Private Shared Function GetLbR1Sx(f As TextExtractForm) As ComboBox
            Return f.LB_R1_SX
        End Function
        Private Shared Function GetLbCheck1(f As TextExtractForm) As CheckBox
            Return f.LB_check1
        End Function
        Private Shared Function GetLbCheck2(f As TextExtractForm) As CheckBox
            Return f.LB_check2
        End Function
        Private Shared Function GetLbCheck3(f As TextExtractForm) As CheckBox
            Return f.LB_check3
        End Function
        Private Shared Function GetLbCheckHlfgf(f As TextExtractForm) As CheckBox
            Return f.LB_checkHLFGF
        End Function
        Private Shared Function GetLbCheckSt(f As TextExtractForm) As CheckBox
            Return f.LB_CheckST
        End Function
        Private Shared Function GetLbStnum(f As TextExtractForm) As TextBox
            Return f.LB_STnum
        End Function
        Private Shared Function GetLbHq(f As TextExtractForm) As RadioButton
            Return f.LB_HQ
        End Function
        Private Shared Function GetLbQc(f As TextExtractForm) As RadioButton
            Return f.LB_QC
        End Function
        Private Shared Function GetLbN21(f As TextExtractForm) As NumericUpDown
            Return f.NumericUpDown21
        End Function
        Private Shared Function GetLbN22(f As TextExtractForm) As NumericUpDown
            Return f.NumericUpDown22
        End Function
        Private Shared Function GetLbN31(f As TextExtractForm) As NumericUpDown
            Return f.NumericUpDown31
        End Function
        Private Shared Function GetLbCom21(f As TextExtractForm) As ComboBox
            Return f.ComboBox21
        End Function
        Private Shared Function GetLbCom22(f As TextExtractForm) As ComboBox
            Return f.ComboBox22
        End Function
        Private Shared Function GetLbCom32(f As TextExtractForm) As ComboBox
            Return f.ComboBox32
        End Function
        Private Shared Function GetLbLblSl(f As TextExtractForm) As Label
            Return f.Lbl_SL
        End Function
        Private Shared Function GetYsPic(f As TextExtractForm) As PictureBox
            Return f.ColorPreviewBox
        End Function
        Private Shared Function GetZzCYcom(f As TextExtractForm) As ComboBox
            Return f.ZZ_CYcom
        End Function
        Private Shared Function GetZzComYs(f As TextExtractForm) As ComboBox
            Return f.ZZ_comYS
        End Function
        Private Shared Function GetZzFg(f As TextExtractForm) As RadioButton
            Return f.ZZ_FG
        End Function
        Private Shared Function GetZzFgf(f As TextExtractForm) As CheckBox
            Return f.ZZ_FGF
        End Function
        Private Shared Function GetZzFgfCom(f As TextExtractForm) As ComboBox
            Return f.ZZ_FGF_com
        End Function
        Private Shared Function GetZzGrwz(f As TextExtractForm) As GroupBox
            Return f.ZZ_grWZ
        End Function
        Private Shared Function GetZzHq(f As TextExtractForm) As RadioButton
            Return f.ZZ_HQ
        End Function
        Private Shared Function GetZzQc(f As TextExtractForm) As RadioButton
            Return f.ZZ_QC
        End Function
        Private Shared Function GetZzHs(f As TextExtractForm) As RadioButton
            Return f.ZZ_HS
        End Function
        Private Shared Function GetZzRegstr(f As TextExtractForm) As TextBox
            Return f.ZZ_regstr
        End Function
        Private Shared Function GetZzYc(f As TextExtractForm) As RadioButton
            Return f.ZZ_YC
        End Function
        Private Shared Function GetZzYcnum(f As TextExtractForm) As NumericUpDown
            Return f.YcNumeric
        End Function

        ' The screenshot window is owned by this form.
        Private Shared Sub GetScreenshotForm(jt As Form, f As TextExtractForm)
            jt.Owner = f
        End Sub

        ' Closes the form (the close and Esc handlers call it).
        Private Shared Sub ProcessInput(f As TextExtractForm)
            ExcelExport.AddinGlobals.CloseForm(f)
        End Sub

        ' Ends the undo step that the tab's backup opened, under the given caption.
        Private Shared Sub OpenFile(caption As Object)
            SheetExport.ExcelSheetExporter.CommitBackup(CStr(caption))
        End Sub

        ' Position of the n-th delimiter, as the same loops elsewhere get it from FindNthOccurrence.
        Private Shared Function CountOccurrences(S As String, DJF As String, n As Integer) As Integer
            Return Validation.ExcelHelper.FindNthOccurrence(S, DJF, n)
        End Function

        ' A non-printing character is dropped, any other is kept.
        Private Shared Function FilterCharacter(ch As String) As String
            If ch <> "" AndAlso Char.IsControl(ch, 0) Then Return ""
            Return ch
        End Function

        ' The delimiter tab's procedure, which the tab dispatch calls: none of it survives
        ' (no code reads the tab's Option4-8 controls), so the tab does nothing.
        Public Sub 定界符()
        End Sub

        Private Shared Function GetCalculation(app As Excel.Application) As Excel.XlCalculation
            Return app.Calculation
        End Function

        Private Shared Function GetFontColor(ce As Excel.Range) As Integer
            Return CInt(ce.Font.Color)
        End Function
    End Class
End Namespace
