' Reads the active Excel workbook's custom document properties into this form's text boxes,
' numeric inputs and check boxes when the form loads. The load handler walks the property
' collection once and fills only the controls whose property name it matches. SetControlsEnabled
' switches the form between a busy state and an idle state. The _isProcessing and _isClosing flags
' are shared state set by the load and closing handlers.
Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class DocumentPropertiesForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents LinkLabel4 As LinkLabel
    Friend WithEvents chkCSBG As CheckBox
    Friend WithEvents chkHX As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents tID As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents tADD As TextBox
    Friend WithEvents Label15 As Label

    ''' <summary>
    ''' _isClosing is raised once the form starts closing, and _isProcessing is cleared when loading
    ''' finishes.
    ''' </summary>
    Dim _isProcessing, _isClosing As Boolean

    Private Sub DocumentPropertiesForm_FormClosing(sender As Object, e As FormClosingEventArgs)
        _isClosing = True
    End Sub
    ''' <summary>
    ''' Passing True gives the busy state: both group boxes and Button1 are disabled and the
    ''' progress bar is shown. The default False reverses this and also clears TS.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional Enable As Boolean = False)
        GroupBox1.Enabled = Not Enable
        GroupBox3.Enabled = Not Enable
        ProgressBar1.Visible = Enable
        Me.Button1.Enabled = Not Enable
        If Enable Then Exit Sub
        TS.Text = ""
    End Sub

    Private Sub Button1Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub TabControl1DrawItem(sender As Object, e As DrawItemEventArgs)
        Call AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub
    Private Sub LinkLabel4Clicked(sender As Object, e As EventArgs)
        Call FFm(Me)
    End Sub

    Private Sub LoadDocumentProperties(sender As Object, e As EventArgs)
        Dim P As DocumentProperty
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            ' With no workbook open there are no properties to read, so the controls keep their
            ' designer values.
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            Dim Ws As Excel.Worksheet = TryCast(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            For Each P In AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                Select Case P.Name
                    Case "经办人"
                        If P.Value IsNot Nothing Then tJ.Text = CStr(P.Value)
                    Case "养老保险公司比例"
                        ' Val reads the leading number of the text, so "16%" gives 16 and
                        ' non-numeric text gives 0.
                        If P.Value IsNot Nothing Then nBT1.Value = Val(P.Value.ToString)
                    Case "失业保险公司比例"
                        If P.Value IsNot Nothing Then nBT2.Value = Val(P.Value.ToString)
                    Case "发放缴费日期"
                        If P.Value IsNot Nothing Then
                            ' An empty string checks this box, while the next two properties check
                            ' their boxes only for the exact text "True".
                            If P.Value = "" Then chkHLYC.Checked = True Else chkHLYC.Checked = False
                        End If
                    Case "税款所属期（止）"
                        If P.Value IsNot Nothing Then
                            If P.Value = "True" Then chkCSBG.Checked = True Else chkCSBG.Checked = False
                        End If
                    Case "开始税款所属期"
                        If P.Value IsNot Nothing Then
                            If P.Value = "True" Then chkHX.Checked = True Else chkHX.Checked = False
                        End If
                    Case "公司名称"
                        If P.Value IsNot Nothing Then
                            ' Empty values are skipped, so the text box keeps whatever it already
                            ' shows.
                            If P.Value <> "" Then tID.Text = CStr(P.Value)
                        End If
                    Case "公司地址"
                        If P.Value IsNot Nothing Then
                            If P.Value <> "" Then tADD.Text = CStr(P.Value)
                        End If
                End Select
            Next P
            _isProcessing = False
        Catch ex As Exception
            ' Any failure ends the loop, so properties after the failing one are not loaded.
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
