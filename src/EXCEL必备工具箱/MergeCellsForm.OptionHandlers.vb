' Drives the merge-cells form: it sets up the dialog when it loads, keeps groups of options and
' frames in sync as the user changes choices, and switches the controls between idle and busy
' states. RunImport fills the column list, chooses the opening tab, takes a range from the current
' Excel selection and sets the logo colour from a stored setting. Most change handlers read a
' property of the sender through CallByName and stop early when it reads False. They then show or
' hide Frame1, Frame2 and Frame3, or keep Option1 and Option2 opposite to each other.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents RadioFw2 As System.Windows.Forms.RadioButton
    Public WithEvents RadioFw1 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Set to True when the form starts closing; in this file only HandleFormClosing writes it.
    ''' </summary>
    Dim thisclose As Boolean

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        thisclose = True
    End Sub

    ''' <summary>
    ''' Passing busy True disables the tabs and Command1 and shows ProgressBar1; calling it with no
    ''' argument undoes this.
    ''' </summary>
    Private Sub SetTabsEnabled(Optional ByVal busy As Boolean = False)
        Me.TabControl1.Enabled = Not busy
        Me.ProgressBar1.Visible = busy
        Me.Command1.Enabled = Not busy
    End Sub

    ''' <summary>
    ''' Works like SetTabsEnabled but shows or hides CZ_ProgressBar1 instead of ProgressBar1.
    ''' </summary>
    Private Sub UpdateProgressState(Optional ByVal busy As Boolean = False)
        Me.TabControl1.Enabled = Not busy
        Me.CZ_ProgressBar1.Visible = busy
        Me.Command1.Enabled = Not busy
    End Sub

    Private Sub RunImport(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim temp As String()
            Me.TopMost = ExcelExport.AddinGlobals.GetTopMost(Me)
            ' Val turns a non-numeric resolved string into 0, which selects the first tab.
            Me.TabControl1.SelectedIndex = CInt(Val(ResolveText(ResourceStrings.StringTable.GetString(121424))))
            temp = Validation.ExcelHelper.GetLastColumnLetter(True).Split(","c)
            Me.PX_COL1.Items.AddRange(temp)
            ' Split always returns at least one element, so index 0 exists even when the column
            ' string is empty.
            Me.PX_COL1.SelectedIndex = 0
            ' The range is taken from the selection only when the opening tab is 3, a workbook is
            ' open and the selection's type name matches the resource string.
            If Me.TabControl1.SelectedIndex = 3 Then
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count > 0 Then
                    If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) = ResourceStrings.StringTable.GetString(8906) Then
                        If CallByName(CallByName(CallByName(ExcelExport.AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1), BoxIndex(132526), CallType.Get), ResourceStrings.StringTable.GetString(51180), CallType.Get) > 0 Then
                            ' Stores the first item from that property of the selection, and PX_QY
                            ' shows its relative A1 address.
                            _selectedRange = CType(CallByName(ExcelExport.AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1), Excel.Range)
                            Me.PX_QY.Text = _selectedRange.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        End If
                    End If
                End If
            End If
            Dim colorValue As Integer = CInt(Val(ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(638988))))
            ' A missing or non-numeric setting reads as 0, so the fixed fallback value is used
            ' instead.
            If colorValue = 0 Then
                colorValue = 10498160
            End If
            Me.LogoPictureBox.BackColor = ColorTranslator.FromOle(colorValue)
            _components2 = False
        Catch ex As Exception
            ' Any failure during setup is passed to ReportError, and the form stays open.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnCancelClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub SelectEachOption(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CG_Opt_each.Checked = True
    End Sub

    Private Sub UpdateSheetChecks(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Exits unless the property named by the resource string reads True on the sender.
        If CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)) = False Then Exit Sub
        If Me.CG_Opt_LX.Checked Then
            Me.Frame1.Visible = False
        Else
            Me.Frame1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the reverse of UpdateSheetChecks' test: Frame1 is shown only while CG_Opt_each is
    ''' checked.
    ''' </summary>
    Private Sub OnEachOptionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)) = False Then Exit Sub
        If Me.CG_Opt_each.Checked Then
            Me.Frame1.Visible = True
        Else
            Me.Frame1.Visible = False
        End If
    End Sub

    Private Sub OnOptionGroupChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CBool(CallByName(sender, BoxIndex(10196), CallType.Get)) = False Then Exit Sub
        ' Keeps the two options exclusive. For example, checking Option2 clears Option1 and shows
        ' Frame2 and Frame3.
        Me.Option1.Checked = Not Me.Option2.Checked
        If Me.CG_Opt_LX.Checked Then
            Me.Frame1.Visible = False
        Else
            Me.Frame1.Visible = True
        End If
        If Me.Option2.Checked = False Then
            Me.Frame2.Visible = False
            Me.Frame3.Visible = False
        End If
        If Me.Option2.Checked = False Then Exit Sub
        Me.Frame2.Visible = True
        Me.Frame3.Visible = True
    End Sub

    Private Sub OnOption1Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)) = False Then Exit Sub
        ' Frame1 is shown here no matter which option is chosen.
        Me.Frame1.Visible = True
        Me.Option2.Checked = Not Me.Option1.Checked
        If Me.Option1.Checked Then
            Me.Frame2.Visible = False
            Me.Frame3.Visible = False
        End If
        If Me.Option1.Checked Then Exit Sub
        Me.Frame2.Visible = True
        Me.Frame3.Visible = True
    End Sub

    Private Sub OnComboStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Check1 gates four controls: Check2, Combo1, HHF and CheckBox5 are enabled only while it
        ' is checked.
        If Me.Check1.Checked Then
            Me.Check2.Enabled = True
            Me.Combo1.Enabled = True
            Me.HHF.Enabled = True
            Me.CheckBox5.Enabled = True
        End If
        If Me.Check1.Checked Then Exit Sub
        Me.Check2.Enabled = False
        Me.Combo1.Enabled = False
        Me.HHF.Enabled = False
        Me.CheckBox5.Enabled = False
    End Sub
End Class
End Namespace
