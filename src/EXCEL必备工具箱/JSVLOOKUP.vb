' A dialog that collects two worksheet ranges from the user and keeps them in fields for later
' use. The first comes from the current selection or an input box; the second is picked by input
' box and trimmed to the sheet's used range. Each address is shown in a text box. The active tab
' index is saved to and restored from an add-in setting. Input controls can be locked while a
' progress bar is active.
Imports Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class JSVLOOKUP
    Inherits System.Windows.Forms.Form

    Private _isProcessing As Boolean
    Private _selectedRange As Range
    Private _targetRange As Range
    Private _isFormClosing As Boolean

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        _isFormClosing = True
    End Sub

    ''' <summary>
    ''' Passing True disables the input groups, the tabs and the button, and enables the progress
    ''' bar. The default False reverses this.
    ''' </summary>
    Private Sub SetControlsLocked(Optional A As Boolean = False)
        Me.GroupBox1.Enabled = Not A
        Me.TabControl1.Enabled = Not A
        Me.GroupBox2.Enabled = Not A
        Me.GroupBox3.Enabled = Not A
        Me.ProgressBar1.Enabled = A
        Me.Button1.Enabled = Not A
    End Sub

    Private Sub ShowSelectionInfo(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The tab index is saved only while no processing is flagged.
        If Not _isProcessing Then
            AddinGlobals.SaveSetting("JSVLOOKUP_TabIndex", CStr(Me.TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub DrawTabItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        AddinGlobals.DrawTabHeader(Me, Me.TabControl1, e)
    End Sub

    Private Sub CaptureSelectedRange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            Dim Rng As Range = Nothing
            ' Only a cell selection is captured. Other selection types leave the field and text
            ' box unchanged.
            If TypeName(AddinGlobals.ExcelApp.Selection) = "Range" Then
                Rng = CType(AddinGlobals.ExcelApp.Selection, Range)
                ' Only the first area of a multi-area selection is kept.
                _selectedRange = Rng.Areas(1)
                txtR1.Text = _selectedRange.Address(False, False, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)
            End If
            ' Val turns non-numeric setting text into 0, which selects the first tab.
            Me.TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting("JSVLOOKUP_TabIndex")))
            AddinGlobals.LayoutFormControls(Me)
            _isProcessing = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub CloseDialog(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub SelectLookupColumns(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The form is hidden so the user can click cells on the sheet, and each early return
            ' shows it again.
            Me.Hide()
            Dim Sht As Worksheet
            Dim WbObj As Workbook
            Sht = CType(AddinGlobals.ExcelApp.ActiveSheet, Worksheet)
            WbObj = AddinGlobals.ExcelApp.ActiveWorkbook
            Dim InputObj As Object = Nothing
            Dim RngSearch As Range = Nothing
            ' Input box type 8 returns a Range. Cancelling returns a non-range value, which the
            ' TypeName check rejects.
            InputObj = AddinGlobals.ExcelApp.InputBox("去重列范围:", "提示", , , , , , 8)
            If TypeName(InputObj) <> "Range" Then
                Me.Show()
                Exit Sub
            End If
            RngSearch = CType(InputObj.Areas(1), Range)
            Dim ParentSht As Worksheet = CType(RngSearch.Parent, Worksheet)
            ' A range needs at least two rows and two columns to pass.
            If RngSearch.Rows.Count < 2 OrElse RngSearch.Columns.Count < 2 Then
                MsgBox("仅选定单列，无可用数据！", vbInformation, "提示")
                Me.Show()
                Exit Sub
            End If
            ' Intersecting with UsedRange trims whole-column picks to the filled area. With no
            ' overlap the result is Nothing.
            RngSearch = AddinGlobals.ExcelApp.Intersect(RngSearch, ParentSht.UsedRange)
            If RngSearch Is Nothing Then
                MsgBox("请先在Excel中，选定要输入函数的范围。", vbInformation, "提示")
                Me.Show()
                Exit Sub
            End If
            _targetRange = RngSearch
            txtR2.Text = _targetRange.Address(False, False, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)
            ' Both column selectors are capped at the trimmed range's width. For example, A1:D100
            ' allows at most 4.
            Me.NumericUpDown1.Maximum = RngSearch.Columns.Count
            Me.NumericUpDown2.Maximum = RngSearch.Columns.Count
            ' Picking cells in another workbook or sheet changes the active one, so the original
            ' is reactivated before the form returns.
            If Not AddinGlobals.ExcelApp.ActiveWorkbook Is WbObj Then
                CType(WbObj, _Workbook).Activate()
            End If
            If Not Sht Is AddinGlobals.ExcelApp.ActiveSheet Then
                CType(Sht, _Worksheet).Activate()
            End If
            Me.Show()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub PickTargetRange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Hide()
            Dim Rng1 As Object = Nothing
            Rng1 = AddinGlobals.ExcelApp.InputBox("第1列查找范围:", "提示", , , , , , 8)
            If TypeName(Rng1) <> "Range" Then
                Me.Show()
                Exit Sub
            End If
            _selectedRange = CType(Rng1.Areas(1), Range)
            txtR1.Text = _selectedRange.Address(False, False, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)
            Me.Show()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
