Imports System.Reflection
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class ZhwyDialog
    Inherits Form

    Private Sub OpenItemPicker(a As Object, b As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim SettingForm As New StatementPresetForm
            ' SettingValues must be assigned before this link is clicked. Otherwise the exception
            ' goes to Ending().
            SettingForm.ComYH.Items.AddRange(SettingValues.Keys.ToArray)
            SettingForm.Show(Me)
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            MethodCaller.Bind(SettingForm, MethodCaller.Activate)
        Catch ex As Exception
            Ending()
        End Try
    End Sub

    Private Sub RunDefaultAction(a As Object, b As EventArgs) Handles Button1.Click
        Try
            ImportWorkbook("")
        Catch ex As Exception
            Ending()
        End Try

    End Sub


    Private Function BuildMessage(ByVal A As String, B As Integer, E As String, G As String) As String
        ' Single quotes in the name and department are doubled so they stay inside the SQL
        ' literals, e.g. O'Neil becomes 'O''Neil'. A and B go into the query unchanged.
        Return "select " & A & " " & B & " from " &
               "etl.YY_HuaWu_dim_phone where " & "匹配姓名='" &
               Replace(E, "'", "''") & "' and 匹配部门='" & Replace(G, "'", "''") & "'"
    End Function


    Private Sub ApplyLayout(a As Object, b As EventArgs) Handles CheckBox1.CheckedChanged
        Try
            ' While _isRunning is set, nothing runs, not even saving the setting.
            If _isRunning Then
                Return
            End If
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(678562), CStr(IIf(CheckBox1.Checked, ResourceStrings.StringTable.GetString(10170), "")))
            ' If Excel has no window open, a blank workbook is added before its window state is
            ' set.
            If ExcelExport.AddinGlobals.ExcelApp.Windows.Count = 0 Then
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add(Missing.Value)
            End If
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            If CheckBox1.Checked Then
                ExcelExport.AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized
            Else
                ExcelExport.AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
            End If
            BooleanSetter.ApplyFormState(Me, True, BooleanSetter.TopMost)
            MethodCaller.ApplyAction(Me, MethodCaller.Show)
            BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
            ' Compact mode hides both group boxes and keeps this form on top while Excel is
            ' minimised.
            GroupBox1.Visible = Not CheckBox1.Checked
            GroupBox3.Visible = Not CheckBox1.Checked
            TopMost = CheckBox1.Checked
        Catch ex As Exception
            Ending()
        End Try
    End Sub

    Private Sub HandleFileDrop(a As Object, b As DragEventArgs) Handles Me.DragEnter
        Try
            If b.Data.GetDataPresent(DataFormats.FileDrop) Then
                b.Effect = DragDropEffects.All
            Else
                b.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
