Imports Microsoft.Office.Interop
Imports ExcelExport
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class ReshapeTableForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Groups a two-column range by its first column and writes each key with all its values
        ''' from a chosen target cell, across rows or down columns, then frames, colours and centres
        ''' the block.
        ''' </summary>
        Private Sub ExportClick(sender As Object, e As EventArgs)
            Dim secondC As Boolean
            Dim fstR As Integer
            Dim actSht As Excel.Worksheet
            Dim theRng As Excel.Range
            Dim myArr(,) As Object
            Dim tmpR1 As Integer
            Dim tmpK As Object, tmpCon As Object
            Dim tagRng As Excel.Range
            Dim tmpV As Object
            Dim tagR As Integer, tagC As Integer, subR As Integer
            Dim rngAdr As String
            Dim inputV As Object
            Dim maxR As Integer
            Dim tmpList1 As List(Of Object)
            Dim tmpKCtr As Integer
            Dim tmpList2 As List(Of Object)
            Dim tmpStr1 As String
            Dim mxC As Integer, tmpKC As Integer, wntC As Integer
            Dim tmpStr2 As String
            Dim myDic As Dictionary(Of Object, List(Of Object))
            Dim tmpList3 As List(Of Object)

            Try
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
                If AddinGlobals.ExcelApp.Windows.Count = 0 Then Exit Sub
                secondC = JdChkBt.Checked
                fstR = 1
                If secondC Then fstR = 2
                actSht = AddinGlobals.ExcelApp.ActiveSheet
                theRng = AddinGlobals.ExcelApp.ActiveWindow.RangeSelection
                ' Clipping to the used range keeps whole-column selections small; Intersect gives
                ' Nothing when they do not overlap.
                theRng = AddinGlobals.ExcelApp.Intersect(actSht.UsedRange, theRng)
                ' A single cell or an empty overlap is not a usable source, so the user is asked
                ' for a range instead.
                If theRng Is Nothing OrElse (theRng.Rows.Count < 2 And theRng.Columns.Count < 2) Then
                    rngAdr = ""
                    inputV = Nothing
                    If theRng IsNot Nothing Then
                        rngAdr = theRng.Address(False, False, Excel.XlReferenceStyle.xlA1)
                    End If
                    Me.Hide()
                    ' Type 8 asks for a range reference; a cancelled box returns another kind of
                    ' value, which the next check turns away.
                    inputV = AddinGlobals.ExcelApp.InputBox(ResourceStrings.StringTable.GetString(112250), ResourceStrings.StringTable.GetString(112282), rngAdr, , , , , 8)
                    If TypeName(inputV) <> ResourceStrings.StringTable.GetString(8906) Then
                        Me.Show()
                        Exit Sub
                    End If
                    theRng = CallByName(inputV, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1)
                    Me.Show()
                    ' The picked range may sit on another sheet, so the sheet is taken from the
                    ' range itself.
                    actSht = theRng.Parent
                    theRng = AddinGlobals.ExcelApp.Intersect(actSht.UsedRange, theRng)
                    If theRng Is Nothing Then
                        MsgBox(ResourceStrings.StringTable.GetString(112316), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If
                If theRng.Columns.Count < 2 Then
                    MsgBox(ResourceStrings.StringTable.GetString(112342), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If secondC Then
                    ' With a title row, at least two data rows must follow it.
                    If theRng.Rows.Count < 3 Then
                        MsgBox(ResourceStrings.StringTable.GetString(112372), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If

                ' Only the first two columns are read; any further columns in the selection are
                ' ignored.
                myArr = theRng.Value
                myDic = New Dictionary(Of Object, List(Of Object))
                tmpK = Nothing
                tmpCon = Nothing
                maxR = UBound(myArr, 1)
                For tmpR1 = fstR To maxR
                    tmpList1 = New List(Of Object)
                    tmpK = ExcelHelper.ReadCellValue(myArr(tmpR1, 1), True, False)
                    tmpCon = ExcelHelper.ReadCellValue(myArr(tmpR1, 2), True, False)
                    ' Rows with neither key nor value are skipped, while a value with no key is
                    ' grouped under an empty-string key.
                    If tmpK Is Nothing AndAlso tmpCon Is Nothing Then Continue For
                    If tmpK Is Nothing Then tmpK = ""
                    ' Values keep their source order within each key, and duplicates are kept.
                    If myDic.Keys.Contains(tmpK) Then
                        tmpList1 = myDic(tmpK)
                    End If
                    tmpList1.Add(tmpCon)
                    myDic(tmpK) = tmpList1
                Next

                If myDic.Keys.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(112422), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                Me.Hide()
                tagRng = Nothing
                tmpV = AddinGlobals.ExcelApp.InputBox(ResourceStrings.StringTable.GetString(112458), "", , , , , , 8)
                If TypeName(tmpV) <> ResourceStrings.StringTable.GetString(8906) Then
                    Me.Show()
                    Exit Sub
                End If
                Me.Show()
                tagRng = CallByName(tmpV, ResourceStrings.StringTable.GetString(112566), CallType.Get, 1)
                actSht = tagRng.Parent
                tagR = tagRng.Row
                tagC = tagRng.Column
                subR = 0
                ' With a title row, everything shifts by one row or column to leave room for the
                ' headings.
                If secondC Then subR = 1
                ExcelSheetExporter.PrepareRange(tagRng, 0)
                AddinGlobals.ExcelApp.ScreenUpdating = False

                '按行排列
                If JdRHx.Checked Then
                    tmpKCtr = 0
                    tmpList2 = New List(Of Object)
                    mxC = 0
                    For Each tmpK In myDic.Keys
                        tmpList2 = myDic(tmpK)
                        mxC = Math.Max(mxC, tmpList2.Count)
                        ' Row mode: key in the first column, its values to the right. Example:
                        ' target row 5, title row, third key gives row 8.
                        CallByName(actSht.Cells(subR + tagR + tmpKCtr, tagC), ResourceStrings.StringTable.GetString(44630), CallType.Let, tmpK)
                        ' The values are written in one call into a one-row range as wide as the
                        ' group.
                        CallByName(CallByName(actSht.Cells(subR + tagR + tmpKCtr, tagC + 1), ResourceStrings.StringTable.GetString(112580), CallType.Get, 1, tmpList2.Count), ResourceStrings.StringTable.GetString(44630), CallType.Let, tmpList2.ToArray())
                        tmpKCtr += 1
                    Next
                    ' Rows are keys plus title, columns are the longest group plus the key column.
                    ' Example: 3 keys, title, longest group 4 gives 4 by 5.
                    tagRng = tagRng.Resize(myDic.Keys.Count + subR, mxC + 1)
                    tagRng.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    tagRng.Interior.ColorIndex = 24
                    tagRng.HorizontalAlignment = Excel.Constants.xlCenter
                    If subR = 1 Then
                        ' The source's first title goes in the corner and its second title over
                        ' every value column.
                        CallByName(tagRng.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Let, CallByName(theRng.Cells(1, 1), ResourceStrings.StringTable.GetString(44630), CallType.Get))
                        tmpStr1 = CStr(ExcelHelper.ReadCellValue(CallByName(theRng.Cells(1, 2), ResourceStrings.StringTable.GetString(44630), CallType.Get), True, False))
                        For tmpKCtr = 1 To mxC
                            CallByName(actSht.Cells(tagR, tagC + tmpKCtr), ResourceStrings.StringTable.GetString(21678), CallType.Let, tmpStr1)
                        Next
                    End If
                End If

                '按列排列
                If JdRZx.Checked Then
                    tmpKC = 0
                    tmpList3 = New List(Of Object)
                    wntC = 0
                    For Each tmpK In myDic.Keys
                        tmpList3 = myDic(tmpK)
                        wntC = Math.Max(wntC, tmpList3.Count)
                        CallByName(actSht.Cells(tagR, subR + tagC + tmpKC), ResourceStrings.StringTable.GetString(44630), CallType.Let, tmpK)
                        ' The list is turned into a one-column array so the values run down the
                        ' column.
                        CallByName(CallByName(actSht.Cells(tagR + 1, subR + tagC + tmpKC), ResourceStrings.StringTable.GetString(112580), CallType.Get, tmpList3.Count, 1), ResourceStrings.StringTable.GetString(44630), CallType.Let, ExcelHelper.ToTwoDimensionalArray(tmpList3.ToArray()))
                        tmpKC += 1
                    Next
                    ' Same sizing as row mode with rows and columns swapped.
                    tagRng = tagRng.Resize(wntC + 1, myDic.Keys.Count + subR)
                    tagRng.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    tagRng.Interior.ColorIndex = 24
                    tagRng.HorizontalAlignment = Excel.Constants.xlCenter
                    If subR = 1 Then
                        CallByName(tagRng.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Let, CallByName(theRng.Cells(1, 1), ResourceStrings.StringTable.GetString(44630), CallType.Get))
                        tmpStr2 = CStr(ExcelHelper.ReadCellValue(CallByName(theRng.Cells(1, 2), ResourceStrings.StringTable.GetString(44630), CallType.Get), True, False))
                        For tmpKC = 1 To wntC
                            ' Here the value title runs down the first column beside each value
                            ' row.
                            CallByName(actSht.Cells(tagR + tmpKC, tagC), ResourceStrings.StringTable.GetString(21678), CallType.Let, tmpStr2)
                        Next
                    End If
                End If

                AddinGlobals.ExcelApp.ScreenUpdating = True
                actSht.Activate()
                ShowMessage(ResourceStrings.StringTable.GetString(112596))
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                MsgBox(ResourceStrings.StringTable.GetString(112618), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ' Any failure ends the run after showing the error and releasing COM objects.
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub
    End Class
End Namespace
