Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ExcelReportForm

    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    Friend Shared Function GetFwGroupBox(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).Frame2
    End Function

    Friend Shared Function GetFirstProgressBar(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).ProgressBar1
    End Function

    Friend Shared Function GetSecondProgressBar(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).ProgressBar2
    End Function

    Friend Shared Function GetThirdProgressBar(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).ProgressBar3
    End Function

    Friend Shared Function GetGroupButton(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).FetchButton
    End Function

    Friend Shared Function GetEditButton(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).BT_edit
    End Function

    Friend Shared Function GetMlGroupBox1(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).ML_GroupBox1
    End Function

    Friend Shared Function GetMlGroupBox3(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).ML_GroupBox3
    End Function

    Friend Shared Function GetMlOptionControl(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).ML_GroupBox4
    End Function

    Friend Shared Function GetInfoControl(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).ZmlOptionCheckBox
    End Function

    Friend Shared Function GetZmlButton(ByVal form As Object) As Object
        Return DirectCast(form, ExcelReportForm).ZmlCheckBox
    End Function

    Friend Shared Function GetWorkbookCount(ByVal workbooks As Object) As Integer
        Return DirectCast(workbooks, Excel.Workbooks).Count
    End Function

    Friend Shared Sub SetSplitColumn(ByVal window As Object, ByVal column As Integer)
        DirectCast(window, Excel.Window).SplitColumn = column
    End Sub

    Friend Shared Sub SetFreezePanes(ByVal window As Object, ByVal value As Boolean)
        DirectCast(window, Excel.Window).FreezePanes = value
    End Sub

    ''' <summary>
    ''' Stores a setting (key, value), as read back with ReadSetting.
    ''' </summary>
    Private Shared Sub ApplyTextPair(ByVal key As String, ByVal value As Object)
        ExcelExport.AddinGlobals.SaveSetting(key, CStr(value))
    End Sub

    Private Shared Sub RunFirstStep()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    Private Shared Sub ProcessItem(ByVal form As Form)
        ExcelExport.AddinGlobals.CloseForm(form)
    End Sub

    Private Shared Sub ShowMySelf(ByVal form As Form)
        ExcelExport.AddinGlobals.ShowHelp(form)
    End Sub

End Class
End Namespace
