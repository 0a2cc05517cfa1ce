Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class PairValuesForm
    Inherits System.Windows.Forms.Form

    Private _selectedRange As Excel.Range

    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Bexit As System.Windows.Forms.Button
    Public WithEvents List2 As System.Windows.Forms.ListBox
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents bHelp As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    Private Sub CopySelectionToList(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Hidden so the user can click cells on the sheet while the input box is open; each
            ' normal exit shows it again.
            Me.Hide()
            Dim app As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
            Dim mR As Excel.Range
            If _selectedRange Is Nothing Then
                mR = app.Selection
            Else
                mR = _selectedRange
            End If
            ' Type 8 makes Excel return the pick as a Range; the default text is the current range
            ' without dollar signs, e.g. B2:D5.
            Dim s As Object = app.InputBox(ResourceStrings.StringTable.GetString(355714), ResourceStrings.StringTable.GetString(673162), mR.Address(False, False, Excel.XlReferenceStyle.xlA1), , , , , 8)

            ' A result whose type name is not the looked-up one returns early and keeps the
            ' earlier pick.
            If TypeName(s) <> ResourceStrings.StringTable.GetString(8906) Then
                Me.Show()
                Exit Sub
            End If
            _selectedRange = s
            If _selectedRange Is Nothing Then
                app = Nothing
                Me.Show()
                Exit Sub
            End If
            CallByName(_selectedRange.Parent, ResourceStrings.StringTable.GetString(114380), CallType.Method)
            _selectedRange.Select()
            ' A whole column of 1,048,576 cells is cut to its overlap with the sheet's used area.
            ' No overlap clears the pick, so the next run defaults to the current selection.
            If _selectedRange.CountLarge > 10000 Then
                _selectedRange = app.Intersect(_selectedRange, CallByName(app.ActiveSheet, ResourceStrings.StringTable.GetString(49280), CallType.Get))
                If _selectedRange Is Nothing Then
                    Me.Show()
                    Exit Sub
                End If
            End If
            Label3.Text = _selectedRange.Address(False, False, Excel.XlReferenceStyle.xlA1)
            Label4.Text = ResourceStrings.StringTable.GetString(673182)
            List2.Items.Clear()
            Dim s11 As String
            For Each mR In _selectedRange
                s11 = TypeName(mR.Value)
                ' The type name need only appear somewhere in the allowed list, matched
                ' case-sensitively. Empty cells are skipped.
                If InStr(ResourceStrings.StringTable.GetString(133098), s11, CompareMethod.Binary) > 0 And Not IsNothing(mR.Value) Then
                    List2.Items.Add(CStr(mR.Value))
                End If
            Next mR
            app = Nothing
            Me.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Show()
        End Try
    End Sub

End Class
End Namespace
