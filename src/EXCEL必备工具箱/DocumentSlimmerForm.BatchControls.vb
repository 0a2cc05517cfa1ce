Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' For the batch part of DocumentSlimmerForm (DocumentSlimmerForm.BatchSlimming.vb; its designer's title is "WDJF"):
    ' the names the batch code reads for the form's own controls and flags.
    Partial Public Class DocumentSlimmerForm

        Friend ReadOnly Property CheckBox_DelShape As CheckBox
            Get
                Return PL_DelAllPic
            End Get
        End Property

        Friend ReadOnly Property CheckBox_DelStyle As CheckBox
            Get
                Return PL_SCstytle
            End Get
        End Property

        Friend ReadOnly Property FolderRadioButton As RadioButton
            Get
                Return RadioFold
            End Get
        End Property

        ' The stop flag the form's other loops read.
        Private ReadOnly Property isStopped As Boolean
            Get
                Return StopRequested
            End Get
        End Property

        Private Function GetLastColumn(ByVal ws As Excel.Worksheet) As Integer
            Return Validation.ExcelHelper.GetLastColumn(ws)
        End Function

        Private Sub SetRunningState(ByVal running As Boolean)
            Me.UseWaitCursor = running
        End Sub

    End Class
End Namespace
