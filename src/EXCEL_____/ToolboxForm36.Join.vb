Namespace EXCEL必备工具箱
    ' Joins ToolboxForm36 (the author dialog About opens): the two handlers its constructor attaches.
    Partial Public Class ToolboxForm36
        ' "中文版主页": the project page, the one About's project link opens.
        Private Sub Command1_Click(sender As Object, e As EventArgs)
            Try
                Process.Start(CStr(DecodeText(675974)))
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        ' Nothing of this handler's body survived; closing the dialog needs nothing more.
        Private Sub ToolboxForm36_FormClosing(sender As Object, e As FormClosingEventArgs)
        End Sub
    End Class
End Namespace
