Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class CellLookupForm

    ' The handlers the constructor attaches, and the two write-back steps the search box calls.

    ''' <summary>
    ''' Each time the popup comes forward it moves under the active cell and the search box takes
    ''' the keys.
    ''' </summary>
    Private Sub CellLookupForm_Activated(ByVal sender As Object, ByVal e As EventArgs)
        MoveNearActiveCell()
        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As EventArgs)
        TextBox1.SelectAll()
    End Sub

    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As EventArgs)
        If ListBox1.SelectedIndex >= 0 Then
            WriteSelectedItem(AddinGlobals.ExcelApp.ActiveCell)
        End If
    End Sub

    Private Sub ListBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Return AndAlso ListBox1.SelectedIndex >= 0 Then
            WriteSelectedItem(AddinGlobals.ExcelApp.ActiveCell)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Return with no match: the typed text itself goes into the active cell.
    ''' </summary>
    Private Sub WriteTypedText()
        If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
        AddinGlobals.ExcelApp.ActiveCell.Value = TextBox1.Text
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the chosen list entry into the cell and closes the popup.
    ''' </summary>
    Private Sub WriteSelectedItem(ByVal cell As Microsoft.Office.Interop.Excel.Range)
        If cell Is Nothing OrElse ListBox1.SelectedItem Is Nothing Then Exit Sub
        cell.Value = CStr(ListBox1.SelectedItem)
        Me.Close()
    End Sub
End Class
End Namespace
