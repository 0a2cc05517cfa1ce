' Lets the user pick a cell through Excel's range InputBox, writes its address into RangeBox and
' caches KeywordBox's trimmed text, and also opens the mail setup window.
Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class DocumentPropertiesForm
        Inherits Form

        Private Sub OnMailLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            Try
                Dim wj As New MailSetup
                wj.Show()
                wj.Activate()
            Catch ex As Exception
                CatchMsg(ex)
            End Try
        End Sub

        Private Sub OnInputRangeClick(sender As Object, e As EventArgs)
            Try
                UserForm_Start(Me)
                Dim t1 As Object
                Dim t3 As Excel.Range
                ' Type 8 makes Excel return a Range; on Cancel it returns False instead.
                t1 = AddinGlobals.ExcelApp.InputBox(Prompt:="第一步：请输入【被检查】的关键词(如:保单号,35位流水号)", Title:=msgtitle, Type:=8)
                ' The form is shown again on both paths, so a cancel still brings it back.
                If Not TypeOf t1 Is Excel.Range Then
                    Me.Show()
                    Exit Sub
                End If
                Me.Show()
                t3 = t1
                ' Only the top-left cell is kept, so picking B2:D5 uses B2.
                t3 = t3.Cells(1)

                If t3 Is Nothing Then
                    MsgBox("没有在单元格输入任何文字，请重新运行！", vbOKOnly + vbInformation, vbt)
                    Exit Sub
                Else
                    ' Passing False twice gives "B2" rather than "$B$2".
                    RangeBox.Text = t3.Address(False, False, Excel.XlReferenceStyle.xlA1)
                    SaveCache("", KeywordBox.Text.Trim())
                End If

            Catch ex As Exception
                CatchMsg(ex)
            End Try
        End Sub
    End Class
End Namespace
