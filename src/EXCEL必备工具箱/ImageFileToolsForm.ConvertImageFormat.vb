Imports System.IO

Namespace EXCEL必备工具箱
Partial Public Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleStartup(sender As Object, e As EventArgs)
        If Not _cancelRequested Then
            BooleanSetter.Bind(GetTmXq1(Me), True, BooleanSetter.Checked)
            If ControlStateReader.Evaluate(GetTmChkZml(Me), ControlStateReader.Checked) Then
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(221072), ResourceStrings.StringTable.GetString(10170))
            Else
                ProcessPair(GetText(221072), "")
            End If
        End If
    End Sub

    Private Sub SaveAlphaSetting(sender As Object, e As EventArgs)
        If Not _cancelRequested Then
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(221108), TextConverter.Invoke(PropertyReader.Invoke(TM_alpha, PropertyReader.Value), TextConverter.AsText))
        End If
    End Sub

    Private Sub ConvertImageFiles(sender As Object, e As EventArgs)
        Try
            Dim imgFormat As Imaging.ImageFormat = Nothing
            Dim files As List(Of String) = Validation.ExcelHelper.SelectFiles(ControlStateReader.Evaluate(GetZhXq1(Me), ControlStateReader.Checked), ControlStateReader.Evaluate(ZH_chkZML, ControlStateReader.Checked), ResourceStrings.StringTable.GetString(221378), "", ResourceStrings.StringTable.GetString(221974), ResourceStrings.StringTable.GetString(222000))
            ' Nothing ends the run silently, while an empty list gets an explanatory message
            ' first.
            If files Is Nothing Then
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                Exit Sub
            End If
            If files.Count = 0 Then
                MessageBoxShower.Invoke(ResourceStrings.StringTable.GetString(221500), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380), MessageBoxShower.ShowMessageBox)
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                Exit Sub
            End If
            If MessageBoxShower.Invoke(ResourceStrings.StringTable.GetString(222020), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380), MessageBoxShower.ShowMessageBox) <> MsgBoxResult.Yes Then
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                Exit Sub
            End If

            Dim fmtText As String = TextFunctions.Invoke(ZH_cbFormat, TextFunctions.Text)
            ' Each combo entry maps to one image format; text matching no case leaves imgFormat as
            ' Nothing.
            Select Case fmtText
                Case CStr(GetText(27338))
                    imgFormat = StaticValueReader.Invoke(StaticValueReader.Jpeg)
                Case ResourceStrings.StringTable.GetString(27360)
                    imgFormat = StaticValueReader.Invoke(StaticValueReader.Bmp)
                Case CStr(GetText(27380))
                    imgFormat = StaticValueReader.Invoke(StaticValueReader.Gif)
                Case CStr(GetText(216868))
                    imgFormat = StaticValueReader.Invoke(StaticValueReader.Png)
                Case ResourceStrings.StringTable.GetString(27370)
                    imgFormat = StaticValueReader.Invoke(StaticValueReader.Tiff)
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
            MethodCaller.ApplyAction(Me, MethodCaller.Show)

            For Each filePath As String In files
                Dim bar As ProgressBar = ZH_ProgressBar1
                ' Advanced before the skip checks, so skipped files still move the bar.
                NumberSetter.Bind(bar, PropertyReader.Invoke(bar, PropertyReader.Value) + 1, NumberSetter.Value)
                RuntimeCaller.Handle(RuntimeCaller.DoEvents)
                If _isBusy Then
                    Exit Sub
                End If
                MethodCaller.ApplyAction(Me, MethodCaller.Show)

                ' Files already in the chosen format are skipped and are not counted.
                If TextFunctions.Invoke(TextFunctions.GetMessageText(filePath, TextFunctions.GetExtension), TextFunctions.LowerCase) = TextOperations.Invoke(ResourceStrings.StringTable.GetString(16858), TextFunctions.Invoke(GetFormatCombo(Me), TextFunctions.Text), TextOperations.Concatenate) Then
                    Continue For
                End If

                Dim img As Image = Nothing
                ' Empty files are skipped without any attempt to load them.
                If PropertyReader.Invoke(New FileInfo(filePath), PropertyReader.Length) = 0L Then
                    Continue For
                End If

                Try
                    img = DrawingFactory.Invoke(filePath, DrawingFactory.FromFile)
                Catch ex As Exception
                    Dim repairMsg As String = RIclass.RepairImage(filePath)
                    ' An empty message means the repair succeeded; if the reload still fails, the
                    ' outer handler ends the whole run.
                    If repairMsg = "" Then
                        img = DrawingFactory.Invoke(filePath, DrawingFactory.FromFile)
                    Else
                        Dim answer As MsgBoxResult = MessageBoxShower.Invoke(StringJoiner.Invoke(New String() {CStr(GetText(31050)), filePath, ResourceStrings.StringTable.GetString(31064), repairMsg, ResourceStrings.StringTable.GetString(31120)}, StringJoiner.Concat), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380), MessageBoxShower.ShowMessageBox)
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
                    Dim newPath As String = TextOperations.Invoke(filePath, TextFunctions.Invoke(GetFormatCombo(Me), TextFunctions.Text), TextOperations.ChangeExtension)
                    ImageSaver.Invoke(img, newPath, imgFormat, ImageSaver.Save)
                    count += 1
                End If
                MethodCaller.ApplyAction(img, MethodCaller.Dispose)
            Next

            NameTextSetter.Bind(GetZhChange(Me), ResourceStrings.StringTable.GetString(216986), NameTextSetter.Text)
            BooleanSetter.Bind(ZH_ProgressBar1, False, BooleanSetter.Visible)
            MessageBoxShower.Invoke(TextOperations.Invoke(ResourceStrings.StringTable.GetString(222092), count, TextOperations.Format), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380), MessageBoxShower.ShowMessageBox)
            If count > 0 Then
                ' This uses the first selected file even if that file was skipped, and runs only
                ' when at least one file was converted.
                ProcessStarter.Invoke(TextFunctions.GetMessageText(files(0), TextFunctions.GetDirectoryName), ProcessStarter.Start)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnCancelClick(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OnExitClick(sender As Object, e As EventArgs)
        AddinGlobals.ShowHelp(Me)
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
        AddinGlobals.ShowHelp(Me)
    End Sub
End Class
End Namespace
