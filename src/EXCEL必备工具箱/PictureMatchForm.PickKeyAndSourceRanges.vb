Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class PictureMatchForm
    Inherits System.Windows.Forms.Form

    Dim FirstRange As Excel.Range
    Dim SecondRange As Excel.Range

    Private Sub OnFirstRangeClick(sender As Object, e As EventArgs)
        Try
            ' Every path that gets past the prompt applies ResetAction, pairing it with this
            ' CloseAction.
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            ' Type:=8 makes Excel return the selection as a cell reference rather than as text.
            Dim selection As Object = ExcelExport.AddinGlobals.ExcelApplication.InputBox(Prompt:=DirectCast(GetResourceString(50116), String), Title:=ResourceStrings.StringTable.GetString(380), Type:=8)
            If CStr(selection) = ResourceStrings.StringTable.GetString(8906) Then
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                FirstRange = CallByName(selection, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1)
                ' Only the first column is kept, so a selection of B2:D10 becomes B2:B10.
                FirstRange = FirstRange.Columns(1)
                NameTextSetter.Bind(DT_tMB, FirstRange.Address, NameTextSetter.Text)
                ' The state is set to True only around the second ResetAction and cleared right
                ' after; keep that order.
                BooleanSetter.ApplyFormState(Me, True, BooleanSetter.TopMost)
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
            Else
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnSecondRangeClick(sender As Object, e As EventArgs)
        Dim selection As Object
        Try
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            selection = ExcelExport.AddinGlobals.ExcelApplication.InputBox(Prompt:=ResourceStrings.StringTable.GetString(50174), Title:=ResourceStrings.StringTable.GetString(380), Type:=8)
            If CStr(selection) = DirectCast(GetResourceString(8906), String) Then
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                SecondRange = CallByName(selection, DirectCast(GetResourceString(50160), String), CallType.Get, 1)
                SecondRange = SecondRange.Columns(1)
                ' Unlike the first range, this text puts a name read from the range's parent sheet
                ' and a separator before the address.
                NameTextSetter.Bind(GetDtTSJY(Me), CStr(CallByName(SecondRange.Parent, ResourceStrings.StringTable.GetString(43576), CallType.Get) & ResourceStrings.StringTable.GetString(50220) & SecondRange.Address), NameTextSetter.Text)
                BooleanSetter.ApplyFormState(Me, True, BooleanSetter.TopMost)
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
            Else
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
