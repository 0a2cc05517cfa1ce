Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class PairValuesForm
    Inherits System.Windows.Forms.Form

    Private _selectedRange2 As Excel.Range

    Public WithEvents ResultLabel As System.Windows.Forms.Label

    Public WithEvents List1 As System.Windows.Forms.ListBox

    Public WithEvents Label2 As System.Windows.Forms.Label

    Public WithEvents Label1 As System.Windows.Forms.Label

    Private Sub InitializeForm(ByVal sender As Object, ByVal e As System.EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OnColorPickClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DialogShower.ShowDialog(GetColorDialog1(), DialogShower.ShowDialogResult) = DialogResult.OK Then
                ' The colour is read from the dialog twice: once for the label and once for the
                ' saved setting.
                ColourSetter.Invoke(ResultLabel, ColourReader.Invoke(GetColorDialog1(), ColourReader.Color), ColourSetter.BackColor)
                AppContext.ErrorReporter.SaveSetting(StringResources.StringResources.GetString(529664), TextConverter.Invoke(OleColourConverter.Invoke(ColourReader.Invoke(GetColorDialog1(), ColourReader.Color), OleColourConverter.ToOle), TextConverter.AsText))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Private Sub OnRangeSelectClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim excelApp As Excel.Application
        Dim inputResult As Object
        Try
            Dim valueType As String = ""
            Dim cell As Excel.Range = Nothing
            ' Every Return below is paired with Show so the form is restored on each normal exit.
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            excelApp = AppContext.ErrorReporter.ExcelApp
            ' The previous pick, if any, is offered as the default address.
            If _selectedRange2 IsNot Nothing Then
                cell = _selectedRange2
            Else
                cell = excelApp.Selection
            End If
            ' Type 8 makes Excel's InputBox return a Range. Cancelling returns a Boolean instead,
            ' so the check below is needed before any cast.
            inputResult = excelApp.InputBox(StringResources.StringResources.GetString(355714), StringResources.StringResources.GetString(355734), cell.Address(False, False, Excel.XlReferenceStyle.xlA1), , , , , 8)
            ' Only a result whose type text equals the expected value continues. Anything else
            ' restores the form and leaves the stored range unchanged.
            If TextConverter.ToText(inputResult, TextConverter.TypeNameOp) <> DirectCast(GetLocalizedText(8906), String) Then
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                Return
            End If
            _selectedRange2 = CType(inputResult, Excel.Range)
            If _selectedRange2 Is Nothing Then
                excelApp = Nothing
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
                Return
            End If
            CallByName(_selectedRange2.Parent, StringResources.StringResources.GetString(114380), CallType.Method)
            _selectedRange2.Select()
            ' Ranges over 10000 cells are cut to the used area. For example, a whole column holds
            ' 1,048,576 cells, nearly all of them empty.
            If _selectedRange2.CountLarge > 10000 Then
                _selectedRange2 = excelApp.Intersect(_selectedRange2, CallByName(excelApp.ActiveSheet, StringResources.StringResources.GetString(49280), CallType.Get))
                ' Intersect returns Nothing when the range lies wholly outside the used area, so
                ' there is nothing to list.
                If _selectedRange2 Is Nothing Then
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    Return
                End If
            End If
            NameTextSetter.Bind(Label1, _selectedRange2.Address(False, False, Excel.XlReferenceStyle.xlA1), NameTextSetter.Text)
            NameTextSetter.Bind(Label2, StringResources.StringResources.GetString(672590), NameTextSetter.Text)
            MethodCaller.Bind(GetListItems(GetSourceList(Me)), MethodCaller.Clear)
            ' The variable cell is reused as the loop variable, so its earlier value is discarded.
            For Each cell In _selectedRange2
                valueType = TextConverter.ToText(cell.Value, TextConverter.TypeNameOp)
                ' InStr matches substrings, so any type text contained in the accepted list
                ' passes. Empty cells are excluded separately.
                If InStr(DirectCast(GetLocalizedText(133098), String), valueType) > 0 And Not IsNothingObject(cell.Value) Then
                    ListItemAdder.AddItem(GetListItems(List1), TextConverter.ToText(cell.Value, TextConverter.AsText), ListItemAdder.Add)
                End If
            Next
            excelApp = Nothing
            MethodCaller.ApplyAction(Me, MethodCaller.Show)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            MethodCaller.ApplyAction(Me, MethodCaller.Show)
        End Try
    End Sub

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ReleaseObject(Me)
    End Sub

    Private Sub OnAuthorLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim compareForm As New ExcelCompareForm
            NameTextSetter.Bind(compareForm, GetLocalizedText(438242), NameTextSetter.Text)
            MethodCaller.Bind(compareForm, MethodCaller.Activate)
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
    End Sub

    Private Sub OnToolboxLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim toolboxForm As New CompareRangesForm
            NameTextSetter.Bind(toolboxForm, StringResources.StringResources.GetString(472534), NameTextSetter.Text)
            MethodCaller.Bind(toolboxForm, MethodCaller.Activate)

        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
    End Sub

End Class
End Namespace
