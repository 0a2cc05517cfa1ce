' Moves the sheets selected in List1 so they sit just after a target sheet in the active workbook,
' then repeats the move in the list box so it matches the new order. MoveSelectedItems does the
' workbook move and the list update. The click handlers pick the target index, call it, and turn
' TopMost back on only when the host is WPS. _isLoading stays true for the whole move and is
' cleared on every exit path. The protect and unprotect buttons pass True or False to SheetPX.
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class SheetManagerForm
        Inherits System.Windows.Forms.Form

        Private Sub MoveSelectedItems(targetIndex As Integer)
            Dim wb As Microsoft.Office.Interop.Excel.Workbook
            Dim selIndex As Integer
            Dim sheetNames() As String
            Dim selIndices() As Integer
            Dim targetName As String
            Dim visibility As Dictionary(Of String, Integer)
            Try
                Me.TopMost = False
                ' Early Returns below still pass through Finally, which resets this flag.
                _isLoading = True
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Return
                wb = AddinGlobals.ExcelApp.ActiveWorkbook
                ' When the workbook structure is protected, Excel refuses to move sheets, so the
                ' move stops with a message.
                If wb.ProtectStructure Then
                    MsgBox(GetResourceString(535686), MsgBoxStyle.Information, GetResourceString(380))
                    Return
                End If
                selIndex = List1.SelectedIndex
                If selIndex < 0 Then Return
                ' SelectedIndex is the lowest selected item, so this returns when only the last
                ' item is selected.
                If selIndex = List1.Items.Count - 1 Then Return
                If targetIndex >= List1.Items.Count Then Return
                sheetNames = GetSelectedSheetNames()
                If sheetNames IsNot Nothing Then
                    targetName = CStr(List1.Items(targetIndex))
                    ' Each name, the target included, maps to its visibility value. Values other
                    ' than -1 (xlSheetVisible) are shown for the move and select, then set back to
                    ' their stored values afterward.
                    visibility = MapSheetIndexes(wb, sheetNames)
                    visibility(targetName) = CInt(wb.Sheets(targetName).Visible)
                    For Each sheetName As String In visibility.Keys
                        If visibility(sheetName) <> -1 Then
                            wb.Sheets(sheetName).Visible = Microsoft.Office.Interop.Excel.XlSheetVisibility.xlSheetVisible
                        End If
                    Next
                    ' Passing an array of names moves the sheets as one group and keeps their
                    ' relative order.
                    wb.Sheets(sheetNames).Move(After:=wb.Sheets(targetName))
                    wb.Sheets(sheetNames).Select()
                    For Each sheetName As String In visibility.Keys
                        If visibility(sheetName) <> -1 Then
                            wb.Sheets(sheetName).Visible = visibility(sheetName)
                        End If
                    Next
                    RefreshNavigation(GetAddInInstance())
                End If
                ' The selected indices are copied before the inserts, because inserting changes
                ' the list.
                ReDim selIndices(List1.SelectedIndices.Count - 1)
                List1.SelectedIndices.CopyTo(selIndices, 0)
                If targetIndex <> List1.Items.Count - 1 Then
                    ' Inserting in reverse order at targetIndex + 1 leaves the names in their
                    ' original order. When the target is the last item, the names are appended
                    ' instead.
                    For i As Integer = UBound(sheetNames) To 0 Step -1
                        List1.Items.Insert(targetIndex + 1, sheetNames(i))
                    Next
                Else
                    For i As Integer = 0 To UBound(sheetNames)
                        List1.Items.Add(sheetNames(i))
                    Next
                End If
                ' Worked example: list A,B,C,D with A and B selected and target 2 (C). After the
                ' inserts the list is A,B,C,A,B,D. Removing indices 1 then 0 gives C,A,B,D.
                For i As Integer = UBound(selIndices) To 0 Step -1
                    List1.Items.RemoveAt(selIndices(i))
                Next
                For i As Integer = 0 To sheetNames.Count() - 1
                    ' Continuing the example, indices 2 and 1 are selected, which are the moved B
                    ' and A.
                    List1.SetSelected(targetIndex - i, True)
                Next
                _isLoading = False
                List1.Focus()
            Catch ex As Exception
                _isLoading = False
                AddinGlobals.RestoreExcelState()
            Finally
                _isLoading = False
            End Try
        End Sub

        Private Sub OnMoveUpClick(sender As Object, e As System.EventArgs)
            Dim lastIndex As Integer
            Try
                Me.TopMost = False
                If List1.SelectedIndex < 0 Then Return
                ' The target is one past the last selected item, so the group moves past its next
                ' neighbour.
                lastIndex = List1.SelectedIndices(List1.SelectedIndices.Count - 1)
                MoveSelectedItems(lastIndex + 1)
                If AddinGlobals.IsWpsHost Then
                    Me.TopMost = True
                End If
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        Private Sub OnMoveBottomClick(sender As Object, e As System.EventArgs)
            ' TopMost is off during the move and is set again only under WPS.
            Me.TopMost = False
            MoveSelectedItems(List1.Items.Count - 1)
            If AddinGlobals.IsWpsHost Then
                Me.TopMost = True
            End If
        End Sub

        Private Sub OnUnprotectClick(sender As Object, e As System.EventArgs)
            Me.TopMost = False
            SheetPX(True)
            If AddinGlobals.IsWpsHost Then
                Me.TopMost = True
            End If
        End Sub

        Private Sub OnProtectClick(sender As Object, e As System.EventArgs)
            Me.TopMost = False
            SheetPX(False)
            If AddinGlobals.IsWpsHost Then
                Me.TopMost = True
            End If
        End Sub
    End Class
End Namespace
