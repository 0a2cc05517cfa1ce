Namespace EXCEL必备工具箱
    ' The controls the code uses and no piece declares, and the setting helpers it calls.
    Partial Public Class SumCombinationForm

        Friend WithEvents Button1 As Button
        Friend WithEvents Button2 As Button
        Friend WithEvents StopButton As Button
        Friend WithEvents Check1 As CheckBox
        Friend WithEvents Check2 As CheckBox
        Friend WithEvents Check3 As CheckBox
        Friend WithEvents TextBox1 As TextBox
        Friend WithEvents TextBox2 As TextBox
        Friend WithEvents NumericUpDown1 As NumericUpDown
        Friend WithEvents ProgressBar1 As ProgressBar
        Friend WithEvents RadioButton1 As RadioButton
        Friend WithEvents RadioButton2 As RadioButton
        Friend WithEvents KSUnitLabel As Label
        Friend WithEvents WLHY5 As Label

        Private Shared Function GetCacheValue(key As String) As String
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function

        Private Shared Sub SetCacheValue(key As String, value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub
    End Class
End Namespace
