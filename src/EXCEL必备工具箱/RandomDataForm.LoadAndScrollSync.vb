Namespace EXCEL必备工具箱
Partial Public Class RandomDataForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, SJS_Load and EnableCheckedBox return at once and do nothing.
    ''' </summary>
    Private huaji As Boolean

    ''' <summary>
    ''' Header drawing is left to the shared add-in routine so every tab looks the same.
    ''' </summary>
    Private Sub TabControl1DrawItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub SJS_Load(sender As Object, e As EventArgs)
        If huaji Then Exit Sub
        ForwardTwoStrings(ResourceStrings.StringTable.GetString(453454), TextConverter.Invoke(PropertyReader.Invoke(GetSourceControl(Me), PropertyReader.Value), TextConverter.AsText))
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OnButtonClickForward(sender As Object, e As EventArgs)
        ForwardClick(ArgumentPasser.Invoke(sender, ArgumentPasser.GetObjectValue), e)
    End Sub

    Private Sub RefreshContent(sender As Object, e As EventArgs)
        ProcessObject(Me)
    End Sub

    ''' <summary>
    ''' Finds the text box and scroll bar through the form instead of the fields used by
    ''' SyncVerticalScroll.
    ''' </summary>
    Private Sub SyncTextScroll(sender As Object, e As ScrollEventArgs)
        Try
            NameTextSetter.Bind(GetInputTextOne(Me), TextConverter.Invoke(PropertyReader.Invoke(GetInputScrollOne(Me), PropertyReader.Value), TextConverter.AsText), NameTextSetter.Text)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs on every scroll event so SJS_Text2 stays in step with VScroll2.
    ''' </summary>
    Private Sub SyncVerticalScroll(sender As Object, e As ScrollEventArgs)
        Try
            NameTextSetter.Bind(SJS_Text2, TextConverter.Invoke(PropertyReader.Invoke(VScroll2, PropertyReader.Value), TextConverter.AsText), NameTextSetter.Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only ever switches the option on; nothing here switches it off.
    ''' </summary>
    Private Sub EnableCheckedBox(sender As Object, e As EventArgs)
        If huaji Then Exit Sub
        BooleanSetter.Bind(EnableCheckBox, True, BooleanSetter.Checked)
    End Sub

    ''' <summary>
    ''' Same call as OnFormShown, so both events lead to the same result.
    ''' </summary>
    Private Sub OnHelpRequested(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub RefreshAll(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub
End Class
End Namespace
