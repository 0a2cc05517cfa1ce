' Lets the user open Word's print setup dialog from this form and keeps that dialog in front.
' OpenPrintSetupDialog creates or reuses a cached Word instance, minimizes Excel, starts a timer
' and then shows the dialog. The timer calls TryCloseDialogWindow, which looks for the dialog
' window and makes it topmost. Button2_Click quits the cached Word instance.
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class PLDYword
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of timer ticks since the dialog was last opened. It is reset to zero before each
    ''' start of the timer.
    ''' </summary>
    Private _retryCount As Integer
    Private _suppressRadioCheck As Boolean
    ''' <summary>
    ''' Word instance reused across dialog openings until Button2_Click drops it.
    ''' </summary>
    Dim _wordApp As Word.Application

    Public WithEvents Command3 As Button

    ''' <summary>
    ''' Returns the index of the grid row whose on-screen rectangle contains the screen point (H,
    ''' r), or -1 if no row does.
    ''' </summary>
    Private Function FindMatchIndex(H As Integer, r As Integer) As Integer

        For i As Integer = 0 To DG.RowCount - 1 Step +1

            If DG.RectangleToScreen(DG.GetRowDisplayRectangle(i, False)).Contains(H, r) Then
                Return i
            End If

        Next i
        Return -1

    End Function

    Public Function ExistFileName(Row As DataGridViewRow(), S1 As String, S2 As String) As Boolean

        ExistFileName = False

        Try
            ' True when any row has S1 in its first cell and S2 in its second. Any exception
            ' during the comparison is swallowed, so the function then returns False.
            If (From WJM As DataGridViewRow In Row Where WJM.Cells(0).Value = S1 And WJM.Cells(1).Value = S2 Select WJM).Any Then
                ExistFileName = True
                Exit Function
            End If
        Catch ex As Exception
        End Try

    End Function

    Private Sub OnBrowseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            If _wordApp IsNot Nothing Then

                ' If Quit throws, the cached instance is still dropped so a fresh one is created
                ' on the next open.
                _wordApp.Quit()

            End If
            _wordApp = Nothing

        Catch ex As Exception
            _wordApp = Nothing
        End Try

    End Sub

    Private Sub SelectRadioButton2(sender As Object, e As EventArgs)
        ' The flag lets code change these controls without forcing RadioButton2 on.
        If Not _suppressRadioCheck Then
            RadioButton2.Checked = True
        End If
    End Sub

    Private Sub OpenPrintSetupDialog(sender As Object, e As LinkLabelLinkClickedEventArgs)

        Dim PrintDialogWord As Word.Dialog
        Dim Parameters() As Object
        Try
            If _wordApp Is Nothing Then

                _wordApp = CType(Activator.CreateInstance(Type.GetTypeFromCLSID(New Guid("00020906-0000-0000-C000-000000000046"))), Word.Application)

            End If

            PrintDialogWord = _wordApp.Dialogs(Word.WdWordDialog.wdDialogFilePrintSetup)

            ExcelExport.AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized
            ' The timer must start before Show, because Show blocks until the user closes the
            ' dialog.
            GetTimer().Interval = 100
            _retryCount = 0
            GetTimer().Start()

            If Not ExcelExport.AddinGlobals.IsWpsHost Then
                Parameters = New Object(0) {}
                Parameters(0) = vbNullString

                PrintDialogWord.GetType().InvokeMember("", Reflection.BindingFlags.SetProperty, Nothing, PrintDialogWord, Parameters)

            End If

            PrintDialogWord.Show()

            If Not ExcelExport.AddinGlobals.IsWpsHost Then
                ' Runs only after the dialog closes, so the Word window stays hidden between uses.
                _wordApp.Visible = False
            End If

        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()

        End Try

    End Sub

    Private Sub TryCloseDialogWindow(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)

        Try
            _retryCount += 1

            ' Stops the timer on the 11th tick, about 1.1 seconds at 100 ms, but that tick still
            ' makes one last search.
            If _retryCount > 10 Then
                GetTimer().Enabled = False
                GetTimer().Stop()
            End If

            Dim captionmark As String = CStr(IIf(ExcelExport.AddinGlobals.IsWpsHost, "", ""))
            Dim apphWnd As Integer = FindWindowA(captionmark, Nothing)

            If apphWnd <> 0 Then
                ' With -1 and flags 3, SetWindowPos makes the window topmost and keeps its size
                ' and position.
                SetWindowPos(apphWnd, -1, 0, 0, 0, 0, 3)
                GetTimer().Enabled = False
                GetTimer().Stop()
            End If

        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try

    End Sub

End Class
End Namespace
