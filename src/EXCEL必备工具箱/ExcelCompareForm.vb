' Compares two Excel ranges cell by cell and colours each pair that differs. RangeCompare walks
' SourceRange and pairs each cell with a cell on TargetRange's sheet. That partner sits at the
' same address, or at the same position relative to the two ranges' first cells. It compares
' formulas or values according to Option1 and the check boxes, then paints differing pairs with
' MarkColorIndex. The remaining handlers draw tab headers, add tooltips, close the form and reset
' selectedAddress.
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class ExcelCompareForm
    Inherits Form

    Public WithEvents Button2 As Button

    Private Sub DrawTabItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddToolTips(Me)
    End Sub

    ''' <summary>
    ''' TwoRange chooses the pairing: True pairs cells by relative position, False by identical
    ''' address on the target sheet. Any exception ends the loop and goes to ReportError, so pairs
    ''' coloured before the failure stay coloured.
    ''' </summary>
    Public Sub RangeCompare(ByVal TwoRange As Boolean)
        Dim rowOffset As Integer
        Dim columnOffset As Integer
        Dim compareMode As String
        Dim trimText As Boolean
        Dim ignoreCase As Boolean
        Dim removeSpaces As Boolean
        Dim errorText As String
        Dim isDifferent As Boolean
        Dim cell As Excel.Range
        Dim address As String
        Try
            Dim sourceSheet As Excel.Worksheet = SourceRange.Parent
            Dim targetSheet As Excel.Worksheet = TargetRange.Parent
            Dim otherCell As Excel.Range = Nothing
            address = ""
            compareMode = ""
            trimText = Check2.Checked
            ignoreCase = Check3.Checked
            removeSpaces = Check4.Checked
            ' compareMode holds the string-table entry only when Option1 is checked; the loop
            ' tests against that same entry, so any other state means value comparison.
            If Option1.Checked Then
                compareMode = ResourceStrings.StringTable.GetString(449964)
            End If
            ' Clearing both fills first leaves only this run's marks visible.
            If Check1.Checked Then
                SourceRange.Interior.ColorIndex = Excel.XlColorIndex.xlColorIndexNone
                TargetRange.Interior.ColorIndex = Excel.XlColorIndex.xlColorIndexNone
            End If
            If TwoRange Then
                ' Each offset is the difference of one property, read by name, between the first
                ' cells of the two ranges. For example, 5 on the target and 2 on the source give
                ' an offset of 3, which Offset then adds to every source cell.
                rowOffset = CInt(CallByName(TargetRange.Cells(1, 1), ResourceStrings.StringTable.GetString(43732), CallType.Get) - CallByName(SourceRange.Cells(1, 1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
                columnOffset = CInt(CallByName(TargetRange.Cells(1, 1), ResourceStrings.StringTable.GetString(8954), CallType.Get) - CallByName(SourceRange.Cells(1, 1), ResourceStrings.StringTable.GetString(8954), CallType.Get))
            End If
            errorText = ResourceStrings.StringTable.GetString(621066)
            ' Val turns empty or non-numeric text into 0, which is replaced by 10 below.
            MarkColorIndex = CInt(Val(CStr(ResolveDisplayText(ResourceStrings.StringTable.GetString(620830)))))
            If MarkColorIndex = 0 Then
                MarkColorIndex = 10
            End If

            For Each cell In SourceRange
                If TwoRange Then
                    ' The offset address carries no sheet, so it is looked up on targetSheet
                    ' rather than on the source sheet.
                    address = cell.Offset(rowOffset, columnOffset).Address
                    otherCell = targetSheet.Range(address)
                Else
                    otherCell = targetSheet.Range(cell.Address)
                End If
                isDifferent = False

                If compareMode = ResourceStrings.StringTable.GetString(449964) Then
                    '比较公式
                    If cell.Formula <> otherCell.Formula Then
                        isDifferent = True
                    End If
                Else
                    '比较值
                    Dim pos1 As Integer = InStr(errorText, CStr(cell.Value), CompareMethod.Binary)
                    Dim pos2 As Integer = InStr(errorText, CStr(otherCell.Value), CompareMethod.Binary)
                    ' The text options apply when both values' text occurs within errorText or
                    ' when neither does. If only one does, the pair counts as different.
                    If (pos1 > 0) = (pos2 > 0) Then
                        Dim text1 As String = CStr(cell.Value)
                        Dim text2 As String = CStr(otherCell.Value)
                        If trimText Then
                            text1 = Trim(text1)
                            text2 = Trim(text2)
                        End If
                        If ignoreCase Then
                            text1 = UCase(text1)
                            text2 = UCase(text2)
                        End If
                        If removeSpaces Then
                            text1 = Replace(text1, ResourceStrings.StringTable.GetString(56154), ResourceStrings.StringTable.GetString(12048), 1, -1, CompareMethod.Binary)
                            text2 = Replace(text2, ResourceStrings.StringTable.GetString(56154), ResourceStrings.StringTable.GetString(12048), 1, -1, CompareMethod.Binary)
                            text1 = Replace(text1, ResourceStrings.StringTable.GetString(56172), ResourceStrings.StringTable.GetString(8970), 1, -1, CompareMethod.Binary)
                            text2 = Replace(text2, ResourceStrings.StringTable.GetString(56172), ResourceStrings.StringTable.GetString(8970), 1, -1, CompareMethod.Binary)
                            text1 = Replace(text1, ResourceStrings.StringTable.GetString(56160), ResourceStrings.StringTable.GetString(38018), 1, -1, CompareMethod.Binary)
                            text2 = Replace(text2, ResourceStrings.StringTable.GetString(56160), ResourceStrings.StringTable.GetString(38018), 1, -1, CompareMethod.Binary)
                        End If
                        ' With no text option set, both values pass through ReadCellValue and must
                        ' match both as strings and by the = operator. Otherwise only the
                        ' normalised texts are compared.
                        If Not trimText And Not ignoreCase And Not removeSpaces Then
                            Dim value1 As Object = Validation.ExcelHelper.ReadCellValue(cell.Value, False, False)
                            Dim value2 As Object = Validation.ExcelHelper.ReadCellValue(otherCell.Value, False, False)
                            If Not (CStr(value1) = CStr(value2) AndAlso value1 = value2) Then
                                isDifferent = True
                            End If
                        ElseIf text1 <> text2 Then
                            isDifferent = True
                        End If
                    End If
                    ' The block above is skipped in the mixed case, so these two tests are what
                    ' set the flag there.
                    If pos1 > 0 And pos2 = 0 Then
                        isDifferent = True
                    End If
                    If pos1 = 0 And pos2 > 0 Then
                        isDifferent = True
                    End If
                End If

                ' Both cells are painted so the mismatch shows in each range.
                If isDifferent Then
                    cell.Interior.ColorIndex = MarkColorIndex
                    otherCell.Interior.ColorIndex = MarkColorIndex
                End If
            Next
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' Button2 only closes the form through the shared helper.
    ''' </summary>
    Private Sub OnCheckButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExcelExport.AddinGlobals.CloseForm(Me)
    End Sub

    Private Sub ClearSelection(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' While isLoading is set, the stored address is kept.
        If Not isLoading Then
            selectedAddress = ""
        End If
    End Sub
End Class
End Namespace
