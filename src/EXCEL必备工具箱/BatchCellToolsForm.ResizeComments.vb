Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Class BatchCellToolsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Ctrl+click opens help. Otherwise it asks for a shape number and applies it to the
        ''' selection, the active sheet or every sheet, depending on the checked option.
        ''' </summary>
        Private Sub OnResizeCommentsClick(sender As Object, e As EventArgs)
            Dim cell As Excel.Range
            Dim targetRange As Excel.Range
            Dim message As String
            Dim shapeType As Integer
            Dim app As Excel.Application
            Dim input As Object

            ' 17 is the Windows virtual-key code for Ctrl. A negative GetKeyState result means the
            ' key is held down.
            If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
                Dim helpForm As New HelpForm()
                helpForm.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
                helpForm.Show()
                Exit Sub
            End If

            Try
                '获取工作表
                Dim sheet As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet

                ' If more than one option were checked, the last one would set the prefix of the
                ' final report.
                message = ""
                If GetFormatOptionOne(Me).Checked Then
                    message = GetResourceString(29522)
                End If
                If GetFormatOptionTwo(Me).Checked Then
                    message = ResourceStrings.StringTable.GetString(16058)
                End If
                If WorkbookScopeOption.Checked Then
                    message = ResourceStrings.StringTable.GetString(174082)
                End If

                ' The form is hidden so the input box and the sheet are reachable while Excel
                ' waits for the number.
                Me.Hide()
                input = ExcelExport.AddinGlobals.ExcelApp.InputBox(ResourceStrings.StringTable.GetString(669518), GetResourceString(669792))

                If Not IsNumeric(input) Then
                    Me.Show()
                    Exit Sub
                End If

                ' Only 0 to 22 is accepted. Anything outside that range returns to the form with
                ' nothing changed.
                If input >= 0 And input <= 22 Then
                    shapeType = CInt(input)
                Else
                    Me.Show()
                    Exit Sub
                End If

                app = ExcelExport.AddinGlobals.ExcelApp

                If GetFormatOptionOne(Me).Checked Then
                    If TypeName(app.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                        Me.Show()
                        Exit Sub
                    End If

                    ' Intersecting with UsedRange keeps a whole-column selection from looping over
                    ' every empty cell. The result is Nothing when the selection lies outside the
                    ' used range.
                    targetRange = app.Intersect(app.Selection, sheet.UsedRange)
                    If targetRange Is Nothing Then
                        Me.Show()
                        Exit Sub
                    End If

                    ' Protection is checked before any cell is touched, so a protected sheet is
                    ' left unchanged.
                    If IsSheetProtected(sheet) Then
                        MsgBox(GetResourceString(669812), MsgBoxStyle.Information, GetResourceString(380))
                        Me.Show()
                        Exit Sub
                    End If

                    SheetExport.ExcelSheetExporter.PrepareRange(targetRange, 0)
                    For Each cell In targetRange
                        改变批注形状(cell, shapeType)
                    Next
                    cell = Nothing
                End If

                If GetFormatOptionTwo(Me).Checked Then
                    If IsSheetProtected(sheet) Then
                        MsgBox(GetResourceString(669812), MsgBoxStyle.Information, GetResourceString(380))
                        Me.Show()
                        Exit Sub
                    End If

                    SheetExport.ExcelSheetExporter.PrepareRange(sheet.UsedRange, 0)
                    For Each cell In sheet.UsedRange
                        改变批注形状(cell, shapeType)
                    Next
                End If

                If WorkbookScopeOption.Checked Then
                    SheetExport.ExcelSheetExporter.PrepareWorkbook(app.ActiveWorkbook, 1)
                    For Each sheet In app.ActiveWorkbook.Worksheets
                        ' The loop stops at the first protected sheet. Sheets earlier in the
                        ' workbook have already been changed by then.
                        If sheet.ProtectContents Then
                            MsgBox(sheet.Name & ResourceStrings.StringTable.GetString(669812), MsgBoxStyle.Information, GetResourceString(380))
                            Me.Show()
                            Exit Sub
                        End If
                        ActivateSheet(sheet)
                        For Each cell In sheet.UsedRange
                            改变批注形状(cell, shapeType)
                        Next
                    Next
                End If

                app = Nothing
                SheetExport.ExcelSheetExporter.LogFeatureUse(GetResourceString(669848))

                If shapeType = 0 Then
                    MsgBox(message & GetResourceString(669892), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Else
                    MsgBox(message & ResourceStrings.StringTable.GetString(669868), MsgBoxStyle.Information, GetResourceString(380))
                End If

                If GetNotClosingCheckBox(Me).Checked Then
                    Me.Show()
                Else
                    Me.Close()
                End If
            Catch ex As Exception
                ' Errors are not shown to the user. Excel's state is restored instead.
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
