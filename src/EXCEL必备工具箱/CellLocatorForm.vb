' Part of a Windows Forms form: the fields hold its controls, and the three handlers act on the
' tab control. ShowTabWarning saves the selected tab index through SetCellText while _initialized
' is False, DrawTabItem hands tab header painting to a shared helper, and RunSelectedLocate runs
' the locate routine that matches the current tab. The tab index is the state all three share.
Namespace EXCEL必备工具箱
Partial Class CellLocatorForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ColorCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ZZ_TestTool As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents OffsetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents StepLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LimitUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents StartUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ReverseCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ExtendCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TJ_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SecondModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FirstModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UnitCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents chk_PLnotClosing As CheckBox

    ''' <summary>
    ''' ShowTabWarning writes the tab index only while this flag is False.
    ''' </summary>
    Private _initialized As Boolean

    Private Sub ShowTabWarning(sender As Object, e As System.EventArgs)
        If Not _initialized Then
            ' The index is saved as text under a key taken from the string table, so the third tab
            ' is stored as "2".
            SetCellText(ResourceStrings.StringTable.GetString(538068), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub DrawTabItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs)
        ' Painting is delegated, and the form, the tab control and the event args are passed on.
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub RunSelectedLocate(sender As Object, e As System.EventArgs)
        ' Each test reads SelectedIndex again, so the chain does not stop after a match. Indexes 0
        ' to 4 each map to one routine, and any other index runs nothing.
        If TabControl1.SelectedIndex = 0 Then
            按条件定位()
        End If
        If TabControl1.SelectedIndex = 1 Then
            按颜色定位()
        End If
        If TabControl1.SelectedIndex = 2 Then
            按正则表达式定位()
        End If
        If TabControl1.SelectedIndex = 3 Then
            快速跳转()
        End If
        If TabControl1.SelectedIndex = 4 Then
            多条件定位行()
        End If
    End Sub
End Class
End Namespace
