Imports ExcelExport
Imports SheetExport
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class PairValuesForm
        Inherits System.Windows.Forms.Form

        Private Sub CompareButton_Click(sender As Object, e As EventArgs)
            Dim value2 As String
            Dim value1 As String
            Dim markColor As Boolean
            Dim clearSame As Boolean
            Dim app As Excel.Application
            Dim color As Integer
            Dim sheet1 As Excel.Worksheet
            Dim sheet2 As Excel.Worksheet
            Dim addresses2 As List(Of String)
            Dim values2 As List(Of String)
            Dim addresses1 As List(Of String)
            Dim values1 As List(Of String)
            Dim foundRange As Excel.Range
            Dim count As Integer

            Try
                Dim matched As String = CStr(GetLocalizedText(672842))
                value2 = ""
                value1 = ""
                markColor = Option1.Checked
                clearSame = Option3.Checked
                app = AddinGlobals.ExcelApp

                ' The second range is checked first, so its message shows when neither range has
                ' been chosen.
                If _selectedRange2 Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(672876), MsgBoxStyle.Critical, GetLocalizedText(380))
                    Exit Sub
                End If
                If _selectedRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(672920), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' ToOle gives the BGR integer that Interior.Color expects.
                color = ColorTranslator.ToOle(ResultLabel.BackColor)
                sheet2 = CType(_selectedRange2.Parent, Excel.Worksheet)
                sheet1 = CType(_selectedRange.Parent, Excel.Worksheet)

                If IsContentProtected(sheet2) Then
                    MsgBox(ResourceStrings.StringTable.GetString(124468), MsgBoxStyle.Information, GetLocalizedText(380))
                    Exit Sub
                End If
                If IsContentProtected(sheet1) Then
                    MsgBox(ResourceStrings.StringTable.GetString(124468), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ExcelSheetExporter.PrepareSheets(CType(_selectedRange2.Parent, Excel.Worksheet), CType(_selectedRange.Parent, Excel.Worksheet))
                ' Turned back on at the end and on every cancel path.
                app.ScreenUpdating = False
                ' The old fill is removed from the whole selection before it is shrunk, so marks
                ' from an earlier run do not survive outside the compared cells.
                _selectedRange2.Interior.ColorIndex = Excel.XlColorIndex.xlColorIndexNone
                _selectedRange.Interior.ColorIndex = Excel.XlColorIndex.xlColorIndexNone
                _selectedRange2 = ExcelHelper.ShrinkRange(_selectedRange2, 7)
                _selectedRange = ExcelHelper.ShrinkRange(_selectedRange, 7)
                TS.Text = CStr(GetLocalizedText(672964))
                ' Lets the form repaint the status text before the long read loop.
                Application.DoEvents()

                addresses2 = New List(Of String)
                addresses1 = New List(Of String)
                values2 = New List(Of String)
                values1 = New List(Of String)

                ' Values are read once into lists, and pairing works only on these copies. The
                ' sheets stay untouched until the colour or clear steps.
                For Each cell As Excel.Range In _selectedRange2
                    addresses2.Add(cell.Address(False, False, Excel.XlReferenceStyle.xlA1))
                    values2.Add(CStr(cell.Value))
                Next
                For Each cell As Excel.Range In _selectedRange
                    addresses1.Add(cell.Address(False, False, Excel.XlReferenceStyle.xlA1))
                    values1.Add(CStr(cell.Value))
                Next

                SetRunningState(True)
                ProgressBar1.Value = 0
                ' Maximum equals the loop count, so the one-per-row increment never passes it.
                ProgressBar1.Maximum = addresses2.Count
                Label32.Text = CStr(GetLocalizedText(672988))
                Application.DoEvents()

                '逐个配对两个区域中相同的值，配对后的值以标记替换
                For i As Integer = 0 To addresses2.Count - 1
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    Application.DoEvents()
                    ' A cancel restores the Excel settings and leaves at once. Colours or clears
                    ' already applied in an earlier step stay in place.
                    If _cancelRequested Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If
                    value2 = values2(i)
                    ' Pairing compares every cell with every cell, so the work grows with the
                    ' product of the two cell counts.
                    For j As Integer = 0 To addresses1.Count - 1
                        value1 = values1(j)
                        ' A paired value is overwritten with the marker text so it cannot pair a
                        ' second time. A cell whose own text already equals the marker is never
                        ' offered for pairing and is counted as paired in the later steps.
                        If value1 <> matched Then
                            ' CStr turns an empty cell into Nothing, and VB string equality treats
                            ' Nothing as "", so blank cells pair with blank cells.
                            If value2 = value1 Then
                                values2(i) = matched
                                values1(j) = matched
                                ' Each value in the second range takes at most one partner: the
                                ' first unpaired equal value in the first range's order. For
                                ' example, first range A,A,B and second range A,B,B leave the
                                ' second A of the first range and the second B of the second range
                                ' unpaired.
                                Exit For
                            End If
                        End If
                    Next
                Next

                '标注未配对的单元格
                If markColor Then
                    count = 0
                    foundRange = Nothing
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = addresses2.Count
                    For i As Integer = 0 To values2.Count - 1
                        ProgressBar1.Value = ProgressBar1.Value + 1
                        Application.DoEvents()
                        If _cancelRequested Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        value2 = values2(i)
                        ' Anything other than the marker was left unpaired.
                        If value2 <> matched Then
                            ' Cells are gathered into one Union so the fill is set in a single
                            ' call instead of once per cell. All addresses come from the same
                            ' sheet, as Union requires.
                            If foundRange Is Nothing Then
                                foundRange = sheet2.Range(addresses2(i))
                            Else
                                foundRange = AddinGlobals.ExcelApp.Union(foundRange, sheet2.Range(addresses2(i)))
                            End If
                            count = count + 1
                            Label32.Text = ResourceStrings.StringTable.GetString(673012) & count & CStr(GetLocalizedText(261516))
                        End If
                    Next
                    If foundRange IsNot Nothing Then
                        foundRange.Interior.Color = color
                    End If

                    count = 0
                    foundRange = Nothing
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = addresses1.Count
                    For i As Integer = 0 To values1.Count - 1
                        ProgressBar1.Value = ProgressBar1.Value + 1
                        Application.DoEvents()
                        If _cancelRequested Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        value1 = values1(i)
                        If value1 <> matched Then
                            If foundRange Is Nothing Then
                                foundRange = sheet1.Range(addresses1(i))
                            Else
                                foundRange = AddinGlobals.ExcelApp.Union(foundRange, sheet1.Range(addresses1(i)))
                            End If
                            count = count + 1
                            TS.Text = CStr(GetLocalizedText(673032)) & count & CStr(GetLocalizedText(261516))
                        End If
                    Next
                    If foundRange IsNot Nothing Then
                        foundRange.Interior.Color = color
                    End If
                End If

                '清除已配对的单元格内容
                If clearSame Then
                    count = 0
                    foundRange = Nothing
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = addresses2.Count
                    For i As Integer = 0 To values2.Count - 1
                        ProgressBar1.Value = ProgressBar1.Value + 1
                        Application.DoEvents()
                        If _cancelRequested Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        value2 = values2(i)
                        ' Only cells that found a partner are cleared.
                        If value2 = matched Then
                            If foundRange Is Nothing Then
                                foundRange = sheet2.Range(addresses2(i))
                            Else
                                foundRange = AddinGlobals.ExcelApp.Union(foundRange, sheet2.Range(addresses2(i)))
                            End If
                            count = count + 1
                            Label32.Text = CStr(GetLocalizedText(673052)) & count & CStr(GetLocalizedText(261516))
                        End If
                    Next
                    If foundRange IsNot Nothing Then
                        ' Setting Value to Nothing empties the contents but keeps the cell
                        ' formatting.
                        foundRange.Value = Nothing
                    End If

                    count = 0
                    foundRange = Nothing
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = addresses1.Count
                    For i As Integer = 0 To values1.Count - 1
                        ProgressBar1.Value = ProgressBar1.Value + 1
                        Application.DoEvents()
                        If _cancelRequested Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        value1 = values1(i)
                        If value1 = matched Then
                            If foundRange Is Nothing Then
                                foundRange = sheet1.Range(addresses1(i))
                            Else
                                foundRange = AddinGlobals.ExcelApp.Union(foundRange, sheet1.Range(addresses1(i)))
                            End If
                            count = count + 1
                            TS.Text = ResourceStrings.StringTable.GetString(673072) & count & CStr(GetLocalizedText(261516))
                        End If
                    Next
                    If foundRange IsNot Nothing Then
                        foundRange.Value = Nothing
                    End If
                End If

                ' Clears the per-cell count left over from the last step.
                Label32.Text = ""
                app.ScreenUpdating = True
                SetRunningState(False)
                app = Nothing

                If Option4.Checked Then
                    MsgBox(GetLocalizedText(673092), MsgBoxStyle.Information, GetLocalizedText(380))
                End If
                If Option2.Checked Then
                    MsgBox(ResourceStrings.StringTable.GetString(673118), MsgBoxStyle.Information, GetLocalizedText(380))
                End If
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                ExcelSheetExporter.LogAction(ResourceStrings.StringTable.GetString(673144))
            Catch ex As Exception
                AddinGlobals.ExcelApp.ScreenUpdating = True
                SetRunningState(False)
                MsgBox(ex.Message)
            End Try
        End Sub

    End Class
End Namespace
