' Backs a Windows form whose tabs each select a PDF task. Saved settings are loaded into the
' controls first, and the selected tab index is saved back whenever the tab changes. The run
' button dispatches on the tab index to a task routine. The file-processing routine drives a
' progress bar with SetControlsEnabled and the _stopRequested flag, which the message pump lets
' other handlers set mid-run.
Imports System.IO
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class PDF
    Inherits System.Windows.Forms.Form

    Private _pendingState As Object
    ''' <summary>
    ''' Checked once per file after DoEvents; cleared on use so the next run starts unstopped.
    ''' </summary>
    Private _stopRequested As Boolean
    Friend WithEvents SecondRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Button1 As System.Windows.Forms.Button

    Private Sub ProcessPdfInvoices(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            ' Val turns an empty or non-numeric saved value into 0, the first tab.
            TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(88640))))

            Dim mlName As String = ""
            mlName = AddinGlobals.ReadSetting(CStr(LoadResourceText(88664)))
            If Directory.Exists(mlName) Then
                PathTextBox.Text = mlName
            End If

            mlName = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(88684))
            If Directory.Exists(mlName) Then
                PictureTextBox.Text = mlName
            End If

            ' The box is checked for any saved value, including empty, except one exact resource
            ' string.
            If AddinGlobals.ReadSetting(CStr(LoadResourceText(88708))) <> CStr(LoadResourceText(2462)) Then
                BackupCheck.Checked = True
            Else
                BackupCheck.Checked = False
            End If

            mlName = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(88732))
            ' An empty saved value selects FirstRadio; any other value selects SecondRadio.
            If mlName = "" Then
                FirstRadio.Checked = True
            Else
                SecondRadio.Checked = True
            End If

            mlName = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(88750))
            If mlName <> CStr(LoadResourceText(10170)) Then
                OptionCheck.Checked = False
            Else
                OptionCheck.Checked = True
            End If

            ' Ties OptionCheck's enabled state to SecondRadio as loaded here.
            OptionCheck.Enabled = SecondRadio.Checked
            Me.KeyPreview = True
            ' OnModeChanged saves the tab index only while this holds False.
            _pendingState = False

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' True means busy: the mode group and run button are disabled and the progress bar shows; the
    ''' default False undoes this.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional ByVal bCancel As Boolean = False)
        ModeGroup.Enabled = Not bCancel
        ProgressBar1.Visible = bCancel
        Button1.Enabled = Not bCancel
    End Sub

    Private Sub OnModeChanged(ByVal sender As Object, ByVal e As EventArgs)
        If CStr(TabControl1.SelectedTab.Tag) = CStr(LoadResourceText(88004)) Then
            ModeGroup.Text = ResourceStrings.StringTable.GetString(88766)
            FirstRadio.Text = ResourceStrings.StringTable.GetString(88788)
        Else
            ModeGroup.Text = CStr(LoadResourceText(87326))
            FirstRadio.Text = ResourceStrings.StringTable.GetString(87412)
        End If
        If _pendingState = False Then
            ' Saves under the same setting key read at load, so the form reopens on this tab.
            CopyText(ResourceStrings.StringTable.GetString(88640), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub OnHelpRequested(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As EventArgs)
        ReleaseObject(Me)
    End Sub

    Private Sub ExecuteSelectedTask(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim files As New List(Of String)
            ' Indexes 1, 3 and 5 share MergePdfFiles, differing only in the third argument (False,
            ' omitted, True). An index outside 0 to 6 does nothing. Passing False for bAuto makes
            ' each routine ask for its own files.
            If TabControl1.SelectedIndex = 0 Then
                ProcessFiles(False, files)
            End If
            If TabControl1.SelectedIndex = 1 Then
                MergePdfFiles(False, files, False)
            End If
            If TabControl1.SelectedIndex = 2 Then
                ConvertFiles(False, files)
            End If
            If TabControl1.SelectedIndex = 3 Then
                MergePdfFiles(False, files)
            End If
            If TabControl1.SelectedIndex = 4 Then
                ExportToPdf(False, files)
            End If
            If TabControl1.SelectedIndex = 5 Then
                MergePdfFiles(False, files, True)
            End If
            If TabControl1.SelectedIndex = 6 Then
                读取PDF发票(False, files)
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' When bAuto is False the caller's list is replaced by the user's selection, so files must be
    ''' ByRef. Otherwise the list is used as passed.
    ''' </summary>
    Private Sub ProcessFiles(ByVal bAuto As Boolean, ByRef files As List(Of String))
        Dim bBackup As Boolean
        Dim okCount As Integer
        Try
            If Not bAuto Then
                files = Validation.ExcelHelper.SelectFiles(SecondRadio.Checked, OptionCheck.Checked, ResourceStrings.StringTable.GetString(16782), "", CStr(LoadResourceText(28018)), CStr(LoadResourceText(24354)))
                ' Nothing means the picker was dismissed, so the form is reactivated and the
                ' routine exits without a message; an empty list instead gets an informational
                ' message.
                If files Is Nothing Then
                    Me.Activate()
                    Exit Sub
                End If
                If files.Count = 0 Then
                    MsgBox(LoadResourceText(88814), MsgBoxStyle.Information, LoadResourceText(380))
                    Exit Sub
                End If
            End If

            Me.Activate()
            bBackup = BackupCheck.Checked
            okCount = 0
            ProgressBar1.Maximum = files.Count
            ProgressBar1.Value = 0
            SetControlsEnabled(True)

            For i As Integer = 0 To files.Count - 1
                ' The bar advances before the file is handled. With 5 files and a stop set during
                ' file 2, the check before file 3 finds it: the bar stays at 3, file 3 is skipped,
                ' and no summary appears.
                ProgressBar1.Value = ProgressBar1.Value + 1
                Application.DoEvents()
                If _stopRequested Then
                    ' Restores Excel's screen updating and alert prompts before leaving a stopped
                    ' run early.
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    _stopRequested = False
                    SetControlsEnabled(False)
                    Exit Sub
                End If
                ' Only files for which ProcessPdf returns True are counted in the summary.
                If ProcessPdf(files(i), bBackup) Then
                    okCount = okCount + 1
                End If
            Next

            SetControlsEnabled(False)
            MsgBox(String.Format(ResourceStrings.StringTable.GetString(88860), okCount), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
