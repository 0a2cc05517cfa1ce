' A checklist dialog: the user ticks items, can run the add-in's shared ApplyItems routine without
' closing, and leaves through btnExit, which sets IsExit, or ConfirmButton, which closes only when
' at least one item is checked.
Namespace EXCEL必备工具箱
Public Class ItemPickerForm
    ''' <summary>
    ''' Set True only by btnExit, so code reading it after the form closes can tell an exit from a
    ''' confirmation.
    ''' </summary>
    Public IsExit As Boolean = False

    Private Sub ItemPickerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
    End Sub

    Private Sub SelectionButtons_Click(sender As Object, e As EventArgs) Handles SelectAllButton.Click, ClearAllButton.Click
        Try
            Dim isChecked As Boolean = IIf(sender.Name = "SelectAllButton", False, True)
            For i As Integer = 0 To Me.CheckedListBox1.Items.Count - 1
                Me.CheckedListBox1.SetItemChecked(i, isChecked)
            Next
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Unlike the exit and confirm handlers, this leaves the form open for further changes.
        ExcelExport.AddinGlobals.ApplyItems(Me)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        IsExit = True
        Me.Close()
    End Sub

    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        Try
            ' With nothing checked, the message shows and the form stays open.
            If CheckedListBox1.CheckedItems.Count = 0 Then
                MsgBox("工作表未选择。", MsgBoxStyle.Information, "提示")
            Else
                Me.Close()
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
