Imports Excel = Microsoft.Office.Interop.Excel
Namespace EXCEL必备工具箱
Partial Public Class CellReplaceDialog
    Inherits System.Windows.Forms.Form

    Public WithEvents Button1 As Button
    Public WithEvents Frame1 As GroupBox
    Public WithEvents Command2 As Button
    Public WithEvents Command1 As Button
    Public WithEvents Frame2 As GroupBox
    Public WithEvents FW3 As RadioButton
    Public WithEvents FW2 As RadioButton
    Public WithEvents FW1 As RadioButton

#Disable Warning IDE0044 ' 添加只读修饰符
    ''' <summary>
    ''' Not ReadOnly because Instance assigns it after construction, which is why IDE0044 is
    ''' silenced around it. It stays Nothing until Instance is called.
    ''' </summary>
    Private _parentForm As BatchCellToolsForm

#Enable Warning IDE0044 ' 添加只读修饰符

    ''' <summary>
    ''' Must run before ApplyParentClosingState fires, since that handler dereferences _parentForm
    ''' and throws NullReferenceException while it is Nothing. There is no return type and no
    ''' Return, so it always returns Nothing as Object. ByRef changes nothing here because Frm is
    ''' never reassigned.
    ''' </summary>
    Public Function Instance(ByRef Frm As BatchCellToolsForm)
        _parentForm = Frm
    End Function

    ''' <summary>
    ''' This handler and the click handlers below have no Handles clause. They run only if attached
    ''' with AddHandler, and renaming the controls will not detach them.
    ''' </summary>
    Private Sub ShowOwnerDialog(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormPropertySetter.InvokeSlot(Me, ExcelExport.AddinGlobals.GetFormIcon(Me), FormPropertySetter.Owner)
    End Sub

    Private Sub CloseDialogOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CloseWindow(Me)
    End Sub

    Private Sub ShowHelpOnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    ''' <summary>
    ''' The branch reads the parent window's chk_PLnotClosing, not this dialog's own checkbox of the
    ''' same name. Toggling the local checkbox alone does not change which path runs.
    ''' </summary>
    Private Sub ApplyParentClosingState(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ControlStateReader.InvokeSlot(_parentForm.chk_PLnotClosing, ControlStateReader.Checked) Then
            MethodCaller.Bind(_parentForm, MethodCaller.Show)
        Else
            MethodCaller.Bind(_parentForm, MethodCaller.Close)
        End If
    End Sub

    Private Sub SelectRadio2OnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BooleanSetter.Bind(R2, True, BooleanSetter.Checked)
    End Sub

    Private Sub SelectRadio4OnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BooleanSetter.Bind(R4, True, BooleanSetter.Checked)
    End Sub

    Private Sub SelectRadio5OnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BooleanSetter.Bind(GetR5(Me), True, BooleanSetter.Checked)
    End Sub

    Private Sub SelectRadio6OnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BooleanSetter.Bind(R6, True, BooleanSetter.Checked)
    End Sub

    ''' <summary>
    ''' Wired to TextChanged, so it fires on every change to R7S1.Text, not only on typing. Setting
    ''' the text from code or clearing the box also runs it.
    ''' </summary>
    Private Sub SelectRadio7OnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R7S1.TextChanged
        BooleanSetter.Bind(R7, True, BooleanSetter.Checked)
    End Sub

    ''' <summary>
    ''' Same rule as for R7S1. GetR8(Me) reads the same R8 field that SelectRadio7OnClick reads
    ''' directly as R7.
    ''' </summary>
    Private Sub SelectRadio8OnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R8S1.TextChanged
        BooleanSetter.Bind(GetR8(Me), True, BooleanSetter.Checked)
    End Sub

    ''' <summary>
    ''' Each setter throws InvalidCastException if target is not an CellReplaceDialog or value is
    ''' not the declared control type. A value of Nothing passes the cast and clears the field.
    ''' </summary>
    Friend Shared Sub SetR5S1(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).R5S1 = CType(value, TextBox)
    End Sub

    Friend Shared Sub SetR4N2(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).R4N2 = CType(value, NumericUpDown)
    End Sub

    ''' <summary>
    ''' R8S1 is declared WithEvents and has a Handles clause, so assigning it moves the TextChanged
    ''' handler from the old text box to the new one. Assigning Nothing leaves SelectRadio8OnClick
    ''' with no event source.
    ''' </summary>
    Friend Shared Sub SetR8S1(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).R8S1 = CType(value, TextBox)
    End Sub

    Friend Shared Sub SetR7(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).R7 = CType(value, RadioButton)
    End Sub

    Friend Shared Sub SetLabel10(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).Label10 = CType(value, Label)
    End Sub

    Friend Shared Sub SetLabel11(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).Label11 = CType(value, Label)
    End Sub

    Friend Shared Sub SetLabel5(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).Label5 = CType(value, Label)
    End Sub

    Friend Shared Sub SetLabel6(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).Label6 = CType(value, Label)
    End Sub

    Friend Shared Sub SetLabel1(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).Label1 = CType(value, Label)
    End Sub

    Friend Shared Sub SetR2N1(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).R2N1 = CType(value, NumericUpDown)
    End Sub

    Friend Shared Sub SetR1(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).R1 = CType(value, RadioButton)
    End Sub

    Friend Shared Sub SetFW3(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).FW3 = CType(value, RadioButton)
    End Sub

    Friend Shared Sub SetFW1(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).FW1 = CType(value, RadioButton)
    End Sub

    Friend Shared Sub SetRadioButton6(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).RadioButton6 = CType(value, RadioButton)
    End Sub

    Friend Shared Sub SetHighlightCheck(ByVal target As Object, ByVal value As Object)
        CType(target, CellReplaceDialog).HighlightCheck = CType(value, CheckBox)
    End Sub

    ''' <summary>
    ''' The getters return Object so callers can use them without the form's type. Each one throws
    ''' InvalidCastException when target is another type.
    ''' </summary>
    Friend Shared Function GetButton1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Button1
    End Function

    Friend Shared Function GetResourceObject(ByVal index As Integer) As Object
        Return ResourceStrings.StringTable.GetString(index)
    End Function

    ''' <summary>
    ''' Accepts any Control, not only this form, and returns the same collection as GetFormControls.
    ''' </summary>
    Friend Shared Function GetControls(ByVal target As Object) As Object
        Return CType(target, System.Windows.Forms.Control).Controls
    End Function

    Friend Shared Function GetR4N2(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R4N2
    End Function

    Friend Shared Function GetFrame1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Frame1
    End Function

    Friend Shared Function GetR8(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R8
    End Function

    Friend Shared Function GetR7S2(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R7S2
    End Function

    Friend Shared Function GetLabel12(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label12
    End Function

    Friend Shared Function GetR7S1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R7S1
    End Function

    Friend Shared Function GetLabel13(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label13
    End Function

    Friend Shared Function GetR6N1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R6N1
    End Function

    Friend Shared Function GetLabel11(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label11
    End Function

    Friend Shared Function GetLabel8(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label8
    End Function

    Friend Shared Function GetLabel7(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label7
    End Function

    Friend Shared Function GetLabel5(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label5
    End Function

    Friend Shared Function GetLabel2(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label2
    End Function

    Friend Shared Function GetR2N2(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R2N2
    End Function

    Friend Shared Function GetR5S1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R5S1
    End Function

    Friend Shared Function GetLabel14(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label14
    End Function

    Friend Shared Function GetR8S1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R8S1
    End Function

    Friend Shared Function GetLabel15(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label15
    End Function

    Friend Shared Function GetR7(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R7
    End Function

    Friend Shared Function GetLabel10(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label10
    End Function

    Friend Shared Function GetR6S1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R6S1
    End Function

    Friend Shared Function GetR6(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R6
    End Function

    Friend Shared Function GetLabel9(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label9
    End Function

    Friend Shared Function GetR5N1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R5N1
    End Function

    Friend Shared Function GetR5(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R5
    End Function

    Friend Shared Function GetLabel6(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label6
    End Function

    Friend Shared Function GetR4N1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R4N1
    End Function

    Friend Shared Function GetR4(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R4
    End Function

    Friend Shared Function GetLabel1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Label1
    End Function

    Friend Shared Function GetR2N1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R2N1
    End Function

    Friend Shared Function GetR2(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R2
    End Function

    Friend Shared Function GetR1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).R1
    End Function

    Friend Shared Function GetCommand2(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Command2
    End Function

    Friend Shared Function GetCommand1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Command1
    End Function

    Friend Shared Function GetFrame2(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).Frame2
    End Function

    Friend Shared Function GetFW3(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).FW3
    End Function

    Friend Shared Function GetFW2(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).FW2
    End Function

    Friend Shared Function GetFW1(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).FW1
    End Function

    Friend Shared Function GetGroupBox3(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).GroupBox3
    End Function

    Friend Shared Function GetRadioButton7(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).RadioButton7
    End Function

    Friend Shared Function GetRadioButton6(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).RadioButton6
    End Function

    Friend Shared Function GetHighlightCheck(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).HighlightCheck
    End Function

    Friend Shared Function GetBorderCheck(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).BorderCheck
    End Function

    ''' <summary>
    ''' Returns this dialog's checkbox. ApplyParentClosingState reads the parent's checkbox instead.
    ''' </summary>
    Friend Shared Function GetParentNotClosingCheck(ByVal target As Object) As Object
        Return CType(target, CellReplaceDialog).chk_PLnotClosing
    End Function

    Friend Shared Function GetFormControls(ByVal target As Object) As Object
        Return CType(target, System.Windows.Forms.Control).Controls
    End Function

    ''' <summary>
    ''' Shared and typed as Object, so it can be called without an CellReplaceDialog reference.
    ''' CloseDialogOnClick passes Me.
    ''' </summary>
    Friend Shared Sub CloseWindow(ByVal target As Object)
        ExcelExport.AddinGlobals.CloseForm(target)
    End Sub

    ''' <summary>
    ''' Sheets.Count includes every sheet type, chart sheets among them, so it can be larger than
    ''' the number of worksheets. The cast throws if sheets is not an Excel Sheets collection.
    ''' </summary>
    Friend Shared Function GetSheetCount(ByVal sheets As Object) As Integer
        Return CType(sheets, Excel.Sheets).Count
    End Function

    Friend Shared Sub ReleaseHelperState()
        ExcelExport.AddinGlobals.ReportError()
    End Sub
End Class
End Namespace
