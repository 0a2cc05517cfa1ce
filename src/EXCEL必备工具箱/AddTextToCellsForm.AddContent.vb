Imports Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class AddTextToCellsForm
    Inherits System.Windows.Forms.Form

    Private _isProcessing As Boolean
    Public WithEvents AppendRadioButton As System.Windows.Forms.RadioButton

    Public Sub 增加内容(IsQM As Boolean, QMpos As Integer, QMtext As String, IsHM As Boolean, HMpos As Integer, HMtext As String, isSZ As Boolean, IsHLblank As Boolean, IsOnlyValue As Boolean, IsOnlyFormula As Boolean, ByRef SH As Worksheet, IsGStoText As Boolean)
        Try
            Dim FWR As Range = Nothing
            Dim TP2, S As String
            Dim xhz As Long
            Dim vn As Object
            Dim CELL As Range
            With AddinGlobals.ExcelApp
                ' SH is ByRef, so the caller's variable receives the active sheet.
                If SH Is Nothing Then
                    SH = .ActiveSheet
                End If
                If SH.ProtectContents Then
                    MsgBox(CStr(GetIndexedItem(172402)) & SH.Name & CStr(GetIndexedItem(124502)), MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                If AppendRadioButton.Checked AndAlso TypeName(.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                    Exit Sub
                End If
                If AppendRadioButton.Checked Then
                    If IsHLblank Then
                        ' Intersecting with the used range keeps blank cells outside it out of the
                        ' loop; no overlap gives Nothing and the exit below.
                        FWR = .Intersect(.Selection, .ActiveSheet.UsedRange)
                    Else
                        FWR = .Selection
                    End If
                Else
                    FWR = SH.UsedRange
                End If
                If FWR Is Nothing Then Exit Sub
                If GetKeyJoinCheck(Me).Checked Then
                    FWR = WrapRangeAsObject(FWR)
                End If
                If FWR Is Nothing Then Exit Sub
                If GetFW1(Me).Checked Then
                    xhz = Validation.ExcelHelper.CountCells(FWR) '统计单元格数
                    ' More than 10000 cells needs confirmation, and answering No leaves the sheet
                    ' unchanged.
                    If xhz > 10000 Then
                        If MsgBox("待检索的范围内共[" & Format(xhz, ResourceStrings.StringTable.GetString(86008)) & "]个单元格，" & vbCrLf & "可能会耗时很久，是否继续？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
                AddinGlobals.ExcelApp.ScreenUpdating = False
                Dim S2 As String = ""
                Dim withoutG As Boolean = False
                AddinGlobals.ExcelApp.Cursor = XlMousePointer.xlWait
                vn = Nothing
                TP2 = ""
                ' Manual calculation stops every write from triggering a recalculation; it is set
                ' back to automatic after the loop.
                If isSZ Then AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationManual
                For Each CELL In FWR
                    ' DoEvents lets pending form events run between cells, so _isProcessing can
                    ' become True mid-loop; without it the loop could not be stopped.
                    System.Windows.Forms.Application.DoEvents()
                    ' Stopping leaves the cells already written changed and only restores the
                    ' calculation mode, cursor, screen updating, alerts and link prompts.
                    If _isProcessing Then
                        If isSZ Then AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationAutomatic
                        AddinGlobals.ExcelApp.Cursor = XlMousePointer.xlDefault
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If
                    vn = CELL.Value
                    ' A blank cell gets QMtext & HMtext joined as they are, with no positions
                    ' applied, unless IsHLblank skips blanks.
                    If CELL.Value Is Nothing Then
                        If Not IsHLblank Then
                            WriteCellValue(CELL, QMtext & HMtext, True)
                        End If
                        Continue For
                    End If
                    S = CStr(CELL.Formula)
                    If isSZ Then
                        withoutG = False
                        ' With isSZ, a cell is changed when IsOnlyValue is off or its content does
                        ' not start with "="; formula cells are skipped when IsOnlyValue is on.
                        If Not IsOnlyValue Then
                            withoutG = True
                        ElseIf Mid(S, 1, 1) <> "=" Then
                            withoutG = True
                        End If
                        If withoutG Then
                            S = BuildText(IsQM, QMpos, QMtext, IsHM, HMpos, HMtext, S)
                            If S.StartsWith("=") AndAlso IsGStoText Then '转公式为文本
                                If S.StartsWith("{=") Then
                                    S = Strings.Right(S, Len(S) - 1)
                                End If
                                CELL.Value = CStr(GetIndexedItem(21076)) & S
                            Else
                                If IsRangeEmpty(vn) Then
                                    vn = Validation.ExcelHelper.ReadCellValue(vn, True, True)
                                End If
                                S2 = CStr(vn)
                                If S2 <> "" Then
                                    TP2 = BuildText(IsQM, QMpos, QMtext, IsHM, HMpos, HMtext, S2)
                                    WriteCellValue(CELL, TP2, True)
                                End If
                            End If
                        End If
                    Else
                        If Strings.Left(S, 1) = "=" Then
                            S = BuildText(IsQM, QMpos, QMtext, IsHM, HMpos, HMtext, S)
                            ' A leading "{" is dropped, so the written text starts with "=", e.g.
                            ' "{=A1}" becomes "=A1}".
                            If S.StartsWith("{=") Then
                                S = Strings.Right(S, Len(S) - 1)
                            End If
                            WriteCellValue(CELL, S, False)
                        ElseIf Not IsOnlyFormula Then
                            If Validation.ExcelHelper.NeedsConversion(vn) Then
                                vn = Validation.ExcelHelper.ReadCellValue(vn, True, True)
                            End If
                            S = BuildText(IsQM, QMpos, QMtext, IsHM, HMpos, HMtext, S)
                            WriteCellValue(CELL, S, False)
                        End If
                    End If
                Next
                If isSZ Then AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationAutomatic
                AddinGlobals.ExcelApp.Cursor = XlMousePointer.xlDefault
                AddinGlobals.ExcelApp.ScreenUpdating = True
            End With
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
