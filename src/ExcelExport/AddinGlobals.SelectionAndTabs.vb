' Helpers for Windows Forms dialogs in the Excel add-in. 选定区域 hides the calling form while Excel
' prompts the user for a range, reshapes the pick according to RangeType, then stores it in Rng
' and writes its address to a text box. DrawTabHeader owner-draws one tab header so the selected
' tab stands out. The two structures only group strings.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelExport
Partial Module AddinGlobals

    ''' <summary>
    ''' TS is passed by value, so the hint added for RangeType never reaches the caller. If the
    ''' prompt is cancelled or returns a non-range, Rng and MyTextBox are left unchanged.
    ''' </summary>
    Public Sub 选定区域(ByRef ThisForm As System.Windows.Forms.Form, ByRef MyTextBox As TextBox, ByRef Rng As Excel.Range, TS As String, Optional RangeType As Integer = 4, Optional IsXD As Boolean = True)
        Try
            Dim Sel2 As Object
            If ThisForm IsNot Nothing Then ShowFrmInVisible(ThisForm)
            Sel2 = Nothing
            Select Case RangeType
                Case 1
                    TS = TS & "(必须选择一列或多列)"
                Case 2
                    TS = TS & "(必须选择一行或多行)"
                Case 3
                    TS = TS & "(必须选择一个矩形区域)"
                Case 4
                    TS = TS & "(可以选择不连续的多个矩形区域)"
            End Select
            ' Type 8 makes Excel's InputBox return a Range reference instead of text.
            Sel2 = ExcelApp.InputBox(TS, "选择数据源", , , , , , 8)
            If TypeName(Sel2) = ResourceStrings.StringTable.GetString(8906) Then
                Select Case RangeType
                    Case 1
                        Sel2 = CallByName(Sel2, ResourceStrings.StringTable.GetString(112566), CallType.Get, 1)
                    Case 2
                        Sel2 = CallByName(CallByName(Sel2, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1), ResourceStrings.StringTable.GetString(193948), CallType.Get, 1)
                    Case 3
                        Sel2 = CallByName(CallByName(Sel2, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1), ResourceStrings.StringTable.GetString(132526), CallType.Get, 1)
                    Case 4
                        Dim acell As Excel.Range
                        ' For a free selection (RangeType 4), a lone merged cell is widened to its
                        ' whole merge area. Picking one cell of a merged A1:C1 block therefore
                        ' yields A1:C1.
                        For Each acell In CallByName(Sel2, ResourceStrings.StringTable.GetString(50160), CallType.Get)
                            If Validation.ExcelHelper.CountCells(acell) = 1 AndAlso CBool(acell.MergeCells) Then
                                Sel2 = ExcelApp.Union(Sel2, acell.MergeArea)
                            End If
                        Next
                End Select
                ' IsXD True gives a relative address such as A1:B3; False gives the absolute form
                ' $A$1:$B$3.
                If MyTextBox IsNot Nothing Then MyTextBox.Text = CStr(IIf(IsXD, Sel2.Address(False, False), Sel2.Address()))
                Rng = Sel2
            End If
            If ThisForm IsNot Nothing Then ShowFrmVisible(ThisForm)
        Catch ex As Exception
            ' The form is restored on failure too, so an error never leaves it hidden.
            If ThisForm IsNot Nothing Then ShowFrmVisible(ThisForm)
            ReportError()
        End Try
    End Sub

    Public Sub DrawTabHeader(ByRef ThisForm As System.Windows.Forms.Form, ByRef MyTabControl As TabControl, ByVal e As DrawItemEventArgs)
        Try
            Dim bsh As SolidBrush = Nothing
            Dim fontBrush As SolidBrush = Nothing
            ' The header whose index equals SelectedIndex gets a white fill and blue text. Every
            ' other header uses the form's back colour and black text.
            Select Case e.Index
                Case MyTabControl.SelectedIndex
                    bsh = New SolidBrush(Color.White)
                    fontBrush = New SolidBrush(Color.Blue)
                Case Else
                    bsh = New SolidBrush(ThisForm.BackColor)
                    fontBrush = New SolidBrush(Color.Black)
            End Select
            Dim format As New StringFormat()
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            Dim rect As Rectangle = MyTabControl.GetTabRect(e.Index)
            e.Graphics.FillRectangle(bsh, rect)
            ' The caption is centred both ways inside the tab's own rectangle, using the form's
            ' font.
            e.Graphics.DrawString(MyTabControl.TabPages(e.Index).Text, ThisForm.Font, fontBrush, rect, format)
            format.Dispose()
            bsh.Dispose()
            fontBrush.Dispose()
        Catch ex As Exception
            ReportError()
        End Try
    End Sub

    Public Structure NamePair
        Public Key As String
        Public Value As String
    End Structure

    Public Structure ProgressTracker
        Public FirstText As String
        Public SecondText As String
        Public ThirdText As String
    End Structure

End Module

End Namespace
