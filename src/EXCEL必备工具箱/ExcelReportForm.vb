' Partial form class that switches groups of its controls between an input-enabled state and a
' progress-showing state, and routes its click and tab-drawing events to shared helpers. Each of
' the three toggle methods takes one flag, default False. That flag is passed negated to group
' boxes and buttons and unchanged to a progress bar, so one value moves them in opposite
' directions. A startup message is built unless a suppression flag is set.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Text
Imports Microsoft.Office.Tools.Excel
Imports Microsoft.VisualBasic.ApplicationServices
Imports EXCEL必备工具箱.ExcelReportForm

Namespace EXCEL必备工具箱
Partial Public Class ExcelReportForm
    Inherits System.Windows.Forms.Form

    Public WithEvents ML_help As System.Windows.Forms.Button
    Friend WithEvents ML_GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ZmlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ZmlOptionCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When True, ShowStartupMessage returns before building any text; nothing in this class sets
    ''' it.
    ''' </summary>
    Private _suppressStartupMessage As Boolean
    ''' <summary>
    ''' Becomes True once FormClosing fires and is never reset in this class.
    ''' </summary>
    Private _isClosing As Boolean
    Public WithEvents ALL_Edit As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        _isClosing = True
    End Sub

    ''' <summary>
    ''' With sw True, the four group boxes and ALL_Edit get False and the progress bar gets True;
    ''' calling with no argument gives the reverse.
    ''' </summary>
    Private Sub SetFrameEnabled(Optional ByVal sw As Boolean = False)
        BooleanSetter.Bind(GroupBox1, Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(Frame1, Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(GetFwGroupBox(Me), Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(Frame3, Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(GetFirstProgressBar(Me), sw, BooleanSetter.Visible)
        BooleanSetter.Bind(ALL_Edit, Not sw, BooleanSetter.Enabled)
    End Sub

    ''' <summary>
    ''' Same pattern on a smaller set: the group and edit buttons take Not sw, and ProgressBar2
    ''' takes sw.
    ''' </summary>
    Private Sub SetProgressEnabled(Optional ByVal sw As Boolean = False)
        BooleanSetter.Bind(GetGroupButton(Me), Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(ProgressBar2, sw, BooleanSetter.Visible)
        BooleanSetter.Bind(GetEditButton(Me), Not sw, BooleanSetter.Enabled)
    End Sub

    ''' <summary>
    ''' The default False passes True to the five ML input controls and False to the third progress
    ''' bar.
    ''' </summary>
    Private Sub SetMlControlsEnabled(Optional ByVal sw As Boolean = False)
        BooleanSetter.Bind(GetMlGroupBox1(Me), Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(ML_GroupBox2, Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(GetMlGroupBox3(Me), Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(GetMlOptionControl(Me), Not sw, BooleanSetter.Enabled)
        BooleanSetter.Bind(GetThirdProgressBar(Me), sw, BooleanSetter.Visible)
        BooleanSetter.Bind(ML_edit, Not sw, BooleanSetter.Enabled)
    End Sub

    Private Sub ShowStartupMessage(sender As Object, e As EventArgs)
        If _suppressStartupMessage Then
            Return
        End If
        ' The message pairs string-table entry 551988 with the info control's value read as text.
        ApplyTextPair(ResourceStrings.StringTable.GetString(551988), TextConverter.Bind(PropertyReader.Bind(GetInfoControl(Me), PropertyReader.Value), TextConverter.AsText))
    End Sub

    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs) Handles TabControl1.DrawItem
        ' Header painting is delegated to the shared add-in routine, which receives the form, the
        ' tab control and the draw arguments.
        ExcelHost.AddinGlobals.DrawTabHeader(Me, Me.TabControl1, e)
    End Sub

    Private Sub OnLinkClick(sender As Object, e As EventArgs)
        ' The link and shortcut handlers make the same MethodCaller.Close binding on this form.
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    '修改
    Private Sub OnEditClick(sender As Object, e As EventArgs) Handles BT_edit.Click
        ' The edit and exit buttons both hand the form to ProcessItem.
        ProcessItem(Me)
    End Sub

    Private Sub OnShortcutClick(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OnExitClick(sender As Object, e As EventArgs) Handles BT_exit.Click
        ProcessItem(Me)
    End Sub
End Class
End Namespace
