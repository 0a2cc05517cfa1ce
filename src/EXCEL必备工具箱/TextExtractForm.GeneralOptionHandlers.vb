Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits Form

        ''' <summary>
        ''' Runs only while _isInitialized is False. Both bindings are inverted: when the comparison
        ''' on Jg3Radio is True, GetCgChkFgf gets False, and likewise FgfCombo follows GetCgJg3.
        ''' </summary>
        Private Sub RefreshOptionStates(sender As Object, e As EventArgs)
            If Not _isInitialized Then
                Call BooleanSetter.Bind(GetCgChkFgf(Me), Not ControlStateReader.Invoke(Jg3Radio, ControlStateReader.Checked), BooleanSetter.Enabled)
                Call BooleanSetter.Bind(FgfCombo, Not ControlStateReader.Invoke(GetCgJg3(Me), ControlStateReader.Checked), BooleanSetter.Enabled)
            End If
        End Sub

        ''' <summary>
        ''' Unlike RefreshOptionStates, these bindings take the comparison result directly, so all
        ''' three controls follow DxRadio7 and GetCgDx7 rather than their opposite.
        ''' </summary>
        Private Sub UpdateSheetLabels(sender As Object, e As EventArgs)
            If Not _isInitialized Then
                Call BooleanSetter.Bind(GetCgSzChkst(Me), ControlStateReader.Invoke(DxRadio7, ControlStateReader.Checked), BooleanSetter.Enabled)
                Call BooleanSetter.Bind(CG_SZ_text, ControlStateReader.Invoke(GetCgDx7(Me), ControlStateReader.Checked), BooleanSetter.Enabled)
                Call BooleanSetter.Bind(WbgsCheck, ControlStateReader.Invoke(DxRadio7, ControlStateReader.Checked), BooleanSetter.Enabled)
            End If
        End Sub

        Private Sub ConfirmCloseForm(sender As Object, e As EventArgs)
            If Not _isInitialized Then
                ' The stored value depends on chk_closeForm: it is either an empty string or the
                ' resource text, converted to text before it is saved.
                Call ExcelHost.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(447234), TextConverter.ToText(ConditionalChoice.Invoke(ControlStateReader.Invoke(chk_closeForm, ControlStateReader.Checked), "", ResourceStrings.StringTable.GetString(2462), ConditionalChoice.IIfValue), TextConverter.AsText))
            End If
        End Sub

        Private Sub CloseFormOnClick(sender As Object, e As EventArgs)
            Call ProcessInput(Me)
        End Sub

        Private Sub OpenHelp(sender As Object, e As EventArgs)
            Call MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub EnableRadio2(sender As Object, e As EventArgs)
            Call BooleanSetter.Bind(Rule2Option, True, BooleanSetter.Checked)
        End Sub

        Private Sub EnableRadio4(sender As Object, e As EventArgs)
            Call BooleanSetter.Bind(ModeRadio, True, BooleanSetter.Checked)
        End Sub

        Private Sub EnableGroupPanel(sender As Object, e As EventArgs)
            Call BooleanSetter.Bind(GetRadioOption5(Me), True, BooleanSetter.Checked)
        End Sub

        Private Sub EnableFooterButton(sender As Object, e As EventArgs)
            Call BooleanSetter.Bind(GetR6(Me), True, BooleanSetter.Checked)
        End Sub

        Private Sub EnableTargetBox(sender As Object, e As EventArgs)
            Call BooleanSetter.Bind(GetR7(Me), True, BooleanSetter.Checked)
        End Sub

        Private Sub EnableRadio8(sender As Object, e As EventArgs)
            Call BooleanSetter.Bind(Option8RadioButton, True, BooleanSetter.Checked)
        End Sub

        Private Sub OnPlaceholderClick(sender As Object, e As EventArgs)

        End Sub

        Private Sub CloseFormOnEscape(sender As Object, e As EventArgs)
            Call ProcessInput(Me)
        End Sub

        Private Sub OpenHelpTopic(sender As Object, e As EventArgs)
            Call MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub CaptureScreenRegion(sender As Object, e As EventArgs)
            ' Width and height both come from the first entry of the array returned by
            ' StaticValueReader.
            Dim bitmap As New Bitmap(IntegerReader.Invoke(PropertyReader.Invoke(StaticValueReader.Invoke(StaticValueReader.AllScreens)(0), PropertyReader.Bounds), IntegerReader.Width), IntegerReader.Invoke(PropertyReader.Invoke(StaticValueReader.Invoke(StaticValueReader.AllScreens)(0), PropertyReader.Bounds), IntegerReader.Height)) '整个截图
            Dim g As Graphics = DrawingFactory.Invoke(bitmap, DrawingFactory.FromImage)
            ' Source and destination both start at (0,0) and the size equals the bitmap's, so the
            ' copy fills the bitmap with no offset.
            Call ScreenCopier.Invoke(g, New Point(0, 0), New Point(0, 0), New Size(IntegerReader.Invoke(PropertyReader.Invoke(StaticValueReader.Invoke(StaticValueReader.AllScreens)(0), PropertyReader.Bounds), IntegerReader.Width), IntegerReader.Invoke(PropertyReader.Invoke(StaticValueReader.Invoke(StaticValueReader.AllScreens)(0), PropertyReader.Bounds), IntegerReader.Height)), ScreenCopier.CopyFromScreen)
            Dim jt As New 截图窗体() '定义一个截图窗体
            Call BackgroundImageSetter.Invoke(jt, bitmap, BackgroundImageSetter.BackgroundImage)
            Call GetScreenshotForm(jt, Me)
            Call MethodCaller.Bind(jt, MethodCaller.Show)
            ' This comes only after jt has been given the bitmap and shown; g is not used after
            ' it.
            Call MethodCaller.ApplyAction(g, MethodCaller.Dispose)
        End Sub

        Private Sub ApplyChangesOnce(sender As Object, e As EventArgs)
            If Not _isInitialized Then
                Call RunFormatting()
            End If
        End Sub

        Private Sub ApplyChangesWhenReady(sender As Object, e As EventArgs)
            If Not _isInitialized Then
                ' The option is set before RunFormatting so the run sees the new selection.
                ' Swapping the two lines would format with the previous one. The next two handlers
                ' follow the same order.
                Call BooleanSetter.Bind(DC_R1, True, BooleanSetter.Checked)
                Call RunFormatting()
            End If
        End Sub

        Private Sub ProcessSelectedRanges(sender As Object, e As EventArgs)
            If Not _isInitialized Then
                Call BooleanSetter.Bind(DC_R2, True, BooleanSetter.Checked)
                Call RunFormatting()
            End If
        End Sub

        Private Sub RunFinalAction(sender As Object, e As EventArgs)
            If Not _isInitialized Then
                Call BooleanSetter.Bind(GetDcR3(Me), True, BooleanSetter.Checked)
                Call RunFormatting()
            End If
        End Sub

        ''' <summary>
        ''' There is no _isInitialized check here, so formatting runs in every state.
        ''' </summary>
        Private Sub ApplyChanges(sender As Object, e As EventArgs)
            Call RunFormatting()
        End Sub

        Private Sub OpenManual(sender As Object, e As EventArgs)
            Call MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

    End Class
End Namespace
