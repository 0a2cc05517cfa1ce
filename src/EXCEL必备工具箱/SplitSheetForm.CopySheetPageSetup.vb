Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Partial Public Class SplitSheetForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Check1 As CheckBox
    Public WithEvents Label22 As Label
    Public WithEvents Label21 As Label

    '小工具'
    '复制页面设置(其中没有取消0值不显示了'
    Private Sub Sub_CopySheetPageSetup(ByVal WSSou As Excel.Worksheet,
                                       ByVal WSTar As Excel.Worksheet)
        '如果正确安装了打印机。'
        If PrinterSettings.InstalledPrinters.Count = 0 Then Exit Sub

        ' Each group of settings has its own Try, so a setter Excel rejects is skipped silently
        ' and the later groups are still copied.
        Try
            Dim targetSetup As Excel.PageSetup = WSTar.PageSetup

            Try
                targetSetup.PrintTitleRows = WSSou.PageSetup.PrintTitleRows
                targetSetup.PrintTitleColumns =
                            WSSou.PageSetup.PrintTitleColumns
            Catch ex As Exception
            End Try

            Try
                targetSetup.LeftHeader =
                            WSSou.PageSetup.LeftHeader
                targetSetup.CenterHeader =
                            WSSou.PageSetup.CenterHeader
                targetSetup.RightHeader =
                            WSSou.PageSetup.RightHeader
                targetSetup.LeftFooter =
                            WSSou.PageSetup.LeftFooter
                targetSetup.CenterFooter =
                            WSSou.PageSetup.CenterFooter
                targetSetup.RightFooter =
                            WSSou.PageSetup.RightFooter
                Call SetLeftMargin(targetSetup,
                                WSSou.PageSetup.LeftMargin)
                targetSetup.RightMargin =
                            WSSou.PageSetup.RightMargin
                targetSetup.TopMargin =
                            WSSou.PageSetup.TopMargin
                targetSetup.BottomMargin =
                            WSSou.PageSetup.BottomMargin
                targetSetup.HeaderMargin = GetHeaderMargin(WSSou.PageSetup)
                Call SetFooterMargin(targetSetup,
                                GetFooterMargin(WSSou.PageSetup))
            Catch ex As Exception
            End Try

            Try
                targetSetup.PrintHeadings =
                            WSSou.PageSetup.PrintHeadings
                Call SetPrintGridlines(targetSetup,
                            WSSou.PageSetup.PrintGridlines)
            Catch ex As Exception
            End Try

            ''上下左右居中''
            ''CenterHorizontally, 设置居中方式。True为居中，False为不居中默认为不居中''
            Try
                targetSetup.CenterHorizontally =
                            WSSou.PageSetup.CenterHorizontally
                SetCenterVertically(targetSetup, WSSou.PageSetup.CenterVertically)
            Catch ex As Exception
            End Try

            Try
                targetSetup.Orientation = WSSou.PageSetup.Orientation
                Validation.ExcelHelper.SetBlackAndWhitePrint(WSTar, WSSou.PageSetup.BlackAndWhite)
                ' When the source uses fit-to-pages, Excel reports Zoom as False, which CInt turns
                ' into 0. The target then keeps its own zoom and only the FitToPages values below
                ' carry over.
                If CInt(WSSou.PageSetup.Zoom) > 0 Then
                    targetSetup.Zoom = WSSou.PageSetup.Zoom
                End If
            Catch ex As Exception
            End Try

            Try
                targetSetup.FitToPagesWide =
                            WSSou.PageSetup.FitToPagesWide
                targetSetup.FitToPagesTall =
                            WSSou.PageSetup.FitToPagesTall
            Catch ex As Exception
            End Try

            Try
                targetSetup.PrintArea = WSSou.PageSetup.PrintArea
            Catch ex As Exception
            End Try

            ' Drops the reference to the target PageSetup once all groups are done.
            targetSetup = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RefreshLabels(sender As Object, e As EventArgs)
        ' While _savedState converts to True, these handlers return early, so values set in bulk
        ' do not start a chain of adjustments. Nothing converts to False, so the handlers run
        ' until the field is set.
        If CBool(_savedState) Then Exit Sub
        Dim isChecked As Boolean = GetCheckBox1(Me).Checked
        Label21.Enabled = isChecked
        Label22.Enabled = isChecked
        ND21.Enabled = isChecked
    End Sub

    Private Sub ClearStatusText(sender As Object, e As EventArgs)
        SelectedSheetName = ""
    End Sub

    Private Sub UpdateCounters(sender As Object, e As EventArgs)
        If CBool(_savedState) Then Exit Sub
        If GetDelaySpin(Me).Value < StartCounter.Value Then
            ' Keeps the range from being inverted, for example start 5 and end 3 becomes end 5.
            EndCounter.Value = StartCounter.Value
        End If
        If Check1.Checked Then
            ' The next range starts on the row after this one ends, for example end 5 gives 6.
            NormalSplitCount.Value = EndCounter.Value + 1
        End If
    End Sub

    Private Sub UpdateTotals(sender As Object, e As EventArgs)
        If CBool(_savedState) Then Exit Sub
        If GetDelaySpin(Me).Value < StartCounter.Value Then
            GetDelaySpin(Me).Value = StartCounter.Value
        End If
    End Sub

    Private Sub UpdateDifference(sender As Object, e As EventArgs)
        If CBool(_savedState) Then Exit Sub
        If ND21.Value < NormalSplitCount.Value Then
            ' The end is raised to one past the start, not made equal to it.
            GetRowSpin(Me).Value = GetSplitPanel(Me).Value + 1
        End If
    End Sub

    Private Sub RefreshMeasure(sender As Object, e As EventArgs)
        If CBool(_savedState) Then Exit Sub
        If ND21.Value < GetSplitPanel(Me).Value Then
            GetRowSpin(Me).Value = GetSplitPanel(Me).Value + 1
        End If
    End Sub

    Private Sub OpenHelp(sender As Object, e As EventArgs)
        NameTextSetter.Bind(Me, ResourceStrings.StringTable.GetString(438128), NameTextSetter.Text)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub ShowAboutInfo(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(GetLocalizedText(424666), MsgBoxStyle.Information, GetLocalizedText(380))
    End Sub

    Private Sub CloseForm(sender As Object, e As EventArgs)
        Me.Dispose()
    End Sub

    Private Sub ApplySettings(sender As Object, e As EventArgs)
        ApplySettingsCore(Me)
    End Sub

    Private Sub ApplyTopOption(sender As Object, e As EventArgs)
        If CBool(_savedState) Then Exit Sub
        If GetTopEndSpin(Me).Value < KS_DDbth1.Value Then
            ' The top title end row may not fall below its start row.
            KS_DDbth2.Value = KS_DDbth1.Value
        End If
        If GetTopCheckBox(Me).Checked Then
            ' With the top option checked, the bottom range starts right after the top one, for
            ' example top rows 1 to 3 put the bottom start at 4.
            GetBottomStartSpin(Me).Value = KS_DDbth2.Value + 1
        End If
        ' Editing the top row numbers ticks the top-title option.
        KS_TopBT.Checked = True
    End Sub

    Private Sub ApplyBottomOption(sender As Object, e As EventArgs)
        If CBool(_savedState) Then Exit Sub
        If KS_DDbth2.Value < KS_DDbth1.Value Then
            KS_DDbth2.Value = KS_DDbth1.Value
        End If
        ' Editing the end row also ticks the top option.
        GetTopCheckBox(Me).Checked = True
    End Sub

    Private Sub RefreshBottomLabel(sender As Object, e As EventArgs)
        If CBool(_savedState) Then Exit Sub
        If KS_ND21.Value < GetBottomStartSpin(Me).Value Then
            ' The bottom end is kept strictly past its start, for example start 10 gives end 11.
            KS_ND21.Value = GetBottomStartSpin(Me).Value + 1
        End If
    End Sub

    Private Sub ApplyBottomCheck(sender As Object, e As EventArgs)
        If CBool(_savedState) Then Exit Sub
        If KS_ND21.Value < KS_nSJQSH.Value Then
            KS_ND21.Value = KS_nSJQSH.Value + 1
        End If
        ' Editing the bottom rows ticks the bottom-title option.
        BottomButton.Checked = True
    End Sub
End Class
End Namespace
