' A Windows Forms window made up of public controls declared WithEvents, plus three click
' handlers. Option2 and Option3 each pass themselves to BooleanSetter.Bind, along with True and
' the BooleanSetter.Checked slot. The close handler first sets the form's own text from a
' string-table entry, then passes the form to ExcelExport.AddinGlobals.CloseForm.
Namespace EXCEL必备工具箱
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Shared _defaultInstance As MainForm

    ''' <summary>
    ''' Each control is a Public WithEvents field, so code outside the class can read or replace it.
    ''' Renaming one breaks any Handles clause or outside caller that refers to it by name.
    ''' </summary>
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents FH1 As System.Windows.Forms.RadioButton
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents FH2 As System.Windows.Forms.RadioButton
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents FH3 As System.Windows.Forms.RadioButton

    Private Sub OnOption2Click(sender As System.Object, e As System.EventArgs)
        ' Option2 and Option3 make the same call with the same flag and slot, differing only
        ' in the control passed. A change to one handler should be mirrored in the other.
        BooleanSetter.Bind(Me.Option2, True, BooleanSetter.Checked)
    End Sub

    Private Sub OnOption3Click(sender As System.Object, e As System.EventArgs)
        BooleanSetter.Bind(Me.Option3, True, BooleanSetter.Checked)
    End Sub

    ''' <summary>
    ''' The text is bound to entry 472686 of the string table before CloseForm runs, so the form
    ''' already carries that text when it is handed over. Swapping the two calls would bind the text
    ''' only after the close request.
    ''' </summary>
    Private Sub OnCloseButtonClick(sender As System.Object, e As System.EventArgs)
        NameTextSetter.Bind(Me, ResourceStrings.StringTable.GetString(472686), NameTextSetter.Text)
        ExcelExport.AddinGlobals.CloseForm(Me)
    End Sub
End Class
End Namespace
