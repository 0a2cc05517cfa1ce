' Hides the form, asks Excel for a range with the input box, reshapes the picked range by kind,
' writes its address to the text box and returns it through the ByRef Rng argument, then shows the
' form again. Tab headers are owner-drawn: the selected tab is white with black text, and the
' others use the form's back color with ThisForm_ForeColorPDQuery text. Errors in both routines go
' to Error_trap.
Option Strict Off
Option Explicit On
Imports System.Drawing

Namespace App.Utilities
Partial Module AddInState

    Public Sub 选定区域(ByRef ThisForm As System.Windows.Forms.Form, ByRef MyTextBox As System.Windows.Forms.TextBox _
    , ByRef Rng As Microsoft.Office.Interop.Excel.Range, ByVal TS As String, Optional ByVal RangeType As Integer = 4 _
    , Optional ByVal IsXD As Boolean = True)
        'MyTextBox 文本框会显示选定区域的地址
        'RangeType  1表示单元格，2表示行，3表示列,4表示区域,选择区域的时候，如有合并单元格，则将Rng扩大
        Try
            If Not ThisForm Is Nothing Then ThisForm.Hide()
            Dim xRng As Object = Nothing

            Select Case RangeType
                Case 1
                    TS = TS & "(请选择一个单元格）"
                Case 2
                    TS = TS & "(请选择一行或多行）"
                Case 3
                    TS = TS & "(请选择一列或多列）"
                Case 4
                    TS = TS & "(请选择区域）"
            End Select

            ' Type 8 returns a Range when cells are picked; Cancel returns False, so the TypeName
            ' test fails and Rng keeps its old value.
            xRng = ExcelApp.InputBox(TS, "选定区域", , , , , , 8)
            If TypeName(xRng) = "Range" Then
                Select Case RangeType
                    Case 1
                        ' Keeps only the first cell of the pick.
                        xRng = xRng.Item(1)
                    Case 2 '行
                        ' Every picked row is kept when several rows are selected.
                        xRng = xRng.EntireRow
                    Case 3
                        xRng = xRng.EntireColumn
                    Case 4
                        ' Each merged cell's whole merge area is unioned in, so picking B2 inside
                        ' merged B2:C3 yields B2:C3.
                        For Each m As Microsoft.Office.Interop.Excel.Range In xRng.Cells
                            If m.MergeCells Then
                                xRng = ExcelApp.Union(xRng, m.MergeArea)
                            End If
                        Next
                End Select

                If Not MyTextBox Is Nothing Then
                    ' IsXD True gives a relative address such as "B2:C3"; False gives "$B$2:$C$3".
                    MyTextBox.Text = IIf(IsXD, xRng.Address(False, False), xRng.Address)
                End If

                Rng = xRng
            End If

            ' The form is shown again on success and in the Catch, so a failed pick does not leave
            ' it hidden.
            If Not ThisForm Is Nothing Then ThisForm.Show()
        Catch ex As Exception
            If Not ThisForm Is Nothing Then ThisForm.Show()
            Error_trap()
        End Try
    End Sub

    Public Sub DrawTabItem(ByRef ThisForm As System.Windows.Forms.Form, ByRef MyTabControl As System.Windows.Forms.TabControl, e As System.Windows.Forms.DrawItemEventArgs)

        Try
            Dim sf As StringFormat, b As System.Drawing.SolidBrush
            Dim b1 As System.Drawing.SolidBrush
            b = Nothing
            b1 = Nothing
            With MyTabControl
                Select Case True
                    ' Only the tab being drawn that is also the selected one gets the white fill.
                    Case e.Index = .SelectedIndex
                        b = New SolidBrush(Color.White)
                        b1 = New SolidBrush(Color.Black)
                    Case Else
                        b = New SolidBrush(ThisForm.BackColor)
                        b1 = New SolidBrush(ThisForm_ForeColorPDQuery)
                End Select
            End With

            With MyTabControl
                sf = New StringFormat()
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center

                Dim r As Rectangle = .GetTabRect(e.Index)
                e.Graphics.FillRectangle(b, r)
                ' The text is centered both ways inside the tab rectangle by sf.
                e.Graphics.DrawString(.TabPages(e.Index).Text, ThisForm.Font, b1, r, sf)
                sf.Dispose()
                b.Dispose()
                b1.Dispose()

            End With

        Catch ex As Exception
            Error_trap()
        End Try

    End Sub

    ''' <summary>
    ''' Plain value holders with no behavior of their own.
    ''' </summary>
    Public Structure HelperItem
        Dim Key As String
        Dim Value As String
    End Structure

    Public Structure HelperRecord
        Dim Caption As String
        Dim Text As String
        Dim Hint As String
    End Structure

End Module
End Namespace
