Namespace EXCEL必备工具箱
    ' The names its code reads under other spellings.
    Partial Public Class TranslateForm

        ' The "write in place" option, paired with RadioEngineTwo (write to the right).
        Private ReadOnly Property WZ1 As RadioButton
            Get
                Return RadioEngineOne
            End Get
        End Property

        ' The cookie-jar web-form client is SubmitForm (target language first): the engine whose
        ' jar TranslateButtonClick makes before its loop.
        Private Function TranslateYouDao(fromLang As String, toLang As String, text As String) As String
            Return SubmitForm(toLang, fromLang, text)
        End Function

        Private Sub SetRunningState(busy As Boolean)
            SetBusy(busy)
        End Sub

        Private Shared Function IsNullOrEmptyValue(value As Object) As Boolean
            Return value Is Nothing OrElse CStr(value) = ""
        End Function

        Private Shared Sub ClearErrorState()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' Commits the undo backup that BackupRange took, under the given caption.
        Private Shared Sub OpenUrl(caption As String)
            SheetExport.ExcelSheetExporter.CommitBackup(caption)
        End Sub

        Private Shared Sub ShowMessage(key As String, value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub

        Private Shared Sub Bribevan_IE(url As String)
            Process.Start(url)
        End Sub

        Private Shared Sub ThrowError(form As Form)
            ExcelExport.AddinGlobals.InitializeForm(form)
        End Sub
    End Class
End Namespace
