Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls, accessors, flags and helpers the other pieces use and no piece holds.
    Partial Public Class MergeCellsForm

        Friend WithEvents CZ_chkBS As CheckBox
        Friend WithEvents CG_OPt_HBKZ As RadioButton

        ' Bounds of one area as column and row numbers.
        Private Structure QYpos
            Dim Left As Integer
            Dim Top As Integer
            Dim Right As Integer
            Dim Bottom As Integer
        End Structure

        ' The title the form's other message boxes carry.
        Private Shared ReadOnly thisaddinname As String = ResourceStrings.StringTable.GetString(380)

        ' A running loop stops once the form is closing.
        Private ReadOnly Property CancelRequested As Boolean
            Get
                Return thisclose OrElse stop_flag
            End Get
        End Property
        Private ReadOnly Property StopRequested As Boolean
            Get
                Return CancelRequested
            End Get
        End Property

        Private Shared Function GetCGOptHBKZ(f As MergeCellsForm) As RadioButton
            Return f.CG_OPt_HBKZ
        End Function
        Private Shared Function GetPXCOL1(f As MergeCellsForm) As ComboBox
            Return f.PX_COL1
        End Function

        ' The stored tab index and its save, in the add-in's settings.
        Private Shared Function ResolveText(key As String) As String
            Return ExcelExport.AddinGlobals.ReadSetting(key)
        End Function
        Private Shared Sub SetSharedValue(key As String, value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub

        ' Column number of a column letter picked in PX_COL1 (A = 1, AB = 28).
        Private Shared Function CountItems(letters As String) As Integer
            Dim n As Integer = 0
            For Each ch As Char In letters.ToUpper()
                n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            Return n
        End Function

        Private Shared Function GetAllowEdit(rng As Excel.Range) As Boolean
            Return rng.AllowEdit
        End Function
        Private Shared Sub SetRightMargin(ps As Excel.PageSetup, v As Double)
            ps.RightMargin = v
        End Sub
        Private Shared Sub SetSortHeader(s As Excel.Sort, v As Excel.XlYesNoGuess)
            s.Header = v
        End Sub

        ' Ends the undo step PrepareRange opened, under the given caption.
        Private Shared Sub ProcessFileName(caption As Object)
            SheetExport.ExcelSheetExporter.CommitBackup(CStr(caption))
        End Sub

        ' The error handler the Catch blocks call.
        Private Shared Sub InvokeSetup()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' Merges the range keeping every non-empty cell's text, one per line.
        Private Shared Sub 超级合并(rng As Excel.Range)
            Dim parts As New List(Of String)
            For Each c As Excel.Range In rng.Cells
                If CStr(c.Text) <> "" Then parts.Add(CStr(c.Text))
            Next
            rng.Merge()
            rng.Cells(1, 1).Value = String.Join(vbLf, parts)
        End Sub

        ' The actions of tabs 1-3 (带条件合并 and the next two): none of their
        ' code survives, so these tabs do nothing.
        Private Sub RunSecondTabAction()
        End Sub
        Private Sub RunThirdTabAction()
        End Sub
        Private Sub RunFourthTabAction()
        End Sub
    End Class
End Namespace
