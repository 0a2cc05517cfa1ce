Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class FormulaLibraryForm
    Inherits System.Windows.Forms.Form

#Region "计算结构"
    Private Sub TabControlDrawItem(sender As Object, e As DrawItemEventArgs)
        Dim oFORM As Form = Me
        ExcelExport.AddinGlobals.DrawTabHeader(oFORM, TabControl1, e)
    End Sub

    Private Sub TabControlMouseDown(sender As Object, e As MouseEventArgs)
        Dim tPoint As New Point(e.X, e.Y)
        Dim i As Integer
        Dim rtPage As Rectangle
        Try
            For i = 0 To TabControl1.TabCount - 1
                rtPage = TabControl1.GetTabRect(i)
                ' Every tab is tested, and any exception is silently ignored.
                If rtPage.Contains(tPoint) Then
                    TabControl1.SelectedIndex = i
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetSheetAddress(ByVal targetRange As Excel.Range, Optional ByVal address As String = "") As String
        Dim result As String = ""
        Try
            If targetRange Is Nothing Then
                MsgBox("返回错误，请重试！", MsgBoxStyle.Information, "提示")
                Return result
            End If
            Dim aa As Excel.Worksheet = targetRange.Parent
            Dim bb As Excel.Workbook = aa.Parent
            ' _rangeD is the reference range and must be set before this call; otherwise the catch
            ' shows an error and "" is returned.
            Dim cc As Excel.Worksheet = _rangeD.Parent
            Dim dd As Excel.Workbook = cc.Parent
            Dim ee As String = ""
            ' An unsaved workbook has an empty Path, so no backslash is added before the bracketed
            ' name.
            If bb IsNot dd Then ee = CStr(bb.Path & IIf(bb.Path <> "", "\", "") & "[" & bb.Name & "]")
            Dim ff As String = ""
            If aa IsNot cc Then ff = aa.Name
            ' Relative A1 form, without $ signs.
            If address = "" Then address = targetRange.Address(False, False, Excel.XlReferenceStyle.xlA1)
            ' Quotes wrap only the path/sheet prefix, and "!" follows only when a sheet name
            ' exists. Example: workbook B.xlsx in C:\Data, sheet S1, A1:B2 gives
            ' 'C:\Data\[B.xlsx]S1'!A1:B2; a range on the same sheet gives plain A1:B2.
            result = CStr(IIf(ee & ff <> "", "'", "") & ee & ff & IIf(ee & ff <> "", "'", "") & IIf(ff <> "", "!", "") & address)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        Return result
    End Function

#End Region

#Region "小工具链接"

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me)
    End Sub

    Private Sub Tab1Click(sender As Object, e As EventArgs)
        Call TabPage_Click(1)
    End Sub

    Private Sub Tab2Click(sender As Object, e As EventArgs)
        Call TabPage_Click(2)
    End Sub

    Private Sub Tab3Click(sender As Object, e As EventArgs)
        Call TabPage_Click(3)
    End Sub

    Private Sub PersonalTaxLinkClicked(sender As Object, e As EventArgs)
        Tab1Click(Me, e)
    End Sub

    Private Sub BankCardLinkClicked(sender As Object, e As EventArgs)
        Tab2Click(Me, e)
    End Sub

    Private Sub HandleCloseClick(sender As Object, e As EventArgs)
        CloseButtonClick(Me, e)
    End Sub
#End Region

End Class
End Namespace
