' Maintains one conditional-format rule on the active sheet. The rule fills nonblank cells that
' equal the active cell's value and differ from the cell below them. The form's buttons set the
' shared AddinGlobals.HighlightEnabled flag, then either rebuild the rule for the active cell
' through UnderLineEvent or delete it. The link lets the user pick the fill colour, which is kept
' in AddinGlobals.HighlightColor and saved under the 背景色 setting. UnderLineEvent, RemoveGL and
' Button4 all find the rule by the start of its formula, so each must build that prefix with
' ToActiveRef in the same way.
Imports Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports Validation
Namespace EXCEL必备工具箱
Public Class HighlightForm

    Private _firstLoad As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub HighlightForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim savedColor As Integer
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            ' Val turns a missing or non-numeric setting into 0, so only a positive stored colour
            ' replaces the current HighlightColor.
            savedColor = CInt(Val(AddinGlobals.ReadSetting("背景色")))
            If savedColor > 0 Then
                AddinGlobals.HighlightColor = savedColor
            End If
            ' Excel colours are OLE integers, hence FromOle for the preview label.
            NoticeLabel.BackColor = ColorTranslator.FromOle(AddinGlobals.HighlightColor)
            If AddinGlobals.HighlightEnabled Then
                textStatus.Text = "正在刷新条件规则"
            End If
            _firstLoad = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim SHX As Worksheet
        Try
            ' HighlightEnabled is the on switch; UnderLineEvent removes the rule whenever it is False.
            AddinGlobals.HighlightEnabled = True
            textStatus.Text = "正在刷新条件规则"
            Me.Close()
            ' With no workbook open, only the flag changes and no rule is built.
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            SHX = AddinGlobals.ExcelApp.ActiveSheet
            ' Selection may be a shape or chart; the rule is built only when cells are selected,
            ' and it is keyed to the active cell.
            If TypeName(AddinGlobals.ExcelApp.Selection) = "Range" Then
                UnderLineEvent(SHX, AddinGlobals.ExcelApp.ActiveCell)
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim myStr As String
        Try
            AddinGlobals.HighlightEnabled = False
            textStatus.Text = "待机状态"
            Me.Close()
            myStr = "=AND(A1<>A2,NOT(ISBLANK(A1)))"
            If AddinGlobals.ExcelApp.Workbooks.Count > 0 Then
                Dim SH As Worksheet = AddinGlobals.ExcelApp.ActiveSheet
                ' The prefix is re-based on the active cell, which is the form Formula1 is
                ' compared in; only the first matching condition is deleted.
                myStr = ToActiveRef(myStr, SH)
                For Each fc As Object In SH.Cells.FormatConditions
                    If TypeOf fc Is FormatCondition AndAlso fc.Formula1.StartsWith(myStr) Then
                        fc.Delete() '删除异常高亮
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim myApp As Microsoft.Office.Interop.Excel.Application
        Dim myicolor As Integer

        Try
            myApp = AddinGlobals.ExcelApp

            ' A blank workbook is opened so the Patterns dialog has a cell to act on.
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then AddinGlobals.ExcelApp.Workbooks.Add()
            If CType(AddinGlobals.ExcelApp.ActiveSheet, Worksheet).ProtectContents Then
                MsgBox("请取消工作表保护", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Dim acrg As Object = AddinGlobals.ExcelApp.Selection
            Dim Bjys As Integer
            Dim crg As Range = myApp.ActiveCell
            ' The active cell's colour, and whether it had no fill, are kept so the cell can be
            ' restored after the dialog has used it.
            Bjys = CInt(crg.Interior.Color)
            Dim noFill As Boolean = IsNumeric(crg.Interior.ColorIndex) AndAlso CInt(crg.Interior.ColorIndex) = XlColorIndex.xlColorIndexNone
            ' Clearing the fill means any colour found after the dialog is one the user picked;
            ' the clear is skipped when ColorIndex is not numeric.
            If IsNumeric(crg.Interior.ColorIndex) Then
                crg.Interior.ColorIndex = XlColorIndex.xlColorIndexNone
            End If
            ' The form is hidden while Excel's Patterns dialog is open and shown again once it
            ' closes.
            Me.Hide()
            myApp.Dialogs(XlBuiltInDialog.xlDialogPatterns).Show() ' 单元格格式-图案
            Me.Show()
            myicolor = CInt(crg.Interior.ColorIndex)
            ' The fill was cleared first, so either one means no colour was picked.
            If Not (myicolor = XlColorIndex.xlColorIndexNone Or myicolor = XlColorIndex.xlColorIndexAutomatic) Then
                AddinGlobals.HighlightColor = CInt(crg.Interior.Color)
                AddinGlobals.SaveSetting("背景色", CStr(AddinGlobals.HighlightColor))
                NoticeLabel.BackColor = ColorTranslator.FromOle(CInt(crg.Interior.Color))
            End If
            ' Put back the cell's original fill, then reselect the selection saved before the
            ' dialog.
            If noFill Then
                crg.Interior.ColorIndex = XlColorIndex.xlColorIndexNone
            Else
                crg.Interior.Color = Bjys
            End If
            acrg.Select()
            myApp = Nothing
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Public Shared Sub RemoveGL(ByRef SH As Worksheet)
        Dim fc As Object
        Try
            ' Errors are swallowed here, so a failed lookup or delete simply leaves the sheet as
            ' it was.
            Dim myStr As String = ToActiveRef("=AND(A1<>A2,NOT(ISBLANK(A1)))", SH)
            For Each fc In SH.Cells.FormatConditions
                If TypeOf fc Is FormatCondition AndAlso fc.Formula1.StartsWith(myStr) Then
                    fc.Delete()
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-bases a formula written for cell A1 onto the active cell: it converts to relative R1C1
    ''' against SH!A1, then back to A1 style against ActiveCell. With C5 active, "=A1" becomes "=RC"
    ''' and then "=C5".
    ''' </summary>
    Private Shared Function ToActiveRef(ByVal formula As String, ByVal SH As Worksheet) As String
        Dim app As Microsoft.Office.Interop.Excel.Application = AddinGlobals.ExcelApp
        Dim r1c1 As String = CStr(app.ConvertFormula(formula, XlReferenceStyle.xlA1, XlReferenceStyle.xlR1C1, XlReferenceType.xlRelative, SH.Range("A1")))
        Return CStr(app.ConvertFormula(r1c1, XlReferenceStyle.xlR1C1, XlReferenceStyle.xlA1, XlReferenceType.xlRelative, app.ActiveCell))
    End Function

    ''' <summary>
    ''' Builds or updates the one highlight rule covering all cells of SH for Target's value, or
    ''' removes the rule when highlighting cannot apply.
    ''' </summary>
    Public Shared Sub UnderLineEvent(ByRef SH As Worksheet, ByRef Target As Range)
        Dim cellValue As Object
        Dim firstCell As Range
        Dim quote As String
        Dim targetRng As Range
        Dim fc As FormatCondition
        Dim sb As String
        Try
            Dim FormulaStr As String = "=AND(A1<>A2,NOT(ISBLANK(A1)))"
            Dim valueText As String
            ' Each early exit below removes the rule: screen updating off, highlighting switched
            ' off, several areas, a multi-cell range that is not exactly one merged area, or a
            ' blank value.
            If Not AddinGlobals.ExcelApp.ScreenUpdating Then
                RemoveGL(SH)
                Exit Sub
            End If

            If Not AddinGlobals.HighlightEnabled Then
                RemoveGL(SH)
                Exit Sub
            End If

            If Target.Areas.Count > 1 Then
                RemoveGL(SH)
                Exit Sub
            End If

            If Target.Cells.Count > 1 Then
                firstCell = Target.Cells(1)
                If firstCell.MergeCells = False Then
                    RemoveGL(SH)
                    Exit Sub
                End If
                ' A merged cell passes only when the selection is exactly its merge area; its
                ' value is then read from the first cell.
                If firstCell.MergeArea.Address <> Target.Address Then
                    RemoveGL(SH)
                    Exit Sub
                End If
            End If

            cellValue = Target.Cells(1).Value
            If cellValue Is Nothing OrElse ExcelHelper.IsBlankValue(cellValue) Then
                RemoveGL(SH)
                Exit Sub
            End If

            If TypeName(cellValue) = "String" AndAlso cellValue = "" Then
                RemoveGL(SH)
                Exit Sub
            End If

            valueText = ""
            quote = ""
            ' Text values are quoted in the formula; numbers and booleans are written bare.
            If TypeName(cellValue) = "String" Then
                quote = """"
            End If
            ' Dates are read through Value2, the serial number, so the rule compares numbers
            ' rather than date text.
            If IsDate(cellValue) Then
                cellValue = Target.Cells(1).Value2
            End If
            valueText = CStr(cellValue)
            Dim activePrefix As String = ToActiveRef(FormulaStr, SH)
            ' With C5 active and holding abc, sb is =AND(C5<>C6,NOT(ISBLANK(C5)))*(C5="abc"),
            ' which is nonzero only where both the AND and the equality hold.
            sb = activePrefix & "*(" & Mid(ToActiveRef("=A1", SH), 2) & "=" & quote & valueText & quote & ")"

            targetRng = SH.Cells
            fc = Nothing
            Try
                ' An existing rule is found by its prefix and changed in place, so repeated calls
                ' keep a single rule; a failed lookup leaves fc as Nothing and a new rule is
                ' added.
                For Each cond As Object In targetRng.FormatConditions
                    If TypeOf cond Is FormatCondition AndAlso CType(cond, FormatCondition).Formula1.StartsWith(activePrefix) Then
                        fc = CType(cond, FormatCondition)
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try

            If fc Is Nothing Then
                fc = targetRng.FormatConditions.Add(Type:=XlFormatConditionType.xlExpression, Formula1:=sb)
            Else
                fc.ModifyEx(Type:=XlFormatConditionType.xlExpression, Formula1:=sb)
            End If

            ' On a WPS host the formula is written a second time when the stored text lacks the
            ' "*(A1=" part.
            If AddinGlobals.IsWpsHost AndAlso Not fc.Formula1.Contains("*(A1=") Then
                fc.ModifyEx(Type:=XlFormatConditionType.xlExpression, Formula1:=sb)
            End If

            ' SetFirstPriority puts this rule ahead of the sheet's other conditions, and
            ' StopIfTrue False lets those later rules still apply.
            With fc
                .Interior.Color = AddinGlobals.HighlightColor
                .SetFirstPriority()
                .StopIfTrue = False
            End With

            targetRng = Nothing

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
