Imports System.Text
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports System.Data
Imports System.Data.OleDb
Imports Newtonsoft.Json

Namespace EXCEL必备工具箱
Partial Public Class MoveColumnsForm
    Inherits System.Windows.Forms.Form
    Dim _initialized As Boolean
    Dim _dataRange As Excel.Range

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        NameTextSetter.Bind(Me, ResourceStrings.StringTable.GetString(472804), NameTextSetter.Text)
        ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub

    Private Sub OnCancelClick(ByVal sender As Object, ByVal e As System.EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub

    Private Sub OnTabSelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If _initialized = True Then Exit Sub
        AddinGlobals.SaveSetting(BoxInt(540348), TextConverter.Convert(PropertyReader.Read(TabControl1, PropertyReader.SelectedIndex), TextConverter.AsText))
    End Sub

    Private Sub OnPickRangeClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rng As Excel.Range
        Dim sheet As Excel.Worksheet
        Try
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            ' Type:=8 makes Excel's InputBox return a Range reference, and Cancel returns False
            ' instead, so only a real range passes the check below.
            Dim selection As Object = ExcelExport.AddinGlobals.ExcelApp.InputBox(ResourceStrings.StringTable.GetString(540378), ResourceStrings.StringTable.GetString(380), Type:=8)
            MethodCaller.ApplyAction(Me, MethodCaller.Show)
            If TextConverter.ToText(selection, TextConverter.TypeNameOp) = CStr(BoxInt(8906)) Then
                rng = CType(selection, Excel.Range)
                ' Only the first area of a multi-area selection is checked.
                rng = rng.Areas(1)
                ' A range passes if it is one row or one column; only a block with both several
                ' rows and several columns is rejected.
                If rng.Rows.Count > 1 AndAlso GetRangeCount(rng.Columns) > 1 Then
                    MsgBox(BoxInt(540442), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                sheet = CType(rng.Parent, Excel.Worksheet)
                ' Intersect returns Nothing when the range lies wholly outside the used area.
                rng = ExcelExport.AddinGlobals.ExcelApp.Intersect(rng, sheet.UsedRange)
                If rng Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(540500), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    ' Clear the stored range and the text so an earlier pick does not stay.
                    _dataRange = Nothing
                    NameTextSetter.Bind(ZDY_Tseries, "", NameTextSetter.Text)
                    Exit Sub
                End If
                ' The checked first area, clipped to the used area, is stored.
                _dataRange = rng
                NameTextSetter.Bind(ZDY_Tseries, _dataRange.Address(False, False, Excel.XlReferenceStyle.xlA1), NameTextSetter.Text)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
