Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The names its code reads under other spellings, and the
    ' random-number tab's generator, which no piece holds.
    Partial Public Class RandomDataForm

        ' The sum-fill tab's range box is tFT_QY.
        Private ReadOnly Property FT_QY As TextBox
            Get
                Return tFT_QY
            End Get
        End Property

        ' SyncTextScroll keeps SJS_Text1 in step with VScroll1, as SyncVerticalScroll does for the second pair.
        Private Shared Function GetInputTextOne(form As RandomDataForm) As TextBox
            Return form.SJS_Text1
        End Function

        Private Shared Function GetInputScrollOne(form As RandomDataForm) As VScrollBar
            Return form.VScroll1
        End Function

        ' The value SJS_Load stores: the tab's decimals box.
        Private Shared Function GetSourceControl(form As RandomDataForm) As NumericUpDown
            Return form.SJS_NumericUpDown1
        End Function

        Private Shared Sub ForwardTwoStrings(key As String, value As Object)
            ExcelExport.AddinGlobals.SaveSetting(key, CStr(value))
        End Sub

        Private Shared Sub ProcessObject(form As Form)
            ExcelExport.AddinGlobals.InitializeForm(form)
        End Sub

        ' Commits the undo backup that PrepareRange took, under the given caption.
        Private Shared Sub ProcessString(caption As String)
            SheetExport.ExcelSheetExporter.LogAction(caption)
        End Sub

        Private Shared Sub RunDefaultAction()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' The random-number tab: fills its range (the one picked, else the address in its box) with
        ' random numbers from the first value to the second, rounded to the chosen decimals.
        Private Sub ForwardClick(sender As Object, e As EventArgs)
            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
                If rng_SJS_TC1 Is Nothing Then
                    rng_SJS_TC1 = ExcelExport.AddinGlobals.ExcelApp.Range(Trim(SJS_TextBox1.Text))
                End If
                Dim low As Double = CDbl(SJS_Text1.Text)
                Dim high As Double = CDbl(SJS_Text2.Text)
                Dim digits As Integer = CInt(SJS_NumericUpDown1.Value)
                Dim data As Object(,) = New Object(rng_SJS_TC1.Rows.Count - 1, rng_SJS_TC1.Columns.Count - 1) {}
                Randomize()
                For row As Integer = 0 To rng_SJS_TC1.Rows.Count - 1
                    For col As Integer = 0 To rng_SJS_TC1.Columns.Count - 1
                        data(row, col) = Math.Round(low + Rnd() * (high - low), digits)
                    Next
                Next
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                SheetExport.ExcelSheetExporter.PrepareRange(rng_SJS_TC1, 0)
                rng_SJS_TC1.Value = data
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                ProcessString(TabControl1.SelectedTab.Text)
            Catch ex As Exception
                RunDefaultAction()
            End Try
        End Sub
    End Class
End Namespace
