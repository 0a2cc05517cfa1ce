Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls and accessors the other pieces use under names no piece declares,
    ' each standing for the plain member it reads, and the few helpers they call.
    Partial Public Class PairValuesForm

        Friend WithEvents Option3 As RadioButton
        Friend WithEvents Option4 As RadioButton
        Friend WithEvents ProgressBar1 As ProgressBar
        Friend WithEvents Label32 As Label
        Friend WithEvents TS As Label
        Friend WithEvents ColorDialog1 As ColorDialog = New ColorDialog

        ' Set by a cancel during a run; each loop checks it.
        Private _cancelRequested As Boolean

        Private Function GetColorDialog1() As ColorDialog
            Return ColorDialog1
        End Function

        ' The list that a range pick fills (List1; CopySelectionToList fills List2).
        Private Function GetSourceList(ByVal F As PairValuesForm) As ListBox
            Return F.List1
        End Function

        Private Function GetListItems(ByVal list As ListBox) As ListBox.ObjectCollection
            Return list.Items
        End Function

        Private Function IsNothingObject(ByVal value As Object) As Boolean
            Return IsNothing(value)
        End Function

        Private Function IsContentProtected(ByVal sheet As Excel.Worksheet) As Boolean
            Return sheet.ProtectContents
        End Function

        Private Sub ReleaseObject(ByVal F As Form)
            ExcelExport.AddinGlobals.CloseForm(F)
        End Sub

        Private Sub SetRunningState(ByVal running As Boolean)
            If running Then _cancelRequested = False
            Me.UseWaitCursor = running
        End Sub

    End Class
End Namespace
