Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class AddTextToCellsForm
        Inherits System.Windows.Forms.Form

        Private _savedState As Object
        Private _errorCount As Integer

        Public WithEvents Text1 As System.Windows.Forms.TextBox
        Public WithEvents FW3 As System.Windows.Forms.RadioButton
        Public WithEvents FW2 As System.Windows.Forms.RadioButton
        Public WithEvents FW1 As System.Windows.Forms.RadioButton
        Public WithEvents Text2 As System.Windows.Forms.TextBox

        ''' <summary>
        ''' Text whose first character differs from the resource string is written directly.
        ''' Otherwise it is parsed or set as a formula, and failures there are counted and marked.
        ''' </summary>
        Private Sub WriteCellValue(ByRef cell As Range, text As String, asValue As Boolean)
            Try
                If Mid(text, 1, 1) <> ResourceStrings.StringTable.GetString(43628) Then
                    If asValue Then
                        cell.Value = text
                    Else
                        cell.Formula = text
                    End If
                Else
                    Try
                        If asValue Then
                            cell.Value = Validation.ExcelHelper.ReadCellValue(text, False, True)
                        Else
                            cell.Formula = text
                        End If
                        ' An error result is replaced with a prefixed copy of the text, so the
                        ' cell keeps the input rather than an error.
                        If asValue Then
                            If Validation.ExcelHelper.IsErrorValue(cell.Value) Then
                                cell.Value = CStr(GetIndexedItem(21076)) & text
                            End If
                        End If
                    Catch ex As Exception
                        ' Only failures in this branch raise the count shown at the end. The outer
                        ' handler does not count or mark the cell.
                        _errorCount += 1
                        cell.Interior.ColorIndex = 3
                    End Try
                End If
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' Inserts frontText at a position counted from the start, then backText at a position
        ''' counted from the end of the already-changed text. Example: "abcd", front 2 "X", back 2
        ''' "Y" gives "aXbcYd".
        ''' </summary>
        Private Function BuildText(addFront As Boolean, frontPos As Integer, frontText As String, addBack As Boolean,
                                   backPos As Integer, backText As String, text As String) As String
            Dim rightPart As String = ""
            Try
                If addFront Then
                    ' Positions past the end are clamped to Len + 1, so the text is appended.
                    ' Example: "abcd" with position 9 becomes position 5, giving "abcdX".
                    If frontPos > Len(text) + 1 Then
                        frontPos = Len(text) + 1
                    End If
                    Dim leftPart As String = Strings.Left(text, frontPos - 1)
                    rightPart = Strings.Right(text, Len(text) - frontPos + 1)
                    text = leftPart & frontText & rightPart
                End If
                If addBack Then
                    If backPos > Len(text) + 1 Then
                        backPos = Len(text) + 1
                    End If
                    ' backPos 1 keeps no right part, so backText goes at the very end.
                    rightPart = Strings.Right(text, backPos - 1)
                    text = Strings.Left(text, Len(text) - backPos + 1) & backText & rightPart
                End If
            Catch ex As Exception
                ReleaseHelperState()
            End Try
            Return text
        End Function

        Private Sub OnApplyClick(sender As Object, e As EventArgs)
            Dim addFront As Boolean
            Dim addBack As Boolean
            Dim frontPos As Integer
            Dim backPos As Integer
            Dim frontText As String
            Dim backText As String
            Dim optionValue As Boolean
            Dim onlyValueChecked As Boolean
            Dim onlyFormulaChecked As Boolean
            Dim asText As Boolean
            Dim sel As Range
            Dim sheet As Worksheet
            Dim areaCount As Integer
            Dim i As Integer
            Try
                ' Reset per run so the final message reports only this click.
                _errorCount = 0
                addFront = cQM.Checked
                addBack = cHM.Checked
                frontPos = CInt(N1.Value)
                backPos = CInt(N2.Value)
                frontText = ""
                If addFront Then
                    frontText = Text1.Text
                End If
                backText = ""
                If addBack Then
                    backText = Text2.Text
                End If

                ' At least one side must be enabled, and each enabled side needs text. The empty
                ' box gets focus.
                If Not addFront Then
                    If Not addBack Then
                        MsgBox(GetIndexedItem(662884), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Return
                    End If
                End If

                If addFront Then
                    If frontText = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(662928), MsgBoxStyle.Information, GetIndexedItem(380))
                        Text1.Focus()
                        Return
                    End If
                End If

                If addBack Then
                    If backText = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(662960), MsgBoxStyle.Information, GetIndexedItem(380))
                        Text2.Focus()
                        Return
                    End If
                End If

                optionValue = OValue.Checked
                onlyValueChecked = OnlyValue.Checked
                onlyFormulaChecked = OnlyFormula.Checked
                asText = GStoText.Checked

                If FW1.Checked Then
                    If SameWorksheetCells.Checked Then
                        If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> CStr(GetIndexedItem(8906)) Then
                            Return
                        End If
                        sel = CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Range)
                        sheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Worksheet)
                        areaCount = sel.Areas.Count
                        For i = 1 To areaCount
                            ' Areas that span every row or every column are rejected before any
                            ' cell is changed.
                            If sel.Areas(i).Rows.Count = sheet.Rows.Count OrElse sel.Areas(i).Columns.Count = sheet.Columns.Count Then
                                MsgBox(ResourceStrings.StringTable.GetString(662992), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                Return
                            End If
                        Next
                        ' PrepareRange runs on the active sheet before each write pass.
                        SheetExport.ExcelSheetExporter.PrepareRange(CType(CallByName(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, ResourceStrings.StringTable.GetString(133076), CallType.Get), Range), 0)
                        增加内容(addFront, frontPos, frontText, addBack, backPos, backText, optionValue, False, onlyValueChecked, onlyFormulaChecked, sheet, asText)
                    ' This second pass differs from the first only in the flag passed as True
                    ' instead of False.
                    ElseIf Not cBlankCell.Checked Then
                        SheetExport.ExcelSheetExporter.PrepareRange(CType(CallByName(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, ResourceStrings.StringTable.GetString(133076), CallType.Get), Range), 0)
                        增加内容(addFront, frontPos, frontText, addBack, backPos, backText, optionValue, True, onlyValueChecked, onlyFormulaChecked, CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Worksheet), asText)
                    End If
                End If

                If FW2.Checked Then
                    SheetExport.ExcelSheetExporter.PrepareRange(CType(CallByName(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, ResourceStrings.StringTable.GetString(133076), CallType.Get), Range), 0)
                    增加内容(addFront, frontPos, frontText, addBack, backPos, backText, optionValue, True, onlyValueChecked, onlyFormulaChecked, CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Worksheet), asText)
                End If

                If FW3.Checked Then
                    ' The workbook is prepared once, then every worksheet is processed with the
                    ' same settings.
                    SheetExport.ExcelSheetExporter.PrepareWorkbook(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook, 1)
                    For Each ws As Worksheet In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets
                        增加内容(addFront, frontPos, frontText, addBack, backPos, backText, optionValue, True, onlyValueChecked, onlyFormulaChecked, ws, asText)
                    Next
                End If

                ShowMessage(ResourceStrings.StringTable.GetString(441698))
                ' The error count is always appended. The extra text before it appears only when
                ' the count is above zero.
                MsgBox(GetIndexedItem(663054) & IIf(_errorCount > 0, GetIndexedItem(663082), "") & _errorCount, MsgBoxStyle.Information, GetIndexedItem(380))

                ' When checked, the dialog stays open for another run.
                If NotClosing.Checked Then
                    Me.Activate()
                Else
                    Me.Close()
                End If
            Catch ex As Exception
                ReleaseHelperState()
            End Try
        End Sub

        Private Sub OnFormLoad(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.InitializeForm(Me)
        End Sub

        Private Sub OnModeChanged(sender As Object, e As EventArgs)
            ' Here FW1 is only ever enabled, never disabled.
            If _savedState = False Then
                If cBlankCell.Checked Then
                    FW1.Enabled = True
                End If
            End If
        End Sub
    End Class
End Namespace
