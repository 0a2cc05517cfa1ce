' Implements a settings form for the tab bar that this add-in draws over Excel windows.
' SaveSettings stores each checkbox through AddinGlobals.SaveSetting, using keys from the resource
' string table. It then reads some of those values back into shared flags on WindowHookManager and
' ButtonEX, lays out every registered MultiTabForm and the active one again, and updates Excel's
' taskbar or per-window tab visibility according to ExcelVersion. Smaller handlers close the form,
' store the selected tab index, forward option clicks to helper routines and switch between two
' groups of colour controls. Shared setters and accessors let outside code assign controls and
' check the shared instance.
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports WindowHooks

Namespace EXCEL必备工具箱
Partial Class TabSetup
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As TabControl
    ''' <summary>
    ''' Held as Object but compared with False in SaveSelectedTab, so the tab index is stored only
    ''' while this value converts to False.
    ''' </summary>
    Private _activeTabState As Object
    ''' <summary>
    ''' Only read here, through IsInstanceNull and GetInstance; no code in this file assigns it.
    ''' </summary>
    Private Shared _instance As TabSetup
    Friend WithEvents GroupBox1 As GroupBox

    ''' <summary>
    ''' Runs once before the type is first used, so the string table is ready before any handler
    ''' calls GetString.
    ''' </summary>
    Shared Sub New()
        ResourceStrings.StringTable.Initialize()
        ApplicationCore.EmbeddedAssemblyLoader.EnsureInitialized()
    End Sub

    ''' <summary>
    ''' Each setting is written before it is read back on the lines below, so WindowHookManager and
    ''' ButtonEX get their flags from the stored value and not from the checkbox directly.
    ''' </summary>
    Private Sub SaveSettings(sender As Object, e As EventArgs)
        Dim dpiScale As Double
        Try
            ' The scale is DpiX divided by 96; at 144 DPI it is 1.5, which turns the 75-pixel
            ' offset used below into 112.5.
            Using g As Graphics = Graphics.FromHwnd(Handle)
                dpiScale = g.DpiX / 96.0F
            End Using
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(188082), CStr(IIf(MBQ_TIP.Checked, "", ResourceStrings.StringTable.GetString(2462))))
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(191750), CStr(IIf(MBQ_SZQY.Checked, "", ResourceStrings.StringTable.GetString(2462))))
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(188362), CStr(IIf(GetSjValue(Me).Checked, "", ResourceStrings.StringTable.GetString(2462))))
            SaveConfigValue(ToObjectValue(189620), CStr(IIf(MBQ_Print.Checked, "", ToObjectValue(2462))))
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(188712), CStr(IIf(MBQ_AddStar.Checked, "", ResourceStrings.StringTable.GetString(2462))))
            ' The flag is False only when the stored value equals string 2462, which means it is
            ' True exactly when MBQ_AddStar was checked.
            WindowHookManager._isEnabledFlag = CBool(IIf(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(188712)) = ResourceStrings.StringTable.GetString(2462), False, True))
            AddinGlobals.SaveSetting(CStr(ToObjectValue(188046)), CStr(IIf(MBQ_CanDrag.Checked, "", ResourceStrings.StringTable.GetString(2462))))
            ButtonEX.MBQ_CanDrag = CBool(IIf(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(188046)) = CStr(ToObjectValue(2462)), False, True))
            ' These two settings use the opposite convention: checked stores string 10170 and
            ' unchecked stores an empty string.
            AddinGlobals.SaveSetting(CStr(ToObjectValue(184824)), CStr(IIf(MBQ_OneExcel.Checked, ToObjectValue(10170), "")))
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(189678), CStr(IIf(GetPersonCheckBox(Me).Checked, ToObjectValue(10170), "")))

            ' The null check skips layout when no tab forms have been registered.
            If WindowHookManager._tabForms IsNot Nothing Then
                For Each tabForm As MultiTabForm In WindowHookManager._tabForms.Values
                    ' The start position is 75 × dpiScale plus Tab间隔宽度 when checked, and only
                    ' Tab间隔宽度 otherwise; at 96 DPI with a spacing of 5 that gives 80 or 5.
                    tabForm.Tab起始位置 = IIf(MBQ_Print.Checked, 75 * dpiScale, 0) + tabForm.Tab间隔宽度
                    tabForm.PicNew.Visible = MBQ_Print.Checked
                    tabForm.PicOpen.Visible = MBQ_Print.Checked
                    GetPicPrint(tabForm).Visible = GetPrintFlag(Me).Checked
                Next
            End If

            If WindowHookManager._activeTabForm IsNot Nothing Then
                WindowHookManager._activeTabForm.Tab起始位置 = IIf(GetPrintFlag(Me).Checked, 75 * dpiScale, 0) + WindowHookManager._activeTabForm.Tab间隔宽度
                WindowHookManager._activeTabForm.PicNew.Visible = GetPrintFlag(Me).Checked
                GetPicOpen(WindowHookManager._activeTabForm).Visible = GetPrintFlag(Me).Checked
                GetPicPrint(WindowHookManager._activeTabForm).Visible = MBQ_Print.Checked
                ' FillTab is called after the start position and picture visibility are set, so it
                ' works with the new values.
                WindowHookManager._activeTabForm.FillTab()
            End If

            ' Exactly one of the two ExcelVersion branches runs, split at 15. Only the lower branch
            ' sets taskbar windows.
            If AddinGlobals.ExcelVersion < 15 Then
                If MBQ_OneExcel.Checked Then
                    AddinGlobals.ExcelApp.ShowWindowsInTaskbar = False
                Else
                    AddinGlobals.ExcelApp.ShowWindowsInTaskbar = True
                End If
            End If

            If AddinGlobals.ExcelVersion >= 15 Then
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(184824), "")
                ' If the stored value matches string 10170, every window except the active one has
                ' its tab hidden and the active one is refreshed; otherwise every window is
                ' refreshed.
                If AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(184824)) = ResourceStrings.StringTable.GetString(10170) Then
                    For Each wnd As Excel.Window In AddinGlobals.ExcelApp.Windows
                        ' Each window's handle is compared with the handle of Excel's active
                        ' window.
                        If GetWindowHandle(wnd) <> AddinGlobals.ExcelApp.ActiveWindow.Hwnd Then
                            WindowHookManager.SetWindowTabVisible(GetWindowHandle(wnd), False)
                        Else
                            WindowHookManager.RefreshWindowTab(wnd.Hwnd, False, True)
                        End If
                    Next
                Else
                    For Each wnd As Excel.Window In AddinGlobals.ExcelApp.Windows
                        WindowHookManager.RefreshWindowTab(wnd.Hwnd, False, True)
                    Next
                End If
            End If

            ' The form closes only if every step succeeds; after an exception ReportError runs and
            ' the form stays open.
            Close()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub CloseSetupForm(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub SaveSelectedTab(sender As Object, e As EventArgs)
        If _activeTabState = False Then
            ' The index is stored as its string form, for example "2" for the third tab.
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(191792), CStr(GetTabControl1(Me).SelectedIndex))
        End If
    End Sub

    Private Sub OpenLinkFromLabel(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Passes the tab back-colour control, the system control colour and the BackColor selector
        ' to ColourSetter.
        ColourSetter.Invoke(GetTabBackColor(Me), SystemColourLookup.Invoke(SystemColourLookup.ControlColor), ColourSetter.BackColor)
    End Sub

    ''' <summary>
    ''' Each Toggle handler passes the form and no event arguments to its helper routine.
    ''' </summary>
    Private Sub ToggleFirstOption(sender As Object, e As EventArgs)
        FirstOptionClicked(Me, Nothing)
    End Sub

    Private Sub ToggleSecondOption(sender As Object, e As EventArgs)
        SecondOptionClicked(Me, Nothing)
    End Sub

    Private Sub ToggleThirdOption(sender As Object, e As EventArgs)
        ThirdOptionClicked(Me, Nothing)
    End Sub

    Private Sub ToggleFourthOption(sender As Object, e As EventArgs)
        FourthOptionClicked(Me, Nothing)
    End Sub

    Private Sub ApplyTabColors(sender As Object, e As EventArgs)
        ' When mode 1 is checked, the single-colour controls are enabled and the active, inactive
        ' and hover controls are disabled; otherwise the reverse happens.
        Dim isMode1 As Boolean = TabBackColorMode1.Checked
        TabBackColor.Enabled = isMode1
        GetTabBackColorLink(Me).Enabled = isMode1
        TabBackColorTip.Enabled = isMode1
        GetTabBackColorActive(Me).Enabled = Not isMode1
        TabBackColorActiveLink.Enabled = Not isMode1
        TabBackColorActive.Enabled = Not isMode1
        GetTabBackColorActiveLink(Me).Enabled = Not isMode1
        TabBackColorDeActive.Enabled = Not isMode1
        GetTabBackColorDeActiveLink(Me).Enabled = Not isMode1
        TabBackColorHove.Enabled = Not isMode1
        TabBackColorHoveLink.Enabled = Not isMode1
    End Sub

    Private Sub ToggleFifthOption(sender As Object, e As EventArgs)
        FifthOptionClicked(Me, Nothing)
    End Sub

    Private Sub ToggleSixthOption(sender As Object, e As EventArgs)
        SixthOptionClicked(Me, Nothing)
    End Sub

    Private Sub ToggleSeventhOption(sender As Object, e As EventArgs)
        SeventhOptionClicked(Me, Nothing)
    End Sub

    Friend Shared Sub InitializeLibraries()
        HostServices.Startup.Initialize()
    End Sub

    Friend Shared Function IsInstanceNull() As Boolean
        Return _instance Is Nothing
    End Function

    Friend Shared Function GetInstance() As TabSetup
        Return _instance
    End Function

    ''' <summary>
    ''' Both arguments are cast with CType, so an object of the wrong type throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Shared Sub SetAddStarCheckBox(form As Object, value As Object)
        CType(form, TabSetup).MBQ_AddStar = CType(value, CheckBox)
    End Sub

    ''' <summary>
    ''' Assigning a WithEvents field moves any Handles-clause handlers from the old control to the
    ''' new one.
    ''' </summary>
    Friend Shared Sub SetTabControl1(form As Object, value As Object)
        CType(form, TabSetup).TabControl1 = CType(value, TabControl)
    End Sub

    Friend Shared Sub SetTabPage1(form As Object, value As Object)
        CType(form, TabSetup).TabPage1 = CType(value, TabPage)
    End Sub

    Friend Shared Sub SetTipCheckBox(form As Object, value As Object)
        CType(form, TabSetup).MBQ_TIP = CType(value, CheckBox)
    End Sub

    Friend Shared Sub SetTabPage2(form As Object, value As Object)
        CType(form, TabSetup).TabPage2 = CType(value, TabPage)
    End Sub

    Friend Shared Sub SetGroupBox1(form As Object, value As Object)
        CType(form, TabSetup).GroupBox1 = CType(value, GroupBox)
    End Sub
End Class
End Namespace
