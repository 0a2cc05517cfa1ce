' Inserts a user-chosen number of whole columns into the active worksheet, either before or after
' the current selection, and saves two check and radio choices between sessions. Load restores the
' saved choices, then clears shouldExit so the change handlers start saving them. The confirm
' handler works out the target columns, records the job in ExcelSheetExporter's shared fields,
' inserts the columns, and then calls ExcelSheetExporter.fhin9bkZbia.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports ExcelExport
Imports SheetExport

Namespace EXCEL必备工具箱
Public Class InsertColForm

    ''' <summary>
    ''' Starts True so the change handlers ignore the events fired while Load sets the controls; it
    ''' is cleared only if Load finishes without an exception.
    ''' </summary>
    Private shouldExit As Boolean = True

    Private Sub InsertColForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            ' An empty saved value means checked; any other value means unchecked.
            If AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(8840)) = "" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            If AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(8870)) = "" Then
                RadioButton1.Checked = True
            Else
                RadioButton1.Checked = False
            End If
            ' Set last, so the Checked assignments above do not write the settings back.
            shouldExit = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub bExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExit.Click
        ''''''''''''''''''''''''''''''''''''
        '   单击退出关闭窗体
        ''''''''''''''''''''''''''''''''''''
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        AddinGlobals.CloseForm(Me)
    End Sub

    Private Sub bComfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bComfirm.Click
        ''''''''''''''''''''''''''''''''''''
        '   单击开始按钮实现插入多列功能
        ''''''''''''''''''''''''''''''''''''
        Dim colCount As Integer
        Dim startCol As Integer
        Dim endCol As Integer
        Dim footerIndex As Integer
        Dim ws As Excel.Worksheet
        Dim rng As Excel.Range
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Return
            End If
            ws = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            ' Stops without a message when there is no open workbook or the selection's TypeName
            ' does not match the expected string.
            If TypeName(AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                Return
            End If
            colCount = CInt(NumericUpDown1.Value)
            If ws.ProtectContents Then
                MsgBox("受保护，请撤消工作表保护后再试！", MsgBoxStyle.Information, "消息")
            Else
                rng = CType(AddinGlobals.ExcelApp.Selection, Excel.Range)
                ' The first column index of the selection; RadioButton2 instead starts one past
                ' the selection's last column.
                startCol = CInt(CallByName(rng.Columns(1), ResourceStrings.StringTable.GetString(8954), CallType.Get))
                If RadioButton2.Checked Then
                    startCol = CInt(CallByName(rng.Columns(rng.Columns.Count), ResourceStrings.StringTable.GetString(8954), CallType.Get) + 1)
                End If
                ' For a selection of C:E and a count of 2, RadioButton1 gives columns 3 to 4 (C:D)
                ' and RadioButton2 gives 6 to 7 (F:G).
                endCol = startCol + colCount - 1
                ' Both ends are capped at the sheet's column count. endCol is computed from
                ' startCol before this cap.
                If startCol > ws.Columns.Count Then
                    startCol = ws.Columns.Count
                End If
                If endCol > ws.Columns.Count Then
                    endCol = ws.Columns.Count
                End If
                ' Builds a whole-column reference such as "C:D" from the two letter forms, joined
                ' by a resource string.
                rng = CType(ws.Columns(Validation.ExcelHelper.ColumnIndexToLetters(startCol) & ResourceStrings.StringTable.GetString(8970) & Validation.ExcelHelper.ColumnIndexToLetters(endCol)), Excel.Range)
                ' If ValidateInput returns False, a message is shown and nothing is inserted.
                If Not ExcelSheetExporter.ValidateInput() Then
                    MsgBox(ResourceStrings.StringTable.GetString(8976), MsgBoxStyle.Information, "消息")
                    Return
                End If
                ExcelSheetExporter.Book = AddinGlobals.ExcelApp.ActiveWorkbook
                ExcelSheetExporter.Sheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                ' Clears any earlier jobs, then makes slot 1 the only job in use. Slot 0 stays
                ' empty.
                Erase ExcelSheetExporter.Jobs
                ReDim ExcelSheetExporter.Jobs(1)
                ExcelSheetExporter.Jobs(1).Layout = ExcelSheetExporter.ColumnLayoutKind.InsertColumns
                ExcelSheetExporter.Jobs(1).SheetName = ws.Name
                footerIndex = 0
                If footerIndex = 0 Then
                    ReDim ExcelSheetExporter.Jobs(1).Footers(1)
                Else
                    ReDim Preserve ExcelSheetExporter.Jobs(1).Footers(footerIndex + 1)
                End If
                ' The address is taken before Insert, because inserting shifts the cells. Rows are
                ' relative and columns absolute.
                ExcelSheetExporter.Jobs(1).Footers(footerIndex + 1) = rng.Address(False, , Excel.XlReferenceStyle.xlA1)
                rng.Insert()
                ExcelSheetExporter.fhin9bkZbia(ResourceStrings.StringTable.GetString(9080))
            End If
            ' When AddinGlobals.IsInitialized is False, the form closes after each run.
            If Not AddinGlobals.IsInitialized Then
                Me.Close()
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' Closes this form and opens BlankRowForm on its fifth tab, under a new title.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Close()
        Dim objfrm As New BlankRowForm
        objfrm.TabControl1.SelectedIndex = 4
        objfrm.Text = "插入列视频教程"
        objfrm.Show()
    End Sub

    ''' <summary>
    ''' Saves the choice, then shows or hides the matching command-bar entry to match it.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim menuBar As CommandBar
        If shouldExit Then
            Return
        End If
        If CheckBox1.Checked Then
            ' The empty string is the checked state that Load reads back.
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(8840), "")
        Else
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(8840), ResourceStrings.StringTable.GetString(2462))
        End If
        menuBar = AddinGlobals.ExcelApp.CommandBars(ResourceStrings.StringTable.GetString(8954))
        For i As Integer = 1 To menuBar.Controls.Count
            ' Compares only the first eight characters of each caption. Only the first match is
            ' changed, and nothing happens when none matches.
            If Strings.Left(menuBar.Controls(i).Caption, 8) = "插入多列(&I)" Then
                If CheckBox1.Checked Then
                    menuBar.Controls(i).Visible = True
                Else
                    menuBar.Controls(i).Visible = False
                End If
                Exit For
            End If
        Next
        menuBar = Nothing
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so it runs for each of them on one switch. Both calls
    ''' store the same state.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If shouldExit Then
            Return
        End If
        If RadioButton1.Checked Then
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(8870), "")
        Else
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(8870), ResourceStrings.StringTable.GetString(2462))
        End If
    End Sub
End Class
End Namespace
