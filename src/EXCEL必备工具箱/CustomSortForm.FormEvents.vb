Imports System.Reflection
Imports Microsoft.Office.Interop.Excel
Namespace EXCEL必备工具箱
Partial Public Class CustomSortForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents SZ_Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents SZ_RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents SZ_RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CG_ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents CG_ckeyLabel As System.Windows.Forms.Label
    Friend WithEvents CG_Tseries2 As System.Windows.Forms.TextBox
    Friend WithEvents CG_bQY2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkTS As System.Windows.Forms.CheckBox

    Private _pendingRange As Range
    Private _isLoaded As Boolean

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' Runs its body at most once, and only while _isLoaded is False, so it acts as an If. It
        ' stores the selected tab index under this setting key.
        Do Until _isLoaded
            ExcelExport.AddinGlobals.SaveSetting("创建目录后隐藏窗体", CStr(TabControl1.SelectedIndex))
            Exit Do
        Loop
    End Sub
    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs)
#Region "TabControl去除border和选中的高亮border"
        Call ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
#End Region
    End Sub
    Private Sub OnCloseButtonClick(sender As Object, e As EventArgs)
        Me.Hide()

    End Sub
    Private Sub OnApplyButtonClick(sender As Object, e As EventArgs)
        Call ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub
    ''' <summary>
    ''' Changes are ignored once _isLoaded is True. Index 0 turns the related inputs off, and any
    ''' other index turns them on.
    ''' </summary>
    Private Sub OnComboBoxChanged(sender As Object, e As EventArgs) Handles CG_ComboBox2.SelectedIndexChanged
        If Not _isLoaded Then
            If CG_ComboBox2.SelectedIndex <> 0 Then
                CG_ckeyLabel.Enabled = True
                CG_Tseries2.Enabled = True
                CG_bQY2.Enabled = True
            Else
                GetKeyHintLabel(Me).Enabled = False
                CG_Tseries2.Enabled = False
                GetSecondValueBox(Me).Enabled = False
            End If
        End If
    End Sub
    Private Sub OnPickRangeClick(sender As Object, e As EventArgs)
        Dim SRng_Str As Object
        Dim UserRange As Range
        Try
            ' The form is hidden so the user can select cells on the sheet, then shown again.
            Me.Hide()
            ' Type 8 makes InputBox return a Range. Cancel returns False instead, so the TypeName
            ' check skips it.
            SRng_Str = ExcelExport.AddinGlobals.ExcelApp.InputBox(prompt:="请选择或手工输入生成目录的单元格区域", Title:="提示", Default:=Missing.Value, Left:=Missing.Value, Top:=Missing.Value, HelpFile:=Missing.Value, HelpContextID:=Missing.Value, Type:=8)
            Me.Show()
            If TypeName(SRng_Str) = "Range" Then
                UserRange = CType(SRng_Str, Range)
                ' Only the first area's first column is kept.
                UserRange = UserRange.Areas(1)
                UserRange = CType(UserRange.Columns(1), Range)
                Dim sheet As Worksheet = CType(UserRange.Parent, Worksheet)
                ' Intersect returns Nothing when the column does not overlap the used range.
                UserRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(UserRange, sheet.UsedRange)
                If UserRange Is Nothing Then
                    MsgBox("输入的区域包含合并单元格，请检查", MsgBoxStyle.Information, "提示")
                    _pendingRange = Nothing
                    GetFirstSeriesBox(Me).Text = ""
                ElseIf UserRange.Rows.Count > 1 Then
                    ' The stored column is not trimmed to the used range. For example, A1:C500
                    ' with used range A1:B20 is stored and shown as "A1:A500".
                    _pendingRange = CType(SRng_Str, Range)
                    _pendingRange = _pendingRange.Areas(1)
                    _pendingRange = CType(_pendingRange.Columns(1), Range)
                    GetFirstSeriesBox(Me).Text = _pendingRange.Address(False, False, XlReferenceStyle.xlA1)
                Else
                    MsgBox("所选区域无效，请重新选择", MsgBoxStyle.Information, "提示")
                    _pendingRange = Nothing
                    CG_Tseries1.Text = ""
                End If
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
