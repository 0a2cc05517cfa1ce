Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Class BatchReplaceForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents 对照表 As System.Windows.Forms.TabPage
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents DZBdyg As System.Windows.Forms.CheckBox
    Friend WithEvents DZBxsz As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 增加行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除当前行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 普通 As System.Windows.Forms.TabPage
    Friend WithEvents cDYG As System.Windows.Forms.CheckBox
    Friend WithEvents ZenZi As System.Windows.Forms.CheckBox
    Friend WithEvents CZ As System.Windows.Forms.TextBox
    Friend WithEvents TH As System.Windows.Forms.TextBox
    Friend WithEvents XSZ As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents FW As System.Windows.Forms.ComboBox

    Private _findText As String
    Private _replaceText As String
    Private _findRegex As Regex
    Private _optionFlag As Boolean

    ''' <summary>
    ''' Loads the registered name that the replace waits for (see AddinGlobals.LastSheetName).
    ''' </summary>
    Private Shared Sub InitializeResources()
        ExcelExport.AddinGlobals.RefreshLastSheetName()
    End Sub

    Private Shared Sub ShowMessageText(ByVal caption As String)
        SheetExport.ExcelSheetExporter.ShowStatus(caption)
    End Sub

    Private Shared Function GetExcelRange(ByVal rng As Excel.Range) As Excel.Range
        Return Validation.ExcelHelper.GetCommentCells(rng)
    End Function

    ''' <summary>
    ''' Replaces the find text (or pattern) in one cell's text; with wholeCell only a cell whose
    ''' whole text matches is replaced. Cells holding formulas are left alone.
    ''' </summary>
    Private Sub ReplaceInCell(ByVal cell As Excel.Range, ByVal useRegex As Boolean, ByVal wholeCell As Boolean, ByVal ignoreCase As Boolean)
        Dim changed As Boolean
        ReplacePair(cell, _findText, _replaceText, useRegex, wholeCell, ignoreCase, changed)
    End Sub

    ''' <summary>
    ''' Applies each find/replace pair of the lists (from index 1) to one cell; changed is set when
    ''' the cell was rewritten.
    ''' </summary>
    Private Sub BatchReplaceInCell(ByVal cell As Excel.Range, ByVal findList() As String, ByVal replaceList() As String, ByVal wholeCell As Boolean, ByRef changed As Boolean, ByVal ignoreCase As Boolean)
        For i As Integer = 1 To UBound(findList)
            ReplacePair(cell, findList(i), replaceList(i), False, wholeCell, ignoreCase, changed)
        Next
    End Sub

    Private Sub ReplacePair(ByVal cell As Excel.Range, ByVal findText As String, ByVal replaceText As String, ByVal useRegex As Boolean, ByVal wholeCell As Boolean, ByVal ignoreCase As Boolean, ByRef changed As Boolean)
        If cell.HasFormula Then Return
        Dim text As String = CStr(cell.Value)
        If text = "" Then Return
        Dim result As String
        If wholeCell Then
            If useRegex Then
                If Not _findRegex.Match(text).Value = text Then Return
            ElseIf String.Compare(text, findText, ignoreCase) <> 0 Then
                Return
            End If
            result = replaceText
        ElseIf useRegex Then
            result = _findRegex.Replace(text, replaceText)
        Else
            result = Replace(text, findText, replaceText, 1, -1, If(ignoreCase, CompareMethod.Text, CompareMethod.Binary))
        End If
        If result <> text Then
            cell.Value = result
            changed = True
        End If
    End Sub

    Friend Shared Function ComboBoxGetter(ByVal form As Object) As Object
        Return DirectCast(form, BatchReplaceForm).FW
    End Function

    Friend Shared Function GetHeaderLabel(ByVal form As Object) As Object
        Return DirectCast(form, BatchReplaceForm).TH
    End Function

    Friend Shared Function GetConfirmCheckBox(ByVal form As Object) As Object
        Return DirectCast(form, BatchReplaceForm).ZenZi
    End Function

    Friend Shared Function GetOptionCheckBox(ByVal form As Object) As Object
        Return DirectCast(form, BatchReplaceForm).DZBdyg
    End Function

    Friend Shared Function GetRadioButton1(ByVal form As Object) As Object
        Return DirectCast(form, BatchReplaceForm).RadioButton1
    End Function

    Friend Shared Function GetColorPanel(ByVal form As Object) As Object
        Return DirectCast(form, BatchReplaceForm).cDYG
    End Function

    Friend Shared Function GetDataGridView1(ByVal form As Object) As Object
        Return DirectCast(form, BatchReplaceForm).DataGridView1
    End Function

End Class
End Namespace
