Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ExtraToolsForm
        Inherits Form

        Private Sub InsertSubtotals_Click(sender As Object, e As EventArgs)
            Dim g, m, n, o, r, totalRow, s As Integer
            Dim x() As Integer
            Dim d As Excel.Range
            Dim sheet As Excel.Worksheet
            Dim v1, sumList As String
            Dim fill As Boolean
            Try
                Dim app As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
                sheet = app.ActiveSheet
                If TypeName(app.Selection) <> CStr(ConvertColumnIndex(8906)) Then Return
                d = app.Intersect(app.Selection, sheet.UsedRange)
                If d Is Nothing Then Return
                totalRow = 0
                sumList = ""
                ' Slot 0 is a placeholder and matched row numbers start at index 1, so UBound(x) =
                ' 0 means no labelled row was found.
                x = New Integer(0) {}
                o = GetRangeCount(d.Rows)
                m = d.Columns.Count

                ' Only the first column is scanned. A label counts if it matches whole or as a
                ' two-character prefix or suffix.
                For n = 1 To o
                    v1 = d.Cells(n, 1).Text
                    ' The resource-7406 text is stripped first so that it cannot stop a label from
                    ' matching.
                    v1 = Replace(v1, CStr(ConvertColumnIndex(7406)), "")
                    If v1 = CStr(ConvertColumnIndex(80134)) Or Strings.Left(v1, 2) = ResourceStrings.StringTable.GetString(80134) Or Strings.Right(v1, 2) = ResourceStrings.StringTable.GetString(80134) Then
                        ReDim Preserve x(UBound(x) + 1)
                        x(UBound(x)) = n
                    End If
                    If Strings.Left(v1, 2) = CStr(ConvertColumnIndex(78892)) OrElse Strings.Right(v1, 2) = ResourceStrings.StringTable.GetString(78892) OrElse Strings.Left(v1, 2) = CStr(ConvertColumnIndex(80126)) OrElse Strings.Right(v1, 2) = ResourceStrings.StringTable.GetString(80126) Then
                        ' When several rows match, the last one becomes the total row.
                        totalRow = n
                    End If
                Next

                g = 0
                If UBound(x) = 0 Then
                    ' If no labelled row was found in the first column, the search scans every
                    ' cell in row-major order and stops at the first match.
                    For n = 1 To d.Cells.Count
                        v1 = d.Cells(n).Text
                        v1 = Replace(v1, ResourceStrings.StringTable.GetString(7406), "")
                        If v1 = ResourceStrings.StringTable.GetString(80134) Or Strings.Left(v1, 2) = ResourceStrings.StringTable.GetString(80134) Or Strings.Right(v1, 2) = CStr(ConvertColumnIndex(80134)) Then
                            g = n
                            Exit For
                        End If
                    Next

                    If g = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(194036), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Return
                    End If

                    s = MsgBox(ConvertColumnIndex(194066) & (ResourceStrings.StringTable.GetString(194102) + CallByName(d.Cells(g), ResourceStrings.StringTable.GetString(44612), CallType.Get, False, False) + ResourceStrings.StringTable.GetString(194110) + ResourceStrings.StringTable.GetString(28186) + ResourceStrings.StringTable.GetString(194136)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ConvertColumnIndex(380))
                    If s <> MsgBoxResult.Yes Then Return

                    ' This narrows d so that it starts at the matched cell's column. For example,
                    ' if d starts in column B and the match is in D, then 4 - 2 + 1 = 3, which is
                    ' d's third column. The rows 1 to o are kept.
                    d = app.Range(d.Cells(1, CallByName(d.Cells(g), ResourceStrings.StringTable.GetString(8954), CallType.Get) - CallByName(d.Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get) + 1), d.Cells(o, m))
                    If d Is Nothing Then Return
                    x = New Integer(0) {}
                    o = d.Rows.Count
                    m = d.Columns.Count

                    For n = 1 To o
                        v1 = d.Cells(n, 1).Text
                        v1 = Replace(v1, ResourceStrings.StringTable.GetString(7406), "")
                        If v1 = ResourceStrings.StringTable.GetString(80134) Or Strings.Left(v1, 2) = ResourceStrings.StringTable.GetString(80134) Or Strings.Right(v1, 2) = CStr(ConvertColumnIndex(80134)) Then
                            ReDim Preserve x(UBound(x) + 1)
                            x(UBound(x)) = n
                        End If
                        If Strings.Left(v1, 2) = CStr(ConvertColumnIndex(78892)) OrElse Strings.Right(v1, 2) = ResourceStrings.StringTable.GetString(78892) OrElse Strings.Left(v1, 2) = ResourceStrings.StringTable.GetString(80126) OrElse Strings.Right(v1, 2) = ResourceStrings.StringTable.GetString(80126) Then
                            totalRow = n
                        End If
                    Next
                End If

                ' If the first row is labelled and every row is labelled, there are no data rows
                ' left to sum.
                If x(1) = 1 And UBound(x) = o Then
                    MsgBox(ResourceStrings.StringTable.GetString(194162), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Return
                End If

                fill = CheckBox2.Checked
                SheetExport.ExcelSheetExporter.PrepareRange(d, 0)

                For n = 1 To UBound(x)
                    ' A label in row 1 means each label heads its group, which runs down to the
                    ' row before the next label, or to row o. Otherwise each label closes its
                    ' group. For example, labels in rows 4 and 9 sum rows 1-3 and 5-8.
                    If x(1) = 1 Then
                        If n < UBound(x) Then
                            r = x(n + 1) - 1
                        Else
                            r = o
                        End If
                        If totalRow > 0 Then
                            ' This keeps the last group from reaching the total row or any row
                            ' below it.
                            If r >= totalRow Then r = totalRow - 1
                        End If
                        ' Formulas go into column 2 only. The address is relative so that the
                        ' formula shifts column by column when it is applied across to column m.
                        CallByName(d.Cells(x(n), 2), ResourceStrings.StringTable.GetString(50032), CallType.Let, CStr(ConvertColumnIndex(194022)) & app.Range(d.Cells(x(n) + 1, 2), d.Cells(r, 2)).Address(False, False, Excel.XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(7412))
                        ' The formula is extended only when there is at least one column after
                        ' column 2.
                        If m > 2 Then
                            CallByName(d.Cells(x(n), 2), ResourceStrings.StringTable.GetString(194248), CallType.Method, app.Range(d.Cells(x(n), 2), d.Cells(x(n), m)))
                        End If
                        If fill Then
                            app.Range(d.Cells(x(n), 2), d.Cells(x(n), m)).Interior.ColorIndex = 19
                        End If
                    Else
                        If n = 1 Then
                            r = 1
                        Else
                            r = x(n - 1) + 1
                        End If
                        CallByName(d.Cells(x(n), 2), ResourceStrings.StringTable.GetString(50032), CallType.Let, CStr(ConvertColumnIndex(194022)) & app.Range(d.Cells(r, 2), d.Cells(x(n) - 1, 2)).Address(False, False, Excel.XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(7412))
                        If m > 2 Then
                            CallByName(d.Cells(x(n), 2), ResourceStrings.StringTable.GetString(194248), CallType.Method, app.Range(d.Cells(x(n), 2), d.Cells(x(n), m)))
                        End If
                        If fill Then
                            app.Range(d.Cells(x(n), 2), d.Cells(x(n), m)).Interior.ColorIndex = 19
                        End If
                    End If
                    If totalRow > 0 Then
                        ' The total row sums only the subtotal cells. This keeps data rows from
                        ' being counted twice.
                        sumList = sumList & CallByName(d.Cells(x(n), 2), CStr(ConvertColumnIndex(194268)), CallType.Get, False, False) & ResourceStrings.StringTable.GetString(12048)
                    End If
                Next

                ' sumList stays empty when there is no total row, so no grand total is written.
                If sumList <> "" Then
                    ' This drops the trailing one-character separator that was added after the
                    ' last address.
                    sumList = Strings.Left(sumList, Len(sumList) - 1)
                    CallByName(d.Cells(totalRow, 2), ResourceStrings.StringTable.GetString(50032), CallType.Let, ResourceStrings.StringTable.GetString(194022) & sumList & CStr(ConvertColumnIndex(7412)))
                    If m > 2 Then
                        CallByName(d.Cells(totalRow, 2), CStr(ConvertColumnIndex(194248)), CallType.Method, app.Range(d.Cells(totalRow, 2), d.Cells(totalRow, m)))
                    End If
                    If fill Then
                        app.Range(d.Cells(totalRow, 2), d.Cells(totalRow, m)).Interior.ColorIndex = 19
                    End If
                End If

                app = Nothing
                LogText("支持多个工作表分级小计")
                RefreshForm(False)
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Close()
                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            End Try
        End Sub

    End Class
End Namespace
