' Runs the add-in's registration dialog, where each tab offers a registration mode and one main
' button acts on whichever tab is selected: tab 0 shows the machine code, tab 1 verifies a
' registration and tab 2 refreshes the USB key data. A flag, _isInitialized, stops the drive combo
' box and the main button from doing anything while it is True, and the Load handler sets it to
' False after choosing the first drive entry. Errors in the main button are logged, reported and
' then cleared, in that order. The many shared get and set helpers reach the form's controls
' through Object references, and a default-instance field is exposed through two accessors.
Namespace EXCEL必备工具箱
Partial Class RegistrationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by GetInstance and IsInstanceNull; neither of them creates a form, so both see Nothing
    ''' until something assigns this field.
    ''' </summary>
    Friend Shared _defaultInstance As RegistrationForm

    ''' <summary>
    ''' WinForms raises DrawItem only when the tab control is owner-drawn, so every tab header is
    ''' painted by AddinGlobals.DrawTabHeader with this form, the control and the event args; change
    ''' the header look there.
    ''' </summary>
    Private Sub OnDrawTabItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    ''' <summary>
    ''' Button2 passes this form and MethodCaller.Close to MethodCaller.Bind, so the action tied to
    ''' this click is the close action.
    ''' </summary>
    Private Sub OnAboutClick(sender As Object, e As System.EventArgs) Handles Button2.Click
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    ''' <summary>
    ''' Has no Handles clause and an empty body, so it runs only if attached with AddHandler, and
    ''' then it does nothing.
    ''' </summary>
    Private Sub OnLinkClickedNoop(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    ''' <summary>
    ''' Calls VerifyRegistration directly, without the _isInitialized guard or the Try/Catch that
    ''' Button1 uses, so an exception here goes to the WinForms event loop.
    ''' </summary>
    Private Sub OnCheckClick(sender As Object, e As System.EventArgs) Handles Button4.Click
        VerifyRegistration()
    End Sub

    ''' <summary>
    ''' Calls RefreshUsbKey directly; like Button4, it skips both the flag check and the error
    ''' reporting.
    ''' </summary>
    Private Sub OnBindButtonClick(sender As Object, e As System.EventArgs) Handles Button3.Click
        RefreshUsbKey()
    End Sub

    Private Sub OnDriveChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' While the flag is True, changes to the selection are ignored. During Load, the
        ' SelectedIndex = 0 assignment happens before the flag is set to False, so if the flag is
        ' True at that point, the first selection does not trigger a refresh.
        If _isInitialized Then
            Return
        End If
        RefreshUsbKey()
    End Sub

    Private Sub OnRegisterClick(sender As Object, e As System.EventArgs) Handles Button1.Click
        Try
            ' The same flag check as the drive combo box, placed inside the Try so that everything
            ' the button does is covered by the error path.
            If _isInitialized Then
                Return
            End If
            ' Reads the selected tab through PropertyReader on the control returned by
            ' GetTabControl1. A TabControl reports -1 when no tab is selected, and -1 or any index
            ' above 2 matches no Case, so the click does nothing.
            Dim tabIndex As Integer = PropertyReader.GetValue(GetTabControl1(Me), PropertyReader.SelectedIndex)
            Select Case tabIndex
                Case 0
                    ' Tab 0 gets the machine code from AddinGlobals.GetMachineCode(False) and
                    ' writes it into TextBox13's Text through NameTextSetter.
                    NameTextSetter.Bind(TextBox13, ExcelExport.AddinGlobals.GetMachineCode(False), NameTextSetter.Text)
                Case 1
                    VerifyRegistration()
                Case 2
                    RefreshUsbKey()
            End Select
        Catch ex As System.Exception
            ' The order is fixed: the exception is logged with SetProjectError, AddinGlobals
            ' reports it, and ClearProjectError runs last, so the report is made while the error
            ' is still set.
            ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
            ExcelExport.AddinGlobals.ReportError()
            RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
        End Try
    End Sub

    Private Sub OnCloseClick(sender As Object, e As System.EventArgs) Handles Button5.Click
        ' The caption is set from resource 363376 before DisposeTarget runs, because after the
        ' form is disposed it can no longer be used.
        NameTextSetter.Bind(Me, GetResourceString(363376), NameTextSetter.Text)
        DisposeTarget(Me)
    End Sub

    Private Sub OnLoadNoop(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Setting SelectedIndex to 0 throws ArgumentOutOfRangeException if ComboBox1 has no items.
        ' If the index actually changes, the assignment raises SelectedIndexChanged, which reaches
        ' OnDriveChanged before the flag is set to False.
        ComboBox1.SelectedIndex = 0
        _isInitialized = False
    End Sub

    Private Sub ShowLinkOneInfo(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Both link labels show an Information message box titled with resource 380. This one
        ' reads its body straight from StringTable, which is the same lookup GetResourceString
        ' wraps.
        MessageBoxShower.Show(ResourceStrings.StringTable.GetString(512332), MsgBoxStyle.Information, GetResourceString(380), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub ShowLinkTwoInfo(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        MessageBoxShower.Show(GetResourceString(512550), MsgBoxStyle.Information, GetResourceString(380), MessageBoxShower.ShowMessageBox)
    End Sub

    ''' <summary>
    ''' The shared constructor runs once, before the first instance is created or a shared member is
    ''' used, and calls RunMaintenance before RunCleanup. If it throws, later uses of the type fail
    ''' with TypeInitializationException.
    ''' </summary>
    Shared Sub New()
        RunMaintenance()
        RunCleanup()
    End Sub

    ''' <summary>
    ''' Only forwards to HostServices.Startup.Initialize; it neither shows this form nor sets
    ''' _defaultInstance.
    ''' </summary>
    Friend Shared Sub Launch()
        HostServices.Startup.Initialize()
    End Sub

    Friend Shared Function IsInstanceNull() As Boolean
        Return _defaultInstance Is Nothing
    End Function

    Friend Shared Function GetInstance() As RegistrationForm
        Return _defaultInstance
    End Function

    ''' <summary>
    ''' Each shared setter casts both arguments with DirectCast and assigns one control field. A
    ''' target of the wrong type throws InvalidCastException, and a Nothing target throws
    ''' NullReferenceException, but a Nothing value is stored as Nothing.
    ''' </summary>
    Friend Shared Sub SetGroupBox2(target As Object, value As Object)
        DirectCast(target, RegistrationForm).GroupBox2 = DirectCast(value, System.Windows.Forms.GroupBox)
    End Sub

    Friend Shared Sub SetLabel13(target As Object, value As Object)
        DirectCast(target, RegistrationForm).Label13 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel12(target As Object, value As Object)
        DirectCast(target, RegistrationForm).Label12 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetTextBox18(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox18 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetTextBox20(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox20 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetGroupBox5(target As Object, value As Object)
        DirectCast(target, RegistrationForm).GroupBox5 = DirectCast(value, System.Windows.Forms.GroupBox)
    End Sub

    Friend Shared Sub SetTextBox3(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox3 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    ''' <summary>
    ''' The field name of this tab page is kept exactly as declared; SetComputerBindTab and
    ''' GetComputerBindTab are the only accessors for it here.
    ''' </summary>
    Friend Shared Sub SetComputerBindTab(target As Object, value As Object)
        DirectCast(target, RegistrationForm).与电脑绑定注册方式 = DirectCast(value, System.Windows.Forms.TabPage)
    End Sub

    Friend Shared Sub SetTextBox13(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox13 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetTextBox12(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox12 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetLabel6(target As Object, value As Object)
        DirectCast(target, RegistrationForm).Label6 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetButton1(target As Object, value As Object)
        DirectCast(target, RegistrationForm).Button1 = DirectCast(value, System.Windows.Forms.Button)
    End Sub

    Friend Shared Sub SetTextBox11(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox11 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetTextBox17(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox17 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetGroupBox8(target As Object, value As Object)
        DirectCast(target, RegistrationForm).GroupBox8 = DirectCast(value, System.Windows.Forms.GroupBox)
    End Sub

    Friend Shared Sub SetLinkLabel1(target As Object, value As Object)
        DirectCast(target, RegistrationForm).LinkLabel1 = DirectCast(value, System.Windows.Forms.LinkLabel)
    End Sub

    Friend Shared Sub SetGroupBox9(target As Object, value As Object)
        DirectCast(target, RegistrationForm).GroupBox9 = DirectCast(value, System.Windows.Forms.GroupBox)
    End Sub

    Friend Shared Sub SetTextBox9(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox9 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetTextBox15(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox15 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    ''' <summary>
    ''' This setter assigns the Udriver field, not ComboBox1, which is set by SetComboBox1 below, so
    ''' drive-selection code must use the field it actually reads.
    ''' </summary>
    Friend Shared Sub SetDriveComboBox(target As Object, value As Object)
        DirectCast(target, RegistrationForm).Udriver = DirectCast(value, System.Windows.Forms.ComboBox)
    End Sub

    ''' <summary>
    ''' This setter assigns the RegistrationCodeBox field, not any of the numbered TextBox fields.
    ''' </summary>
    Friend Shared Sub SetDriveKeyTextBox(target As Object, value As Object)
        DirectCast(target, RegistrationForm).RegistrationCodeBox = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetLabel2(target As Object, value As Object)
        DirectCast(target, RegistrationForm).Label2 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetTextBox7(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox7 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetGroupBox4(target As Object, value As Object)
        DirectCast(target, RegistrationForm).GroupBox4 = DirectCast(value, System.Windows.Forms.GroupBox)
    End Sub

    Friend Shared Sub SetLinkLabel2(target As Object, value As Object)
        DirectCast(target, RegistrationForm).LinkLabel2 = DirectCast(value, System.Windows.Forms.LinkLabel)
    End Sub

    Friend Shared Sub SetGroupBox6(target As Object, value As Object)
        DirectCast(target, RegistrationForm).GroupBox6 = DirectCast(value, System.Windows.Forms.GroupBox)
    End Sub

    Friend Shared Sub SetComboBox1(target As Object, value As Object)
        DirectCast(target, RegistrationForm).ComboBox1 = DirectCast(value, System.Windows.Forms.ComboBox)
    End Sub

    Friend Shared Sub SetTextBox26(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox26 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetTextBox19(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox19 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    Friend Shared Sub SetTextBox31(target As Object, value As Object)
        DirectCast(target, RegistrationForm).TextBox31 = DirectCast(value, System.Windows.Forms.TextBox)
    End Sub

    ''' <summary>
    ''' The getters use the same cast rules as the setters and return the control as Object, so
    ''' callers have to cast it back or use late binding, as OnRegisterClick does with the tab
    ''' control.
    ''' </summary>
    Friend Shared Function GetGroupBox2(target As Object) As Object
        Return DirectCast(target, RegistrationForm).GroupBox2
    End Function

    Friend Shared Function GetGroupBox7(target As Object) As Object
        Return DirectCast(target, RegistrationForm).GroupBox7
    End Function

    ''' <summary>
    ''' Used by OnRegisterClick to find the control whose SelectedIndex decides the action.
    ''' </summary>
    Friend Shared Function GetTabControl1(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TabControl1
    End Function

    Friend Shared Function GetComputerBindTab(target As Object) As Object
        Return DirectCast(target, RegistrationForm).与电脑绑定注册方式
    End Function

    Friend Shared Function GetGroupBox8(target As Object) As Object
        Return DirectCast(target, RegistrationForm).GroupBox8
    End Function

    Friend Shared Function GetGroupBox9(target As Object) As Object
        Return DirectCast(target, RegistrationForm).GroupBox9
    End Function

    Friend Shared Function GetGroupBox4(target As Object) As Object
        Return DirectCast(target, RegistrationForm).GroupBox4
    End Function

    Friend Shared Function GetButton2(target As Object) As Object
        Return DirectCast(target, RegistrationForm).Button2
    End Function

    Friend Shared Function GetGroupBox10(target As Object) As Object
        Return DirectCast(target, RegistrationForm).GroupBox10
    End Function

    ''' <summary>
    ''' Casts to Control, not RegistrationForm, so it returns the Controls collection of any
    ''' control, including the group boxes returned by the getters.
    ''' </summary>
    Friend Shared Function GetControls(target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.Control).Controls
    End Function

    ''' <summary>
    ''' A thin wrapper over StringTable.GetString that returns Object; callers such as the Close
    ''' handler pass the result on without converting it.
    ''' </summary>
    Friend Shared Function GetResourceString(id As Integer) As Object
        Return ResourceStrings.StringTable.GetString(id)
    End Function

    Friend Shared Function GetLabel10(target As Object) As Object
        Return DirectCast(target, RegistrationForm).Label10
    End Function

    Friend Shared Function GetLabel14(target As Object) As Object
        Return DirectCast(target, RegistrationForm).Label14
    End Function

    Friend Shared Function GetLabel13(target As Object) As Object
        Return DirectCast(target, RegistrationForm).Label13
    End Function

    Friend Shared Function GetLabel12(target As Object) As Object
        Return DirectCast(target, RegistrationForm).Label12
    End Function

    Friend Shared Function GetLabel11(target As Object) As Object
        Return DirectCast(target, RegistrationForm).Label11
    End Function

    Friend Shared Function GetPictureBox2(target As Object) As Object
        Return DirectCast(target, RegistrationForm).PictureBox2
    End Function

    Friend Shared Function GetTextBox18(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TextBox18
    End Function

    Friend Shared Function GetTextBox20(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TextBox20
    End Function

    Friend Shared Function GetPictureBox1(target As Object) As Object
        Return DirectCast(target, RegistrationForm).PictureBox1
    End Function

    Friend Shared Function GetTextBox3(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TextBox3
    End Function

    Friend Shared Function GetGroupBox5(target As Object) As Object
        Return DirectCast(target, RegistrationForm).GroupBox5
    End Function

    Friend Shared Function GetTextBox2(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TextBox2
    End Function

    Friend Shared Function GetTextBox14(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TextBox14
    End Function

    ''' <summary>
    ''' The getter for the second tab page, whose field name is also kept as declared; no setter for
    ''' it appears in this class.
    ''' </summary>
    Friend Shared Function GetUsbBindTab(target As Object) As Object
        Return DirectCast(target, RegistrationForm).与U盘绑定注册方式
    End Function

    Friend Shared Function GetTextBox1(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TextBox1
    End Function

    Friend Shared Function GetTextBox11(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TextBox11
    End Function

    Friend Shared Function GetTextBox13(target As Object) As Object
        Return DirectCast(target, RegistrationForm).TextBox13
    End Function

    Friend Shared Function GetLabel1(target As Object) As Object
        Return DirectCast(target, RegistrationForm).Label1
    End Function

    ''' <summary>
    ''' The last of the getters; each one, including this one, throws if the target is Nothing or is
    ''' not a RegistrationForm.
    ''' </summary>
    Friend Shared Function GetGroupBox3(target As Object) As Object
        Return DirectCast(target, RegistrationForm).GroupBox3
    End Function
End Class
End Namespace
