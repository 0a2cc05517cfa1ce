' Keeps a sheet list box on the form in step with the active workbook's sheet order and selection.
' Picking list items selects the matching visible sheets in the workbook. Dragging, the move-up
' command and the to-front command all go through RefreshSheetList, which moves the selected
' sheets before a target sheet and then rearranges the list items the same way. The _isLoading
' flag is shared between these so that ProcessSelectedSheets returns early while RefreshSheetList
' is changing the list. The reordering paths call shuaxin(False) first and call shuaxin(True)
' afterwards only when the host is WPS.
Imports EXCEL必备工具箱.NewMethod
Imports ExcelExport
Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Partial Public Class SheetManagerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A drop onto the list index held here is ignored. ReorderOnDrag sets it to -1 after each drop
    ''' it handles.
    ''' </summary>
    Private _lastSelectedIndex As Integer
    ''' <summary>
    ''' True only while RefreshSheetList is working. ProcessSelectedSheets returns without touching
    ''' the workbook while it is set.
    ''' </summary>
    Private _isLoading As Boolean

    Private Sub ProcessSelectedSheets()

        shuaxin(False)
        Try
            If _isLoading Then Exit Sub
            If Me.List1.SelectedIndex < 0 Then Exit Sub

            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub

            Dim shts As New List(Of String)
            Dim sht As String = ""
            Dim i As Integer

            Dim sourcewk As Excel.Workbook
            sourcewk = AddinGlobals.ExcelApp.ActiveWorkbook

            ' Each list item's text is used as a sheet name. Only sheets that are currently
            ' visible are gathered for the group selection.
            For v = 0 To Me.List1.SelectedIndices.Count - 1
                i = Me.List1.SelectedIndices.Item(v)
                sht = Me.List1.Items.Item(i)
                If sourcewk.Sheets(sht).Visible = Microsoft.Office.Interop.Excel.XlSheetVisibility.xlSheetVisible Then
                    shts.Add(sht)
                End If
            Next
            If shts.Count > 0 Then
                ' Passing the whole name array selects all gathered sheets as one group rather
                ' than one after another.
                sourcewk.Sheets(shts.ToArray).Select()
            End If

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try


    End Sub

    Private Sub ReorderOnDrag(sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            shuaxin(False)

            If e.Data.GetDataPresent(GetType(String)) Then
                Dim pt As System.Drawing.Point
                Dim targ As Integer
                ' Drop coordinates arrive in screen space, so they are converted to list
                ' coordinates before the hit test. IndexFromPoint gives -1 over empty space.
                pt = DirectCast(List1, Control).PointToClient(New Point(e.X, e.Y))
                targ = List1.IndexFromPoint(pt.X, pt.Y)

                If _lastSelectedIndex = targ Then Exit Sub

                If Me.List1.SelectedIndices.Count > 1 Then
                    ' Dropping a multi-selection onto one of its own items is ignored.
                    If Me.List1.SelectedIndices.Contains(targ) Then Exit Sub
                End If

                If targ >= 0 Then
                    RefreshSheetList(targ)
                Else
                    ' A drop below the last item sends the selection to the end. A miss anywhere
                    ' else does nothing.
                    If pt.Y > Me.List1.GetItemRectangle(Me.List1.Items.Count - 1).Bottom Then
                        MoveSelectedItems(Me.List1.Items.Count - 1)
                    End If
                End If

                _lastSelectedIndex = -1
                If AddinGlobals.IsWpsHost Then
                    shuaxin(True)
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnFormShown(ByVal sender As Object, ByVal e As System.EventArgs)
        END333333(Me)
    End Sub

    ''' <summary>
    ''' Moves the selected sheets so they sit before the sheet at list index a, then repeats the
    ''' same move on the list items. Every exit path clears _isLoading.
    ''' </summary>
    Private Sub RefreshSheetList(ByVal a As Integer)
        shuaxin(False)
        Try
            _isLoading = True

            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                _isLoading = False
                Exit Sub
            End If

            Dim wk As Excel.Workbook
            wk = AddinGlobals.ExcelApp.ActiveWorkbook

            If wk.ProtectStructure Then
                MsgBox(ResourceStrings.StringTable.GetString(535686), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                _isLoading = False
                Exit Sub
            End If

            ' SelectedIndex is the lowest selected index, so this exits when nothing is selected
            ' or the first item is selected. For that reason a caller passing SelectedIndex - 1
            ' never reaches the code with a negative a.
            If Me.List1.SelectedIndex <= 0 Then
                _isLoading = False
                Exit Sub
            End If

            Dim names() As String = GetSelectedSheetNames()

            If names IsNot Nothing Then
                Dim targetName As String = CStr(Me.List1.Items(a))
                ' Stored values are compared with -1, the value of xlSheetVisible. The target's
                ' own visibility is added so that it is also shown while it serves as the Move
                ' anchor.
                Dim states As Dictionary(Of String, Integer) = MapSheetIndexes(wk, names)
                states(targetName) = CInt(wk.Sheets(targetName).Visible)

                ' Every non-visible sheet is shown for the Move and Select. The loop below sets it
                ' back to its stored visibility.
                For Each key As String In states.Keys
                    If states(key) <> -1 Then
                        wk.Sheets(key).Visible = Excel.XlSheetVisibility.xlSheetVisible
                    End If
                Next

                wk.Sheets(names).Move(Before:=wk.Sheets(targetName))
                wk.Sheets(names).Select()

                For Each key As String In states.Keys
                    If states(key) <> -1 Then
                        wk.Sheets(key).Visible = states(key)
                    End If
                Next

                RefreshNavigation(OfficeAddIn.AddInHost.ThisAddIn)
            End If

            Dim indices(Me.List1.SelectedIndices.Count - 1) As Integer
            Me.List1.SelectedIndices.CopyTo(indices, 0)

            ' Each selected item above the target shifts the target up once it is removed. For
            ' example, with selected indices 1 and 2 and a = 5, insertAt becomes 3.
            Dim insertAt As Integer = a
            For Each idx As Integer In indices
                If idx < a Then insertAt -= 1
            Next

            ' Removal runs from the highest index down so the remaining indices stay valid.
            ' Inserting the names in reverse at one position keeps their order. For example, with
            ' list A..F, B and C selected and a = 5, the result is A,D,E,B,C,F.
            For y As Integer = UBound(indices) To 0 Step -1
                Me.List1.Items.RemoveAt(indices(y))
            Next

            For n As Integer = UBound(names) To 0 Step -1
                Me.List1.Items.Insert(insertAt, names(n))
            Next

            ' Reselects the moved block so it stays selected and ready for a further move.
            For cb As Integer = 0 To names.Count - 1
                Me.List1.SetSelected(insertAt + cb, True)
            Next

            Me.List1.Focus()
            _isLoading = False
        Catch ex As Exception
            _isLoading = False
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub MoveSheetUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        shuaxin(False)
        ' Moves the selection to sit before the item just above its topmost selected item.
        RefreshSheetList(Me.List1.SelectedIndex - 1)
        If AddinGlobals.IsWpsHost Then
            shuaxin(True)
        End If
    End Sub


    Private Sub ResetSheetList(ByVal sender As System.Object, ByVal e As System.EventArgs)
        shuaxin(False)
        ' Target 0 sends the selected sheets to the front.
        RefreshSheetList(0)
        If AddinGlobals.IsWpsHost Then
            shuaxin(True)
        End If
    End Sub
End Class
End Namespace
