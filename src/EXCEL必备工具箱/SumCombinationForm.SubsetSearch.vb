Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class SumCombinationForm
        Inherits Form

        Private Sub BuildReportSheet()

            '定义变量
            Dim tsum As Decimal
            Dim c, i, k, w As Integer
            Dim n As String
            Dim p As Excel.Range
            Dim mmm1 As Decimal()
            Dim tmpJg As Decimal()
            Dim TMS() As String
            Dim szj, cellValue As Decimal
            Dim kid, zhbd As Integer
            Dim resh, resl, ism As Boolean
            Dim errwb As Excel.Worksheet
            Dim sz1 As Excel.Worksheet
            Dim ii As Integer '区域用
            Dim tme As Boolean
            Dim ctme As Integer
            Dim tapp As Excel.Application
            Dim shjg As Excel.Worksheet
            Dim trow As Integer
            Dim strjg As Excel.Worksheet
            Dim Str1() As String
            Dim trl As Boolean
            Dim tu1, jiue As Integer

            Try
                Dim idx(0) As Integer

                errwb = Nothing
                trl = Check3.Checked
                ctme = 0

                If Val(TextBox1.Text) = 0 Then
                    TextBox2.Focus()
                    Exit Sub
                End If

                szj = CDec(TextBox1.Text)
                zhbd = CInt(NumericUpDown1.Value)

                If Check1.CheckState <> CheckState.Checked Then
                    tme = False
                Else
                    tme = True
                End If

                If Check2.CheckState <> CheckState.Checked Then
                    ism = False
                Else
                    ism = True
                End If

                _isDirty = False
                tapp = ExcelExport.AddinGlobals.ExcelApp

                If szj = 0 Then
                    Exit Sub
                End If

                If zhbd <= 0 Then
                    Exit Sub
                End If

                If TypeName(tapp.Selection) <> "" Then
                    MsgBox("", MsgBoxStyle.Critical, "")
                    Me.Activate()
                    Exit Sub
                End If

                sz1 = CType(tapp.ActiveSheet, Excel.Worksheet)
                p = tapp.Intersect(CType(tapp.Selection, Excel.Range), sz1.UsedRange)

                If p Is Nothing Then
                    MsgBox("", MsgBoxStyle.Critical, "")
                    Me.Activate()
                    Exit Sub
                End If

                ReDim mmm1(0)
                ReDim Str1(0)

                For Each r As Excel.Range In p
                    If InStr("", TypeName(r.Value)) > 0 Then
                        cellValue = CDec(r.Value)
                        If trl Then
                            If InStr(CStr(r.Text), "") > 0 Or InStr(CStr(r.Text), "") > 0 Then
                                Me.Activate()
                                MsgBox("" & r.Address(False, False) & "", MsgBoxStyle.Information, "")
                                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                ' ScreenUpdating is turned back on before leaving, because the
                                ' search may have turned it off.
                                Exit Sub
                            End If
                            ' With this option, the value shown in the cell is matched instead of
                            ' the stored value.
                            cellValue = CDec(r.Text)
                        End If

                        ' Only values not above the target are kept, which shrinks the search.
                        ' Index 0 of mmm1 and Str1 is never filled, so values start at index 1 and
                        ' Str1(i) is the address of mmm1(i).
                        If cellValue <= szj Then
                            ReDim Preserve mmm1(UBound(mmm1) + 1)
                            ReDim Preserve Str1(UBound(Str1) + 1)
                            mmm1(UBound(mmm1)) = cellValue
                            Str1(UBound(Str1)) = r.Address(False, False)
                        End If
                    End If
                Next

                k = 1
                kid = 1
                ReDim tmpJg(0)
                ReDim TMS(0)
                resl = False

                ProgressBar1.Visible = True
                Button1.Visible = False
                Button2.Visible = False
                TextBox2.ReadOnly = True
                RadioButton5.Checked = False
                RadioButton6.Checked = False
                NumericUpDown1.ReadOnly = True
                StopButton.Visible = True
                ProgressBar1.Value = 0
                tapp.ScreenUpdating = True
                tapp.ScreenUpdating = False
                Me.Refresh()
                Application.DoEvents()
                tapp.ScreenUpdating = False

                Do
                    tsum = 0
                    c = 0
                    ' The indexes are reset on every pass until the first match is found. After
                    ' that kid is above 1, so idx keeps the positions of the first match for the
                    ' final selection.
                    If kid = 1 And tme Then
                        ReDim idx(0)
                    End If
                    w = k

                    ' Progress moves one step every 100000 subsets and wraps at 420, so it shows
                    ' activity, not how far the search has got. DoEvents lets the Stop button set
                    ' _isDirty, which is checked below on every pass.
                    If ctme Mod 100000 = 0 Then
                        If ProgressBar1.Value < 420 Then
                            ProgressBar1.Value = ProgressBar1.Value + 1
                        Else
                            ProgressBar1.Value = 0
                        End If
                        Application.DoEvents()
                    End If

                    If _isDirty Then
                        tapp.ScreenUpdating = True
                        Me.Activate()
                        Application.DoEvents()
                        Application.DoEvents()
                        Exit Sub
                    End If

                    tu1 = UBound(mmm1)
                    For i = 1 To tu1
                        ' Bit i-1 of the counter k picks mmm1(i), so each k is one subset. For
                        ' example, k = 5 (binary 101) picks mmm1(1) and mmm1(3), and k = 6 (binary
                        ' 110) picks mmm1(2) and mmm1(3).
                        If w Mod 2 = 1 Then
                            c = c + 1
                            ReDim Preserve tmpJg(c)
                            tmpJg(c) = mmm1(i)
                            tsum = tsum + mmm1(i)
                            If kid = 1 And tme Then
                                ReDim Preserve idx(UBound(idx) + 1)
                                idx(UBound(idx)) = i
                            End If
                        End If
                        ' Halving with Int drops the lowest bit, so the next element is tested
                        ' against the next bit.
                        w = CInt(Int(w / 2))
                        ' Scanning stops once no higher bits are left or once the running sum
                        ' reaches or passes the target. The remaining bits of k are then not
                        ' looked at.
                        If w = 0 Or tsum >= szj Then Exit For
                    Next

                    ' The For loop only runs past the last value when k has a bit above the last
                    ' element. At that point every subset has been tried. With no usable values,
                    ' tu1 is 0 and the loop ends on the first pass.
                    If i > UBound(mmm1) Then Exit Do

                    If tsum = szj And w = 0 Then
                        resh = True
                        If ism Then
                            If Not resl Then
                                ' The result sheet is created once, in front of the first sheet.
                                ' Each match fills its own column kid, with the match number in
                                ' row 2 and its values from row 3 down.
                                errwb = CType(tapp.Sheets.Add(tapp.Sheets(1)), Excel.Worksheet)
                                resl = True
                            End If
                            shjg = errwb
                            CallByName(shjg.Cells(2, kid), "", CallType.Let, "" & kid)
                            trow = UBound(tmpJg)
                            For ii = 1 To trow
                                CallByName(shjg.Cells(ii + 2, kid), "", CallType.Let, tmpJg(ii))
                            Next
                            shjg = Nothing
                        End If
                        ' tmpJg is emptied only after a match. Otherwise it is resized to c on the
                        ' next pass.
                        ReDim tmpJg(0)
                        kid = kid + 1
                    End If

                    If kid > zhbd Then Exit Do

                    k = k + 1
                    ctme = ctme + 1
                Loop

                '生成结果表
                If resl And ism Then
                    strjg = errwb
                    strjg.Cells.Font.Name = ""
                    strjg.Cells.Font.Size = 9
                    strjg.Cells.ShrinkToFit = True
                    strjg.Cells.NumberFormatLocal = ""
                    strjg.Rows.RowHeight = 15
                    CallByName(strjg.Rows(2), "", CallType.Let, Excel.Constants.xlCenter)
                    CallByName(strjg.Cells(1, 1), "", CallType.Let, "" & szj & "")
                    CallByName(strjg.Cells(1, 1), "", CallType.Let, False)
                    ' kid - 1 is the number of matches written, so it is the last result column.
                    strjg.Range(strjg.Cells(2, 1), strjg.Cells(2, kid - 1)).Interior.ColorIndex = 24
                    strjg.Range(strjg.Cells(2, 1), strjg.Cells(strjg.UsedRange.Rows.Count, kid - 1)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    strjg.Range(strjg.Cells(2, 1), strjg.Cells(strjg.UsedRange.Rows.Count, kid - 1)).Borders.Weight = Excel.XlBorderWeight.xlThin
                    strjg = Nothing
                    tapp.ActiveWindow.DisplayGridlines = False
                    tapp.ActiveWindow.DisplayZeros = False
                    tapp.ScreenUpdating = True
                    tapp.ActiveWindow.SplitRow = 2
                    tapp.ActiveWindow.FreezePanes = True
                    tapp.ScreenUpdating = True
                End If

                If resh And tme Then
                    sz1.Activate()
                    ReDim Preserve TMS(UBound(idx))
                    jiue = UBound(idx)
                    For ii = 1 To jiue
                        TMS(ii) = Str1(idx(ii))
                        If ii = 1 Then
                            p = tapp.Range(TMS(ii))
                        Else
                            p = tapp.Union(p, tapp.Range(TMS(ii)))
                        End If
                    Next

                    n = CStr(GetCacheValue(""))
                    If n = "" Then
                        p.Select()
                    Else
                        ' The cached value is blanked only while the cells are selected, then put
                        ' back unchanged.
                        SetCacheValue("", "")
                        p.Select()
                        SetCacheValue("", n)
                    End If
                End If

                tapp.ScreenUpdating = True
                tapp = Nothing
                Me.Activate()

                If resh Then
                    n = ""
                Else
                    n = ""
                End If
                MsgBox(n, MsgBoxStyle.Information, "")

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End Sub
    End Class
End Namespace
