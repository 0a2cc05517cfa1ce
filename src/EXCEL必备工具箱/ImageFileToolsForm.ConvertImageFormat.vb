Imports System.IO

Namespace EXCEL必备工具箱
Partial Public Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleStartup(sender As Object, e As EventArgs)
        If Not _cancelRequested Then
            BooleanSetter.Bind(GetTmXq1(Me), True, BooleanSetter.Checked)
            If ObjectComparer.Evaluate(GetTmChkZml(Me), ObjectComparer.DocumentGlyph) Then
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(221072), ResourceStrings.StringTable.GetString(10170))
            Else
                ProcessPair(GetText(221072), "")
            End If
        End If
    End Sub

    Private Sub SaveAlphaSetting(sender As Object, e As EventArgs)
        If Not _cancelRequested Then
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(221108), SharedHolder69.Invoke(ObjectMemberAccessor.Invoke(TM_alpha, ObjectMemberAccessor.Instance01), SharedHolder69.Instance01))
        End If
    End Sub

    Private Sub ConvertImageFiles(sender As Object, e As EventArgs)
        Try
            Dim imgFormat As Imaging.ImageFormat = Nothing
            Dim files As List(Of String) = Validation.ExcelHelper.SelectFiles(ObjectComparer.Evaluate(GetZhXq1(Me), ObjectComparer.VideoGlyph), ObjectComparer.Evaluate(ZH_chkZML, ObjectComparer.DocumentGlyph), ResourceStrings.StringTable.GetString(221378), "", ResourceStrings.StringTable.GetString(221974), ResourceStrings.StringTable.GetString(222000))
            ' Nothing ends the run silently, while an empty list gets an explanatory message
            ' first.
            If files Is Nothing Then
                MethodCaller.ApplyAction(Me, MethodCaller.Refresh)
                Exit Sub
            End If
            If files.Count = 0 Then
                SharedHolder29.Invoke(ResourceStrings.StringTable.GetString(221500), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380), SharedHolder29.Instance01)
                MethodCaller.ApplyAction(Me, MethodCaller.Refresh)
                Exit Sub
            End If
            If SharedHolder29.Invoke(ResourceStrings.StringTable.GetString(222020), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380), SharedHolder29.Instance01) <> MsgBoxResult.Yes Then
                MethodCaller.ApplyAction(Me, MethodCaller.Refresh)
                Exit Sub
            End If

            Dim fmtText As String = SharedHolder13.Invoke(ZH_cbFormat, SharedHolder13.Instance07)
            ' Each combo entry maps to one image format; text matching no case leaves imgFormat as
            ' Nothing.
            Select Case fmtText
                Case CStr(GetText(27338))
                    imgFormat = SharedHolder123.Invoke(SharedHolder123.Instance02)
                Case ResourceStrings.StringTable.GetString(27360)
                    imgFormat = SharedHolder123.Invoke(SharedHolder123.Instance01)
                Case CStr(GetText(27380))
                    imgFormat = SharedHolder123.Invoke(SharedHolder123.Instance03)
                Case CStr(GetText(216868))
                    imgFormat = SharedHolder123.Invoke(SharedHolder123.Instance04)
                Case ResourceStrings.StringTable.GetString(27370)
                    imgFormat = SharedHolder123.Invoke(SharedHolder123.Instance05)
            End Select

            Dim count As Integer = 0
            ' The bar's maximum equals the number of selected files and its value restarts at 0,
            ' so the bar fills fully even when files are skipped.
            NumberSetter.Bind(ZH_ProgressBar1, files.Count, NumberSetter.Maximum)
            BooleanSetter.Bind(GetZhProgressBar1(Me), True, BooleanSetter.Visible)
            NumberSetter.Bind(ZH_ProgressBar1, 0, NumberSetter.Value)
            ' The loop below stops at the start of any file once _isBusy is true; clearing it here
            ' keeps an earlier stop from ending this run before it starts.
            _isBusy = False
            NameTextSetter.Bind(GetZhChange(Me), CStr(GetText(221202)), NameTextSetter.Text)
            MethodCaller.ApplyAction(Me, MethodCaller.Refresh)

            For Each filePath As String In files
                Dim bar As ProgressBar = ZH_ProgressBar1
                ' Advanced before the skip checks, so skipped files still move the bar.
                NumberSetter.Bind(bar, ControlPropertyHelper.Invoke(bar, ControlPropertyHelper.Instance01) + 1, NumberSetter.Value)
                RuntimeCaller.Handle(RuntimeCaller.DoEvents)
                If _isBusy Then
                    Exit Sub
                End If
                MethodCaller.ApplyAction(Me, MethodCaller.Refresh)

                ' Files already in the chosen format are skipped and are not counted.
                If SharedHolder13.Invoke(SharedHolder14.GetMessageText(filePath, SharedHolder14.Instance04), SharedHolder13.Instance02) = StaticHolder982.Invoke(ResourceStrings.StringTable.GetString(16858), SharedHolder13.Invoke(GetFormatCombo(Me), SharedHolder13.Instance07), StaticHolder982.Instance01) Then
                    Continue For
                End If

                Dim img As Image = Nothing
                ' Empty files are skipped without any attempt to load them.
                If FileLengthProvider.Invoke(New FileInfo(filePath), FileLengthProvider.Instance01) = 0L Then
                    Continue For
                End If

                Try
                    img = SharedHolder117.Invoke(filePath, SharedHolder117.Instance01)
                Catch ex As Exception
                    Dim repairMsg As String = RIclass.RepairImage(filePath)
                    ' An empty message means the repair succeeded; if the reload still fails, the
                    ' outer handler ends the whole run.
                    If repairMsg = "" Then
                        img = SharedHolder117.Invoke(filePath, SharedHolder117.Instance01)
                    Else
                        Dim answer As MsgBoxResult = SharedHolder29.Invoke(StringJoiner.Invoke(New String() {CStr(GetText(31050)), filePath, ResourceStrings.StringTable.GetString(31064), repairMsg, ResourceStrings.StringTable.GetString(31120)}, StringJoiner.PngCodec), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380), SharedHolder29.Instance01)
                        ' Yes skips only this file, No ends the run, and any other answer leaves
                        ' img as Nothing.
                        If answer = MsgBoxResult.Yes Then
                            Continue For
                        ElseIf answer = MsgBoxResult.No Then
                            MethodCaller.Bind(Me, MethodCaller.Close)
                            Exit Sub
                        End If
                    End If
                End Try

                ' Ending here skips the summary and leaves the progress bar shown.
                If img Is Nothing Then
                    Exit Sub
                End If

                ' Only images that pass CheckImage are written and counted; the output path is
                ' derived from the source path.
                If Validation.ExcelHelper.CheckImage(img) IsNot Nothing Then
                    Dim newPath As String = StaticHolder982.Invoke(filePath, SharedHolder13.Invoke(GetFormatCombo(Me), SharedHolder13.Instance07), StaticHolder982.Instance03)
                    ImageSaver.Invoke(img, newPath, imgFormat, ImageSaver.Save)
                    count += 1
                End If
                MethodCaller.ApplyAction(img, MethodCaller.Dispose)
            Next

            NameTextSetter.Bind(GetZhChange(Me), ResourceStrings.StringTable.GetString(216986), NameTextSetter.Text)
            BooleanSetter.Bind(ZH_ProgressBar1, False, BooleanSetter.Visible)
            SharedHolder29.Invoke(StringFormatter.Invoke(ResourceStrings.StringTable.GetString(222092), count, StringFormatter.Instance01), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380), SharedHolder29.Instance01)
            If count > 0 Then
                ' This uses the first selected file even if that file was skipped, and runs only
                ' when at least one file was converted.
                ProcessStarter.Invoke(SharedHolder14.GetMessageText(files(0), SharedHolder14.Instance06), ProcessStarter.Start)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ShowError()
        End Try
    End Sub

    Private Sub OnCancelClick(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OnExitClick(sender As Object, e As EventArgs)
        ApplyOption(Me)
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs)
        If Not _cancelRequested Then
            BooleanSetter.Bind(GetZhXq1(Me), True, BooleanSetter.Checked)
        End If
    End Sub

    Private Sub OnFormClosing(sender As Object, e As EventArgs)
        If Not _cancelRequested Then
            BooleanSetter.Bind(GetFblXq1(Me), True, BooleanSetter.Checked)
        End If
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OnQuitClick(sender As Object, e As EventArgs)
        ApplyOption(Me)
    End Sub
End Class
End Namespace
