Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class ExcelReportForm
    ' Controls the code uses but no piece declares, and the accessors and helpers that stand for
    ' plain members of this form.
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar

    Private Shared Function GetFwGroupBox(ByVal f As ExcelReportForm) As GroupBox
        Return f.Frame2
    End Function

    Private Shared Function GetFirstProgressBar(ByVal f As ExcelReportForm) As ProgressBar
        Return f.ProgressBar1
    End Function

    Private Shared Function GetSecondProgressBar(ByVal f As ExcelReportForm) As ProgressBar
        Return f.ProgressBar2
    End Function

    Private Shared Function GetThirdProgressBar(ByVal f As ExcelReportForm) As ProgressBar
        Return f.ProgressBar3
    End Function

    ''' <summary>
    ''' The file-list pane: its group and its run button.
    ''' </summary>
    Private Shared Function GetGroupButton(ByVal f As ExcelReportForm) As GroupBox
        Return f.ML_GroupBox4
    End Function

    Private Shared Function GetEditButton(ByVal f As ExcelReportForm) As Button
        Return f.Command1
    End Function

    Private Shared Function GetMlGroupBox1(ByVal f As ExcelReportForm) As GroupBox
        Return f.ML_GroupBox1
    End Function

    Private Shared Function GetMlGroupBox3(ByVal f As ExcelReportForm) As GroupBox
        Return f.ML_GroupBox3
    End Function

    Private Shared Function GetMlOptionControl(ByVal f As ExcelReportForm) As CheckBox
        Return f.ZmlOptionCheckBox
    End Function

    ''' <summary>
    ''' The file list's "include sub-folders" box.
    ''' </summary>
    Private Shared Function GetZmlButton(ByVal f As ExcelReportForm) As CheckBox
        Return f.ZmlCheckBox
    End Function

    ''' <summary>
    ''' The job's progress, whose value the Shown hint stores.
    ''' </summary>
    Private Shared Function GetInfoControl(ByVal f As ExcelReportForm) As ProgressBar
        Return f.ProgressBar2
    End Function

    Private Shared Sub ApplyTextPair(ByVal key As String, ByVal value As Object)
        AddinGlobals.SaveSetting(key, CStr(value))
    End Sub

    Private Shared Function GetWorkbookCount(ByVal workbooks As Microsoft.Office.Interop.Excel.Workbooks) As Integer
        Return workbooks.Count
    End Function

    Private Shared Sub SetSplitColumn(ByVal window As Microsoft.Office.Interop.Excel.Window, ByVal column As Integer)
        window.SplitColumn = column
    End Sub

    Private Shared Sub SetFreezePanes(ByVal window As Microsoft.Office.Interop.Excel.Window, ByVal value As Boolean)
        window.FreezePanes = value
    End Sub

    Private Shared Sub RunFirstStep()
        AddinGlobals.ReportError()
    End Sub

    Private Shared Sub ShowMySelf(ByVal f As Form)
        f.Show()
    End Sub

    ''' <summary>
    ''' The exit buttons' step: the window closes.
    ''' </summary>
    Private Shared Sub ProcessItem(ByVal f As Form)
        f.Close()
    End Sub
End Class
End Namespace
