Namespace EXCEL必备工具箱
    ' The MeasureItem handler the constructor attaches.
    Partial Public Class dsFavorite
        ' Each entry is as high as its text wrapped to the list's width, as DShistory measures its list.
        Private Sub ListBox1_MeasureItem(sender As Object, e As MeasureItemEventArgs)
            If e.Index < 0 Then Return
            Using g As Graphics = ListBox1.CreateGraphics()
                Dim scale As Double = g.DpiX / 96
                Dim test As SizeF = g.MeasureString(ListBox1.Items(e.Index).ToString(), ListBox1.Font, CInt(ListBox1.Width - 4 * scale))
                e.ItemHeight = CInt(CInt(test.Height) + scale * 10)
            End Using
        End Sub
    End Class
End Namespace
