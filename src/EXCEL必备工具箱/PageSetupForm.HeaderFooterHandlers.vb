' Holds the page setup form's event handlers, plus shared accessors that store controls into its
' fields or read them back. The text handlers write entries from the resource string table into
' the middle header and footer boxes (YMmiddle and YJmiddle), and some then show an information
' box. The paint handlers draw a frame around PictureBox1 onto GroupBox5's surface, and
' BrowseForFile hides the form while a file dialog is open. Several small handlers react to a
' control change only while _isLoaded is False. The shared members take the form as Object and
' cast it, so a target of any other type throws InvalidCastException.
Namespace EXCEL必备工具箱
Partial Class PageSetupForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by IsDefaultInstanceNull and GetDefaultInstance; nothing in this file assigns it, so
    ''' callers should test IsDefaultInstanceNull before relying on GetDefaultInstance.
    ''' </summary>
    Friend Shared _defaultInstance As PageSetupForm

    Private Sub ShowPopupMenuAtControl(sender As Object, e As EventArgs)
        ' Anchors the form's context menu to the sender at x 0. The y offset comes from a
        ' late-bound member read on the sender, whose member name is resource entry 50926,
        ' converted to an integer. The sender must be a Control, or the CType throws.
        ContextMenuShower.Invoke(GetMyContextMenu(Me), CType(sender, Control), New Point(0, NumberConverter.Invoke(LateBinder.Invoke(sender, Nothing, ResourceStrings.StringTable.GetString(50926), New Object() {}, Nothing, Nothing, Nothing, LateBinder.LateGet), NumberConverter.ToInteger)), ContextMenuShower.Show)
    End Sub

    Private Sub ResetSecondText(sender As Object, e As EventArgs)
        ' Writes entry 273684 into the box returned by GetYMmiddle; ResetYjMiddle writes the same
        ' entry into YJmiddle, so the header and footer reset to matching text.
        NameTextSetter.Bind(GetYMmiddle(Me), ResourceStrings.StringTable.GetString(273684), NameTextSetter.Text)
    End Sub

    Private Sub SetYmMiddleDefault(sender As Object, e As EventArgs)
        ' Entry 273706 is also what SetYjMiddleDefault writes into YJmiddle, keeping the header
        ' and footer defaults the same.
        NameTextSetter.Bind(YMmiddle, ResourceStrings.StringTable.GetString(273706), NameTextSetter.Text)
    End Sub

    Private Sub SetYmMiddleAlternate(sender As Object, e As EventArgs)
        ' Unlike the neighbouring handlers, the text comes through WrapIndex, and CStr converts
        ' its Object result to a String before it is bound.
        NameTextSetter.Bind(YMmiddle, CStr(WrapIndex(273750)), NameTextSetter.Text)
    End Sub

    Private Sub ResetYjMiddle(sender As Object, e As EventArgs)
        NameTextSetter.Bind(YJmiddle, CStr(WrapIndex(273684)), NameTextSetter.Text)
    End Sub

    Private Sub SetYjMiddleDefault(sender As Object, e As EventArgs)
        NameTextSetter.Bind(YJmiddle, ResourceStrings.StringTable.GetString(273706), NameTextSetter.Text)
    End Sub

    Private Sub SetYjMiddleAlternate(sender As Object, e As EventArgs)
        ' The footer alternate uses entry 273816 rather than the header's 273750, so the two
        ' alternates differ.
        NameTextSetter.Bind(YJmiddle, ResourceStrings.StringTable.GetString(273816), NameTextSetter.Text)
    End Sub

    Private Sub ShowSecondTextHint(sender As Object, e As EventArgs)
        NameTextSetter.Bind(GetYJmiddle(Me), ResourceStrings.StringTable.GetString(273880), NameTextSetter.Text)
    End Sub

    Private Sub RunReplaceWithPrompt(sender As Object, e As EventArgs)
        ' Text is written before the message box is shown, so the box already holds the new text
        ' while the modal information box waits.
        NameTextSetter.Bind(GetYJmiddle(Me), ResourceStrings.StringTable.GetString(273982), NameTextSetter.Text)
        ' The caption comes from key 380 through WrapIndex; ShowLinkHelp uses the same key through
        ' GetString directly.
        MessageBoxShower.Invoke(ResourceStrings.StringTable.GetString(274028), MsgBoxStyle.Information, WrapIndex(380), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub ApplyYjReplace(sender As Object, e As EventArgs)
        ' Same write-then-inform order as RunReplaceWithPrompt, but it writes to the YJmiddle
        ' field directly instead of going through GetYJmiddle.
        NameTextSetter.Bind(YJmiddle, CStr(WrapIndex(274204)), NameTextSetter.Text)
        MessageBoxShower.Invoke(ResourceStrings.StringTable.GetString(274238), MsgBoxStyle.Information, WrapIndex(380), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub ApplyYjPrompt(sender As Object, e As EventArgs)
        NameTextSetter.Bind(YJmiddle, CStr(WrapIndex(274566)), NameTextSetter.Text)
        MessageBoxShower.Invoke(ResourceStrings.StringTable.GetString(274606), MsgBoxStyle.Information, WrapIndex(380), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub ShowLinkHelp(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Fires on the link label click and only shows an information box; no form state changes.
        MessageBoxShower.Invoke(ResourceStrings.StringTable.GetString(23754), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub PaintPreviewBorder(sender As Object, e As EventArgs)
        Try
            ' The Graphics comes from GroupBox5, not from PictureBox1, so the frame lands on the
            ' group box surface around the picture rather than inside it.
            Dim previewGraphics As Graphics = DrawingFactory.Invoke(GroupBox5, DrawingFactory.CreateGraphics)
            ' ClientRectangle is in PictureBox1's own coordinates, starting at 0,0, and is used
            ' as-is on GroupBox5's surface.
            Dim bounds As Rectangle = PropertyReader.Invoke(PictureBox1, PropertyReader.ClientRectangle)
            ' Inflating by 2,2 grows each side by 2 pixels; for example, 0,0 at 100x50 becomes
            ' -2,-2 at 104x54.
            RectangleInflater.Invoke(bounds, 2, 2, RectangleInflater.Inflate)
            Dim borderPen As New Pen(ColourReader.Invoke(Me, ColourReader.ForeColor))
            RectangleDrawer.Invoke(previewGraphics, borderPen, bounds, RectangleDrawer.DrawRectangle)
            ' The Graphics from CreateGraphics and the pen each hold a GDI handle, so both are
            ' disposed once the frame is drawn.
            MethodCaller.ApplyAction(previewGraphics, MethodCaller.Dispose)
            MethodCaller.Invoke(borderPen, MethodCaller.Dispose)
        Catch ex As Exception
            ' Records ex as the current Visual Basic error before the add-in's global report, then
            ' clears it so a later Err check does not see it.
            ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
            ExcelExport.AddinGlobals.ReportError()
            RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the same frame as PaintPreviewBorder, but takes its colour from StaticValueReader
    ''' and creates no pen. On failure it calls ExecuteInitialize instead of the global error
    ''' report.
    ''' </summary>
    Private Sub PaintPreviewOnClick(sender As Object, e As MouseEventArgs)
        Try
            Dim previewGraphics As Graphics = DrawingFactory.Invoke(GroupBox5, DrawingFactory.CreateGraphics)
            Dim bounds As Rectangle = PropertyReader.Invoke(PictureBox1, PropertyReader.ClientRectangle)
            RectangleInflater.Invoke(bounds, 2, 2, RectangleInflater.Inflate)
            RectangleDrawer.Invoke(previewGraphics, StaticValueReader.Invoke(StaticValueReader.HighlightPen), bounds, RectangleDrawer.DrawRectangle)
            MethodCaller.ApplyAction(previewGraphics, MethodCaller.Dispose)
        Catch ex As Exception
            ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
            ExecuteInitialize()
            RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
        End Try
    End Sub

    ''' <summary>
    ''' Sets CzmlCheckBox from comparing ScaleOptionThree with ControlStateReader.Checked, but only
    ''' while _isLoaded is False.
    ''' </summary>
    Private Sub ShowRequiredMessage(sender As Object, e As EventArgs)
        If Not _isLoaded Then
            BooleanSetter.Bind(CzmlCheckBox, ControlStateReader.Invoke(ScaleOptionThree, ControlStateReader.Checked), BooleanSetter.Enabled)
        End If
    End Sub

    ''' <summary>
    ''' Declared outside the Try so the Finally block can dispose the dialog on every path,
    ''' including when an exception is thrown.
    ''' </summary>
    Private Sub BrowseForFile(sender As Object, e As EventArgs)
        Dim dialog As OpenFileDialog = Nothing
        Try
            dialog = New OpenFileDialog()
            ' The last folder is read under key 17186, the same key SaveSetting writes below, so
            ' each browse can start where the previous one ended.
            Dim lastPath As String = CStr(ReadSetting(ResourceStrings.StringTable.GetString(17186)))
            ' InitialDirectory is set only when the stored folder still exists on disk; otherwise
            ' the dialog keeps its own default start folder.
            If TextTester.HasFormat(PropertyReader.GetResource(GetDefaultValue(), PropertyReader.FileSystem), lastPath, TextTester.DirectoryExists) Then
                DialogRequestSetter.Bind(dialog, lastPath, DialogRequestSetter.InitialDirectory)
            End If
            DialogRequestSetter.Bind(dialog, ResourceStrings.StringTable.GetString(275014), DialogRequestSetter.Title)
            DialogRequestSetter.Bind(dialog, ResourceStrings.StringTable.GetString(275128), DialogRequestSetter.Filter)
            ' Hide applied here is matched by Show on both the cancel path and the OK path. Any
            ' new exit added between them must apply Show too.
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            ' Any result other than OK, such as Cancel, restores the form and returns; the Finally
            ' block still disposes the dialog.
            If DialogShower.ShowDialog(dialog, DialogShower.ShowDialogResult) <> DialogResult.OK Then
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                Return
            End If
            ' The chosen path goes into the blank-sheet text box, and BjtpCheckBox is then marked
            ' checked so the choice takes effect.
            NameTextSetter.Bind(GetBlankSheetText(Me), PropertyReader.Invoke(dialog, PropertyReader.SelectedPath), NameTextSetter.Text)
            BooleanSetter.Bind(BjtpCheckBox, True, BooleanSetter.Checked)
            ' Stores only the folder part of BjtpTextBox's text. For example, C:\pics\a.png is
            ' saved as C:\pics, which the existence check above then uses on the next browse.
            AddinGlobals.SaveSetting(WrapIndex(17186), TextFunctions.GetMessageText(TextFunctions.Invoke(BjtpTextBox, TextFunctions.Text), TextFunctions.GetDirectoryName))
            MethodCaller.ApplyAction(Me, MethodCaller.Show)
        Catch ex As Exception
            ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
            ExcelExport.AddinGlobals.ReportError()
            RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
        Finally
            If dialog IsNot Nothing Then
                dialog.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' While _isLoaded is False, a change here sets the blank-sheet check box's Checked state to
    ''' True; once _isLoaded is True, the handler does nothing.
    ''' </summary>
    Private Sub EnableIfAllowed(sender As Object, e As EventArgs)
        If Not _isLoaded Then
            BooleanSetter.Bind(GetBlankSheetCheck(Me), True, BooleanSetter.Checked)
        End If
    End Sub

    Private Sub HandleFormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs)
    End Sub

    ''' <summary>
    ''' Same guard as EnableIfAllowed, applied to the box returned by GetZoomLabelZ.
    ''' </summary>
    Private Sub EnableOnLoad(sender As Object, e As EventArgs)
        If Not _isLoaded Then
            BooleanSetter.Bind(GetZoomLabelZ(Me), True, BooleanSetter.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Sets PrintArea's Checked state to True only while _isLoaded is False.
    ''' </summary>
    Private Sub EnableSecondaryControl(sender As Object, e As EventArgs)
        If Not _isLoaded Then
            BooleanSetter.Bind(PrintArea, True, BooleanSetter.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Sets the box from GetClearHeaderRight to checked, again only before _isLoaded becomes True.
    ''' </summary>
    Private Sub EnableMainControl(sender As Object, e As EventArgs)
        If Not _isLoaded Then
            BooleanSetter.Bind(GetClearHeaderRight(Me), True, BooleanSetter.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Acts on AutoScaleCheckBox, the field that AssignClearCheckBox replaces.
    ''' </summary>
    Private Sub EnableClearCheck(sender As Object, e As EventArgs)
        If Not _isLoaded Then
            BooleanSetter.Bind(AutoScaleCheckBox, True, BooleanSetter.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Sets ImageScaleCheckBox's Checked state to True only while _isLoaded is False.
    ''' </summary>
    Private Sub EnableImageScaleCheck(sender As Object, e As EventArgs)
        If Not _isLoaded Then
            BooleanSetter.Bind(ImageScaleCheckBox, True, BooleanSetter.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Acts on YMYJreplaceCheck, the field that AssignReplaceCheckBox replaces.
    ''' </summary>
    Private Sub EnableReplaceCheck(sender As Object, e As EventArgs)
        If Not _isLoaded Then
            BooleanSetter.Bind(YMYJreplaceCheck, True, BooleanSetter.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Runs once, before the first instance is created or any shared member is used, so even the
    ''' Assign helpers trigger it. If it throws, the type fails with TypeInitializationException and
    ''' stays unusable in that application domain.
    ''' </summary>
    Shared Sub New()
        ' RestoreExcelState runs before the embedded assembly loader is initialized, keeping the
        ' two steps in this order.
        AddinGlobals.RestoreExcelState()
        ApplicationCore.EmbeddedAssemblyLoader.EnsureInitialized()
    End Sub

    Friend Shared Function IsDefaultInstanceNull() As Boolean
        Return _defaultInstance Is Nothing
    End Function

    Friend Shared Function GetDefaultInstance() As PageSetupForm
        Return _defaultInstance
    End Function

    ''' <summary>
    ''' Each Assign helper casts the target to PageSetupForm and the value to the field's control
    ''' type. A mismatched value throws InvalidCastException, and Nothing simply clears the field.
    ''' </summary>
    Friend Shared Sub AssignSecondTextBox(target As Object, value As Object)
        CType(target, PageSetupForm).Text2 = CType(value, TextBox)
    End Sub

    Friend Shared Sub AssignNumericUpDown(target As Object, value As Object)
        CType(target, PageSetupForm).NumericUpDown1 = CType(value, NumericUpDown)
    End Sub

    Friend Shared Sub AssignMhCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).MH = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignOnlyVisibleCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).chkOnlyVisible = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignFirstOption(target As Object, value As Object)
        CType(target, PageSetupForm).Option1 = CType(value, RadioButton)
    End Sub

    Friend Shared Sub AssignThirdOption(target As Object, value As Object)
        CType(target, PageSetupForm).Option3 = CType(value, RadioButton)
    End Sub

    Friend Shared Sub AssignExecuteButton(target As Object, value As Object)
        CType(target, PageSetupForm).Command1 = CType(value, Button)
    End Sub

    Friend Shared Sub AssignOptionTwo(target As Object, value As Object)
        ' Stores into ImageAlignRadioTwo; AssignOptionOne below fills its partner,
        ' ImageAlignRadioOne.
        CType(target, PageSetupForm).ImageAlignRadioTwo = CType(value, RadioButton)
    End Sub

    Friend Shared Sub AssignCloseButton(target As Object, value As Object)
        CType(target, PageSetupForm).ActionButton = CType(value, Button)
    End Sub

    Friend Shared Sub AssignOptionOne(target As Object, value As Object)
        CType(target, PageSetupForm).ImageAlignRadioOne = CType(value, RadioButton)
    End Sub

    Friend Shared Sub AssignTargetTextBox(target As Object, value As Object)
        CType(target, PageSetupForm).HeaderTextBox = CType(value, TextBox)
    End Sub

    ''' <summary>
    ''' Replacing this box changes which control EnableClearCheck sets to checked.
    ''' </summary>
    Friend Shared Sub AssignClearCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).AutoScaleCheckBox = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignDisplayCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).PrintTitlesCheck = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignBrowseButton(target As Object, value As Object)
        CType(target, PageSetupForm).Button1 = CType(value, Button)
    End Sub

    Friend Shared Sub AssignSpjCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).CenterVertical = CType(value, CheckBox)
    End Sub

    ''' <summary>
    ''' GroupBox4 is also what GetClearGroup returns, so a replacement made here is what that getter
    ''' hands back.
    ''' </summary>
    Friend Shared Sub AssignClearGroup(target As Object, value As Object)
        CType(target, PageSetupForm).GroupBox4 = CType(value, GroupBox)
    End Sub

    Friend Shared Sub AssignVymTextBox(target As Object, value As Object)
        CType(target, PageSetupForm).FooterTextBox = CType(value, TextBox)
    End Sub

    Friend Shared Sub AssignVleftTextBox(target As Object, value As Object)
        CType(target, PageSetupForm).vLEFT = CType(value, TextBox)
    End Sub

    Friend Shared Sub AssignCbotCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).cBOT = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignCsfblCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).cSFBL = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignSwgCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).SWG = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignTargetGroup(target As Object, value As Object)
        CType(target, PageSetupForm).GroupBox2 = CType(value, GroupBox)
    End Sub

    Friend Shared Sub AssignZxRadio(target As Object, value As Object)
        CType(target, PageSetupForm).ZX = CType(value, RadioButton)
    End Sub

    Friend Shared Sub AssignHxRadio(target As Object, value As Object)
        CType(target, PageSetupForm).HX = CType(value, RadioButton)
    End Sub

    Friend Shared Sub AssignBorderCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).BorderCheckBox = CType(value, CheckBox)
    End Sub

    ''' <summary>
    ''' GroupBox5 is the surface both paint handlers draw on, so replacing it moves where the
    ''' preview frame appears.
    ''' </summary>
    Friend Shared Sub AssignPreviewGroup(target As Object, value As Object)
        CType(target, PageSetupForm).GroupBox5 = CType(value, GroupBox)
    End Sub

    Friend Shared Sub AssignReplaceObjectTextBox(target As Object, value As Object)
        CType(target, PageSetupForm).YMYJreplaceObject = CType(value, TextBox)
    End Sub

    Friend Shared Sub AssignReplaceSourceTextBox(target As Object, value As Object)
        CType(target, PageSetupForm).YMYJreplaceSource = CType(value, TextBox)
    End Sub

    ''' <summary>
    ''' Replacing this box changes which control EnableReplaceCheck sets to checked.
    ''' </summary>
    Friend Shared Sub AssignReplaceCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).YMYJreplaceCheck = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignClearYjCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).chkClearYJ = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignClearYmCheckBox(target As Object, value As Object)
        CType(target, PageSetupForm).chkClearYM = CType(value, CheckBox)
    End Sub

    Friend Shared Sub AssignHelpLinkLabel(target As Object, value As Object)
        CType(target, PageSetupForm).LinkLabel1 = CType(value, LinkLabel)
    End Sub

    Friend Shared Sub AssignYjPromptLabel(target As Object, value As Object)
        CType(target, PageSetupForm).Label7 = CType(value, Label)
    End Sub

    Friend Shared Sub AssignYjHintLabel(target As Object, value As Object)
        CType(target, PageSetupForm).Label8 = CType(value, Label)
    End Sub

    Friend Shared Sub AssignYjNoteLabel(target As Object, value As Object)
        CType(target, PageSetupForm).Label9 = CType(value, Label)
    End Sub

    Friend Shared Sub AssignYmPromptLabel(target As Object, value As Object)
        CType(target, PageSetupForm).Label6 = CType(value, Label)
    End Sub

    Friend Shared Sub AssignYmHintLabel(target As Object, value As Object)
        CType(target, PageSetupForm).Label5 = CType(value, Label)
    End Sub

    Friend Shared Sub AssignYmNoteLabel(target As Object, value As Object)
        CType(target, PageSetupForm).Label4 = CType(value, Label)
    End Sub

    Friend Shared Sub AssignMenuItemTwo(target As Object, value As Object)
        CType(target, PageSetupForm).ToolStripMenuItem2 = CType(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignMenuItemThree(target As Object, value As Object)
        CType(target, PageSetupForm).ToolStripMenuItem3 = CType(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignMenuItemSix(target As Object, value As Object)
        CType(target, PageSetupForm).ToolStripMenuItem6 = CType(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignMenuItemSeven(target As Object, value As Object)
        CType(target, PageSetupForm).ToolStripMenuItem7 = CType(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignMenuSeparatorTwo(target As Object, value As Object)
        CType(target, PageSetupForm).ToolStripSeparator2 = CType(value, ToolStripSeparator)
    End Sub

    Friend Shared Sub AssignWrapSampleMenuItem(target As Object, value As Object)
        CType(target, PageSetupForm).带换行符的示例ToolStripMenuItem = CType(value, ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignReplaceGroup(target As Object, value As Object)
        CType(target, PageSetupForm).GroupBox6 = CType(value, GroupBox)
    End Sub

    Friend Shared Sub AssignAboutLinkLabel(target As Object, value As Object)
        CType(target, PageSetupForm).LinkLabel2 = CType(value, LinkLabel)
    End Sub

    Friend Shared Sub AssignGroupBox7(target As Object, value As Object)
        CType(target, PageSetupForm).GroupBox7 = CType(value, GroupBox)
    End Sub

    ''' <summary>
    ''' Returns GroupBox1 typed as Object, so callers must cast the result back to GroupBox before
    ''' using it as one.
    ''' </summary>
    Friend Shared Function GetOptionsGroup(target As Object) As Object
        Return CType(target, PageSetupForm).GroupBox1
    End Function

    ''' <summary>
    ''' Reads the same GroupBox4 field that AssignClearGroup writes.
    ''' </summary>
    Friend Shared Function GetClearGroup(target As Object) As Object
        Return CType(target, PageSetupForm).GroupBox4
    End Function
End Class
End Namespace
