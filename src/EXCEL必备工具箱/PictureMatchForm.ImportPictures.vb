Imports System.Data.SqlClient
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class PictureMatchForm
    Inherits System.Windows.Forms.Form


    Private Sub ImportPicturesClick(ByVal a As Object, ByVal b As System.EventArgs)
        Try


            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then MsgBox("无工作簿！", vbInformation, ResourceStrings.StringTable.GetString(380)) : Exit Sub
            If _inputRange Is Nothing Then
                MsgBox("未选定任何单元格,请切换到数据表选定要提取的单元格" _
                , vbInformation, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            If _resultRange Is Nothing Then MsgBox(ResourceStrings.StringTable.GetString(50310), vbInformation, ResourceStrings.StringTable.GetString(380)) : Exit Sub
            Dim ws As Excel.Worksheet, picSheet As Excel.Worksheet, LastBook As Excel.Workbook
            Dim col As Integer, picCol As Integer
            ws = _inputRange.Parent
            col = _inputRange.Column
            LastBook = ws.Parent
            If AddinGlobals.ExcelApp.ActiveWorkbook.Name <> LastBook.Name Then DirectCast(LastBook, Excel._Workbook).Activate()

            YC_TS.Text = ResourceStrings.StringTable.GetString(50986)
            picSheet = _resultRange.Parent
            picCol = _resultRange.Column

            Dim Mydic As Dictionary(Of String, String), Mycell As Excel.Range
            Mydic = New Dictionary(Of String, String)
            Mycell = Nothing

            Dim k As String
            Dim myshape As Excel.Shape
            k = ""
            myshape = Nothing
            For shapeIndex As Integer = 0 To picSheet.Shapes.Count - 1
                myshape = CType(picSheet.Shapes.Cast(Of Object).ElementAtOrDefault(shapeIndex), Excel.Shape)
                If myshape.Type = MsoShapeType.msoAutoShape OrElse myshape.Type = MsoShapeType.msoLinkedPicture OrElse myshape.Type = MsoShapeType.msoPicture Then
                    Mycell = myshape.TopLeftCell
                    ' Only shapes whose top-left cell is one column right of the picture column
                    ' count, and their code is read from the picture column itself.
                    If Mycell.Column = picCol + 1 Then
                        k = CStr(Validation.ExcelHelper.ReadCellValue(Mycell.Offset(0, -1).Value, False, False))
                        k = Trim(k)
                        If k <> "" Then
                            If Mydic.Keys.Contains(k) = True Then
                                Mydic(k) = Mydic(k) & CStr(GetResourceString(26844)) & CStr(shapeIndex)
                            Else
                                Mydic(k) = CStr(shapeIndex)
                            End If
                        End If
                    End If
                End If
            Next
            '显示 查询图片        
            If Mydic.Keys.Count = 0 Then
                MsgBox(GetResourceString(51024), vbInformation, ResourceStrings.StringTable.GetString(380))
                YC_TS.Text = ""
                Exit Sub
            End If

            YC_TS.Text = ResourceStrings.StringTable.GetString(50464)
            ' Trimming to the used range keeps a whole-column selection from reading every row.
            ' The result is Nothing when the selection lies outside it.
            Mycell = AddinGlobals.ExcelApp.Intersect(_inputRange, ws.UsedRange)
            If Mycell Is Nothing Then
                MsgBox(CStr(GetResourceString(50502)) & _inputRange.Address & ResourceStrings.StringTable.GetString(50514), vbInformation, ResourceStrings.StringTable.GetString(380))
                YC_TS.Text = ""
                Exit Sub
            End If

            Dim Arr As Object(,)
            Arr = Nothing
            ' A single cell's Value is a scalar, not an array, so it is put into slot (1, 1) to
            ' match the 1-based array a larger range returns. Only column 1 is read.
            If Mycell.Rows.Count = 1 Then
                ReDim Arr(1, 1)
                Arr(1, 1) = Mycell.Value
            Else
                Arr = Mycell.Value
            End If

            Dim firstRow As Integer
            firstRow = CInt(CallByName(Mycell.Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
            Dim dic2 As Dictionary(Of Integer, String)
            dic2 = New Dictionary(Of Integer, String)
            Dim myN As Integer
            myN = Mycell.Rows.Count
            For i As Integer = 1 To myN
                k = CStr(Validation.ExcelHelper.ReadCellValue(Arr(i, 1), False, False))
                k = Trim(k)
                If k <> "" Then
                    ' Array row i maps to sheet row firstRow + i - 1; for example, with firstRow
                    ' 5, i = 3 is row 7.
                    dic2(firstRow + i - 1) = k
                End If
            Next
            Arr = Nothing

            If dic2.Count = 0 Then
                MsgBox(CStr(GetResourceString(50502)) & _inputRange.Address & ResourceStrings.StringTable.GetString(50562), vbInformation, ResourceStrings.StringTable.GetString(380))
                YC_TS.Text = ""
                Exit Sub
            End If
            ' Above 10000 code rows the user must confirm before pasting starts.
            If dic2.Keys.Count > 10000 Then
                If MsgBox(String.Format(ResourceStrings.StringTable.GetString(50616), dic2.Keys.Count), vbYesNo + vbQuestion, ResourceStrings.StringTable.GetString(380)) <> vbYes Then
                    YC_TS.Text = ""
                    Exit Sub
                End If
            End If
            YC_TS.Text = ""

            If ws.Shapes.Count > 0 Then
                ' The default button is No, because Yes deletes every shape on the target sheet.
                If MsgBox(String.Format(ResourceStrings.StringTable.GetString(50360), ws.Shapes.Count), vbYesNo + vbQuestion + vbDefaultButton2, GetResourceString(380)) = vbYes Then
                    For Each myshape In ws.Shapes
                        myshape.Delete()
                    Next
                End If
            End If

            SetAllControlsEnabled(True)
            YC_TS.Text = ""
            YC_ProgressBar1.Value = 0
            YC_ProgressBar1.Maximum = dic2.Keys.Count

            Dim d As Integer
            d = 0
            AddinGlobals.ExcelApp.ScreenUpdating = False
            ' Paste and Selection act on the active workbook and sheet, so both are activated
            ' first.
            If AddinGlobals.ExcelApp.ActiveWorkbook.FullName <> LastBook.FullName Then DirectCast(LastBook, Excel._Workbook).Activate()
            DirectCast(ws, Excel._Worksheet).Activate()

            For Each row As Integer In dic2.Keys
                YC_ProgressBar1.Value = YC_ProgressBar1.Value + 1
                ' DoEvents lets the progress bar repaint and lets _isShuttingDown be seen. On that
                ' exit the application settings are restored before returning.
                Application.DoEvents()
                If _isShuttingDown Then
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If
                k = dic2(row)
                YC_TS.Text = String.Format(CStr(GetResourceString(51100)), row)
                If Mydic.Keys.Contains(k) Then
                    Dim picList As String = Mydic(k)
                    If picList <> "" Then
                        For Each p As String In picList.Split("|"c)
                            ' Val(p) turns each stored index back into the same 0-based position
                            ' in picSheet.Shapes, so the source sheet's shapes must not change
                            ' between the scan and this loop.
                            myshape = CType(picSheet.Shapes.Cast(Of Object).ElementAtOrDefault(CInt(Val(p))), Excel.Shape)
                            Try
                                myshape.Copy()
                                Dim C1 As Excel.Range
                                C1 = ws.Cells(row, col + 1)
                                ws.Paste(C1)

                                Try
                                    ' After ws.Paste the pasted object is the current selection,
                                    ' so the new shape is taken from it as item picCount, the last
                                    ' of its collection.
                                    If TypeName(AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                                        Dim picCount As Integer
                                        picCount = CInt(CallByName(CallByName(AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(51156), CallType.Get), ResourceStrings.StringTable.GetString(51180), CallType.Get))
                                        Dim newpic As Excel.Shape
                                        newpic = CType(CallByName(AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(51156), CallType.Get, picCount), Excel.Shape)
                                        newpic.Name = k
                                        ' The copy is fitted to cell C1, one column right of the
                                        ' input column.
                                        newpic.Left = CSng(C1.Left)
                                        newpic.Top = CSng(C1.Top)
                                        newpic.Width = CSng(C1.Width)
                                        newpic.Height = CSng(C1.Height)
                                        C1.Select()
                                    End If
                                Catch ex As Exception
                                End Try
                                ' This counts every paste that did not throw, even when the resize
                                ' above failed, and counts pictures rather than rows.
                                d += 1
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                End If
            Next

            ' Clearing copy mode drops the last copied shape from the clipboard marquee.
            AddinGlobals.ExcelApp.CutCopyMode = False
            AddinGlobals.ExcelApp.ScreenUpdating = True
            SetAllControlsEnabled(False)
            YC_TS.Text = ""
            If Not AddinGlobals.IsInitialized Then Me.Activate()
            MsgBox(String.Format(CStr(GetResourceString(50942)), d), vbInformation, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            ' On any error the form is re-enabled and screen updating is restored.
            Me.Enabled = True
            SetAllControlsEnabled(False)

            AddinGlobals.ExcelApp.CutCopyMode = False
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
