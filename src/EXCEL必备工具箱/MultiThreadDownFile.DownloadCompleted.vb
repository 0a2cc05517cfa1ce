Namespace EXCEL必备工具箱
    ' The completion handler Down attaches.
    Partial Public Class MultiThreadDownFile
        ' A failed or cancelled download records its address in ErrUri; either way the file is finished.
        Private Sub myWebclient_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
            If e.Error IsNot Nothing OrElse e.Cancelled Then ErrUri = Url
            Finished = True
        End Sub
    End Class
End Namespace
