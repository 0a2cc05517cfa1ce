Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Partial Public Class RandomDataForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFillClick(sender As Object, e As EventArgs)
        Dim digits As Integer
        Dim content As String
        Dim total As Double
        Dim cellCount As Integer
        Dim fluctuation As Integer
        Dim values As List(Of Double)
        Dim lowValue, highValue As Double
        Dim rd As Random
        Dim rest As Double
        Dim share As Double
        Dim newValue As Double
        Dim tries As Integer
        Dim pick As Integer
        Dim index As Integer
        Dim data As Object(,)
        Try
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub

            ' Math.Round accepts digits only from 0 to 15. Any other value throws, and the Catch
            ' handles it.
            digits = CInt(CDbl(Me.FT_XSW.Text))
            content = Trim(Me.FT_V.Text)
            If content = "" Then
                MsgBox(ResourceStrings.StringTable.GetString(470488), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            content = content.Replace(ResourceStrings.StringTable.GetString(12048), "")
            content = content.Replace(ResourceStrings.StringTable.GetString(56154), "")
            If Not IsNumeric(content) Then
                MsgBox(ResourceStrings.StringTable.GetString(470526), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            total = CDbl(content)
            If total <= 0 Then
                MsgBox(ResourceStrings.StringTable.GetString(470574), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            If digits = 0 Then
                If total <> CInt(total) Then
                    MsgBox(ResourceStrings.StringTable.GetString(470612), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
            End If
            If _excelRange3 Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(470676), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            ' Whole-column and whole-row selections are refused.
            If _excelRange3.Rows.Count = _excelRange3.EntireColumn.Rows.Count OrElse _excelRange3.Columns.Count = _excelRange3.EntireRow.Columns.Count Then
                MsgBox(ResourceStrings.StringTable.GetString(470720), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            fluctuation = Me.FT_LS.Value
            cellCount = CInt(Validation.ExcelHelper.CountCells(_excelRange3))
            If digits = 0 Then
                ' With no decimals, the total must be greater than the cell count.
                If cellCount >= total Then
                    MsgBox(ResourceStrings.StringTable.GetString(470762), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
            End If

            values = New List(Of Double)
            If cellCount = 1 Then
                values.Add(total)
            Else
                ' Each value falls within ±fluctuation×10% of an even share. For example, a total
                ' of 100 over 4 cells with fluctuation 2 gives a low of 20 and a high of 30.
                lowValue = total * (1 - fluctuation / 10) * (1 / cellCount)
                highValue = total * (1 + fluctuation / 10) * (1 / cellCount)
                lowValue = Math.Round(lowValue, digits)
                highValue = Math.Round(highValue, digits)

                rd = New Random(Guid.NewGuid.GetHashCode)
                Randomize()
                For i As Integer = 0 To cellCount - 1
                    values.Add(Math.Round(Rnd() * (highValue - lowValue), digits) + lowValue)
                Next

                rest = Math.Round(total - values.Sum(), 6)
                newValue = 0
                tries = 0
                ' Each pass spreads the remaining difference evenly over all cells and rounds
                ' again. The remainder is rounded to 6 places so floating-point noise does not
                ' keep the loop running, and there are at most 101 passes.
                Do While rest <> 0 AndAlso tries <= 100
                    share = rest / cellCount
                    For j As Integer = 0 To cellCount - 1
                        newValue = values(j) + share
                        ' A change that would make a cell zero or negative is skipped. That cell
                        ' keeps its value, and its part of the remainder is left for the next
                        ' pass.
                        If newValue > 0 Then values(j) = Math.Round(newValue, digits)
                    Next
                    rest = Math.Round(total - values.Sum(), 6)
                    tries += 1
                    ' tries is already at least 1 here, so the loop stops once the remainder is at
                    ' most half an average share. For example, 100 over 4 cells stops when rest <=
                    ' 12.5, and any negative rest also stops it.
                    If tries >= 1 AndAlso rest <= total / cellCount / 2 Then Exit Do
                Loop

                ' Whatever is left goes to one randomly picked cell so the values add up to the
                ' total.
                If rest <> 0 Then
                    pick = rd.Next(0, cellCount)
                    values(pick) += rest
                End If
            End If

            index = 0
            ' Values are placed row by row, and the whole block is written in one assignment.
            data = New Object(_excelRange3.Rows.Count - 1, _excelRange3.Columns.Count - 1) {}
            For row As Integer = 1 To _excelRange3.Rows.Count
                For col As Integer = 1 To _excelRange3.Columns.Count
                    data(row - 1, col - 1) = values(index)
                    index += 1
                Next
            Next

            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            SheetExport.ExcelSheetExporter.PrepareRange(_excelRange3, 0)
            _excelRange3.Value = data
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            SheetExport.ExcelSheetExporter.LogAction(ResourceStrings.StringTable.GetString(470830))
            If Not ExcelExport.AddinGlobals.IsInitialized Then Me.Close()
            MsgBox(ResourceStrings.StringTable.GetString(470846), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            RunDefaultAction()
        End Try
    End Sub

    Private Sub OnCancelClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ProcessObject(Me)
    End Sub

    Private Sub OnPickRangeClick(sender As Object, e As EventArgs)
        Try
            Me.Hide()
            Dim selected As Object = Nothing
            ' Type 8 makes the input box return a cell reference, or False on cancel.
            selected = ExcelExport.AddinGlobals.ExcelApp.InputBox(ResourceStrings.StringTable.GetString(453476), ResourceStrings.StringTable.GetString(380), Type:=8)
            If selected.ToString = ResourceStrings.StringTable.GetString(8906) Then
                _excelRange3 = CType(CallByName(selected, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1), Excel.Range)
                Me.FT_QY.Text = _excelRange3.Address(False, False, Excel.XlReferenceStyle.xlA1)
            End If
            Me.Show()
        Catch ex As Exception
            RunDefaultAction()
        End Try
    End Sub

    Private Sub OnSecondIndexChanged(sender As Object, e As EventArgs)
        Try
            Dim x1 As Decimal = CDbl(Me.SJS_Text2.Text)
            ' Text that does not parse is ignored, so typing half a number raises nothing.
            If x1 < Me.VScroll2.Maximum - 1 Then Me.VScroll2.Value = x1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnFirstIndexChanged(sender As Object, e As EventArgs)
        Try
            Dim x1 As Decimal = CDbl(Me.SJS_Text1.Text)
            If x1 < Me.VScroll1.Maximum - 1 Then Me.VScroll1.Value = x1
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
