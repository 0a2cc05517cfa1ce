Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class CzDialog
    Inherits System.Windows.Forms.Form

    Private Function GetWorksheet(ByRef WorkC As Excel.Workbook, ByVal SheetName As String) As Excel.Worksheet

        Try
            Return CType(WorkC.Sheets(SheetName), Excel.Worksheet)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Sub AddKeywordClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            Dim SSS As String '用于保存需要输入的信息
            SSS = InputBox(GetIDMessage(143972), "", "", -1, -1)
            ' Cancel gives an empty string, which is ignored. Duplicates are skipped.
            If SSS <> "" Then
                If ListBox1.Items.Contains(SSS) = False Then
                    ListBox1.Items.Add(SSS)
                End If
            End If

        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub ExportListToSheet(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim Ksjssj As Object
        Ksjssj = Nothing
        Try
            If ListBox1.Items.Count = 0 Then
                MsgBox(GetIDMessage(143996), MsgBoxStyle.Information, GetIDMessage(380))
                Exit Sub
            End If
            ' A range can only be picked if a workbook is open.
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                AddinGlobals.ExcelApp.Workbooks.Add(Type.Missing)
            End If

            ' The form is hidden so the user can select cells on the sheet.
            Me.Hide()
            ' Type 8 makes Excel return a Range. Cancelling returns no Range, so nothing is
            ' written.
            Ksjssj = AddinGlobals.ExcelApp.InputBox(GetIDMessage(144028), GetIDMessage(380), Type:=8)
            If TypeName(Ksjssj) = GetIDMessage(8906) Then
                ' Resize keeps the selection's top-left cell and spans one row per keyword.
                ' Transpose turns the flat array into a column, so three keywords chosen at B2
                ' fill B2:B4.
                CType(Ksjssj, Excel.Range).Resize(ListBox1.Items.Count).Value = AddinGlobals.ExcelApp.WorksheetFunction.Transpose(ListBox1.Items.Cast(Of String)().ToArray())
            End If
            Me.Show()
        Catch ex As Exception
            Me.Show()
            AddinGlobals.RestoreExcelState()
        End Try


    End Sub

    Private Sub RunKeywordSearch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Try

            Dim SSS As New CZGZB_GetKeyWord
            SSS.Instance(Me)
            SSS.ShowDialog()
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try


    End Sub


    Private Sub UpdateControlState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radiofiles.CheckedChanged
        If wbThinkGeB.Checked Then
            Czml.Enabled = False
        Else
            Czml.Enabled = True

        End If
    End Sub

    Private Sub CheckWorkbookState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SC_R2.CheckedChanged, SC_R3.CheckedChanged, SC_R4.CheckedChanged
        ' Hint texts are only set here, never cleared.
        If SC_R2.Checked OrElse SC_R3.Checked Then
            SC_TS.Text = GetIDMessage(109878)
        End If
        If SC_R4.Checked Then
            SC_TS2.Text = GetIDMessage(144132)
        End If

    End Sub
End Class

End Namespace
