Namespace EXCEL必备工具箱
Partial Public Class PLDYword

    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown

    Private Declare Function FindWindowA Lib "user32" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Private ReadOnly Property PrintAllRadio As System.Windows.Forms.RadioButton
        Get
            Return RadioButton1
        End Get
    End Property

    Private ReadOnly Property HideRevisionsCheckBox As System.Windows.Forms.CheckBox
        Get
            Return SkipBlankCheck
        End Get
    End Property

    Private Function GetTimer() As System.Timers.Timer
        Return Timer1
    End Function

    Private Shared Function GetInstalledPrinters() As System.Drawing.Printing.PrinterSettings.StringCollection
        Return System.Drawing.Printing.PrinterSettings.InstalledPrinters
    End Function

    ''' <summary>
    ''' Loads the registered name that the run waits for (see AddinGlobals.LastSheetName).
    ''' </summary>
    Private Shared Sub ReleaseAppState()
        ExcelExport.AddinGlobals.RefreshLastSheetName()
    End Sub

    ''' <summary>
    ''' Shows the document as final, without revision marks and comments.
    ''' </summary>
    Private Shared Sub 不显示修订标记(ByVal view As Object)
        view.ShowRevisionsAndComments = False
        view.RevisionsView = 0
    End Sub

End Class
End Namespace
