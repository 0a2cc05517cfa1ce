Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The blank-line test the delete loops call.
    Partial Public Class DeleteBlankLinesForm

        ''' <summary>
        ''' True when the row or column range holds any content (Excel's COUNTA); the delete loops
        ''' remove the lines for which it is False. The second argument carries Check2's state
        ''' (6 on, 7 off), whose caption the code hides; no piece says how it changes the test, so
        ''' it is taken in and not read.
        ''' </summary>
        Private Shared Function HasSJ(ByVal rng As Excel.Range, ByVal blankMode As Integer) As Boolean
            Return ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(rng) > 0
        End Function
    End Class
End Namespace
