' Grid-editing handlers for the form's DataGridView, each skipped while _isCancelled is set. Each
' handler walks every row and overwrites one column (1, 2, 3 or 4). The new value comes from a
' late-bound property read on the sender, or from a fixed string-table entry. Most handlers then
' re-save the row through SetDocumentProperty, keyed by column 0. Any exception stops the loop,
' goes to ReportError, and leaves already-processed rows changed.
Namespace EXCEL必备工具箱
    Partial Public Class SheetExportForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Copies one integer, read from the sender, into column 1 of every row and re-saves each
        ''' row.
        ''' </summary>
        Private Sub ExportGridToSheet(ByVal a As Object, ByVal b As EventArgs)
            If _isCancelled Then Exit Sub
            Try
                ' CallByName resolves the property name at run time, so a sender without that
                ' property, or with a non-numeric value, throws into the Catch before any row
                ' changes.
                Dim value As Integer = CInt(CallByName(a, ResourceStrings.StringTable.GetString(21678), CallType.Get))
                Dim d1 As DataGridView = DataGridView1
                For xx As Integer = 0 To d1.RowCount - 1
                    d1.Item(1, xx).Value = value
                    ' The value joins columns 1 to 4 with the same table separator, e.g. cells 7,
                    ' 3, S, T give "7", separator, "3", separator, "S", separator, "T"; every
                    ' saving handler builds it in this order.
                    SetDocumentProperty(ResourceStrings.StringTable.GetString(424642), CStr(d1.Item(0, xx).Value),
                        CStr(d1.Item(1, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(2, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(3, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(4, xx).Value))
                Next
                d1 = Nothing
            Catch ex As Exception
                AppContext.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' Same flow as ExportGridToSheet, but the integer lands in column 2.
        ''' </summary>
        Private Sub WriteGridCellsToSheet(ByVal a As Object, ByVal b As EventArgs)
            If _isCancelled Then Exit Sub
            Try
                Dim value As Integer = CInt(CallByName(a, ResourceStrings.StringTable.GetString(21678), CallType.Get))
                Dim d1 As DataGridView = DataGridView1
                For xx As Integer = 0 To d1.RowCount - 1
                    d1.Item(2, xx).Value = value
                    SetDocumentProperty(ResourceStrings.StringTable.GetString(424642), CStr(d1.Item(0, xx).Value),
                        CStr(d1.Item(1, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(2, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(3, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(4, xx).Value))
                Next
                d1 = Nothing
            Catch ex As Exception
                AppContext.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' Fills column 3 with a fixed table string and re-saves every row, so stored values match
        ''' the grid.
        ''' </summary>
        Private Sub WriteSummaryRow(ByVal a As Object, ByVal b As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            If _isCancelled Then Exit Sub
            Try
                Dim d1 As DataGridView = DataGridView1
                For xx As Integer = 0 To d1.RowCount - 1
                    d1.Item(3, xx).Value = ResourceStrings.StringTable.GetString(423836)
                    SetDocumentProperty(ResourceStrings.StringTable.GetString(424642), CStr(d1.Item(0, xx).Value),
                        CStr(d1.Item(1, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(2, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(3, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(4, xx).Value))
                Next
                d1 = Nothing
            Catch ex As Exception
                AppContext.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' Changes only grid column 3; with no SetDocumentProperty call, nothing is saved here.
        ''' </summary>
        Private Sub WriteRowMarkers(ByVal a As Object, ByVal b As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            If _isCancelled Then Exit Sub
            Try
                Dim d1 As DataGridView = DataGridView1
                For xx As Integer = 0 To d1.RowCount - 1
                    d1.Item(3, xx).Value = ResourceStrings.StringTable.GetString(423802)
                Next
                d1 = Nothing
            Catch ex As Exception
                AppContext.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' Like WriteRowMarkers with a different table string: grid-only, nothing persisted.
        ''' </summary>
        Private Sub FillColumnWithText(ByVal a As Object, ByVal b As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            If _isCancelled Then Exit Sub
            Try
                Dim d1 As DataGridView = DataGridView1
                For xx As Integer = 0 To d1.RowCount - 1
                    d1.Item(3, xx).Value = ResourceStrings.StringTable.GetString(423770)
                Next
                d1 = Nothing
            Catch ex As Exception
                AppContext.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' Puts the sender's property value into column 4 unconverted; the &amp; operator turns it
        ''' into text when the stored value is built.
        ''' </summary>
        Private Sub ExportGridWithBorders(ByVal a As Object, ByVal b As EventArgs)
            If _isCancelled Then Exit Sub
            Try
                Dim d1 As DataGridView = DataGridView1
                For xx As Integer = 0 To d1.RowCount - 1
                    ' The property is read again for each row rather than once before the loop, so
                    ' each row gets the sender's value at that moment.
                    d1.Item(4, xx).Value = CallByName(a, ResourceStrings.StringTable.GetString(107170), CallType.Get)
                    SetDocumentProperty(ResourceStrings.StringTable.GetString(424642), CStr(d1.Item(0, xx).Value),
                        CStr(d1.Item(1, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(2, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(3, xx).Value & ResourceStrings.StringTable.GetString(26844) & d1.Item(4, xx).Value))
                Next
                d1 = Nothing
            Catch ex As Exception
                AppContext.AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
