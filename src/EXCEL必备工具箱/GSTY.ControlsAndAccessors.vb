Namespace EXCEL必备工具箱
    ' The controls that the layout creates and no piece declares; the accessors and
    ' helpers the other pieces call under names no piece holds, each standing for the plain member.
    Partial Public Class GSTY

        Public Sub New()
            InitializeComponent()
        End Sub

        Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
        Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
        Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
        Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
        Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
        Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
        Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
        Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
        Friend WithEvents cSJ As System.Windows.Forms.CheckBox
        Friend WithEvents chkXS As System.Windows.Forms.CheckBox
        Friend WithEvents cLWZF As System.Windows.Forms.CheckBox
        Friend WithEvents WB As System.Windows.Forms.RadioButton
        Friend WithEvents RQ As System.Windows.Forms.RadioButton
        Friend WithEvents ComboYS As System.Windows.Forms.ComboBox
        Friend WithEvents YS3 As System.Windows.Forms.RadioButton
        Friend WithEvents YS1 As System.Windows.Forms.RadioButton
        Friend WithEvents chkYS As System.Windows.Forms.CheckBox
        Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton

        Private Function GetXsCheckBox(ByVal F As GSTY) As CheckBox
            Return F.chkXS
        End Function

        Private Function GetToggleCheckBox(ByVal F As GSTY) As CheckBox
            Return F.cSJ
        End Function

        Private Function GetYsRadioButton1(ByVal F As GSTY) As RadioButton
            Return F.YS1
        End Function

        Private Function GetRadioButton2(ByVal F As GSTY) As RadioButton
            Return F.RadioButton2
        End Function

        Private Function GetRadioButton4(ByVal F As GSTY) As RadioButton
            Return F.RadioButton4
        End Function

        Private Function GetRadioButton5(ByVal F As GSTY) As RadioButton
            Return F.RadioButton5
        End Function

        Private Function GetRadioButton6(ByVal F As GSTY) As RadioButton
            Return F.RadioButton6
        End Function

        Private Function GetRadioButton7(ByVal F As GSTY) As RadioButton
            Return F.RadioButton7
        End Function

        Private Function GetRadioButton9(ByVal F As GSTY) As RadioButton
            Return F.RadioButton9
        End Function

        ' Day of a date: the VB runtime's, not the WinForms enum of that name.
        Private Function Day(ByVal d As Date) As Integer
            Return Microsoft.VisualBasic.DateAndTime.Day(d)
        End Function

        Private Sub ShowMessage(ByVal text As String)
            Validation.ExcelHelper.ShowMessage(text, MsgBoxStyle.Information)
        End Sub

        ' Called from the Catch blocks: reports the error.
        Private Sub InitializeComponents()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

    End Class
End Namespace
