Imports Microsoft.Office.Interop
Imports ExcelExport
Imports SheetExport
Imports Validation
Namespace EXCEL必备工具箱
Public Class SuperscriptForm
    Private LZ As BatchCellToolsForm
    Private C As Object = True
    Dim FormClosing3 As Boolean = False
    Dim i88 As Integer = 0
    Private Sub SuperscriptForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FormClosing3 = True
    End Sub
    Private Sub SuperscriptForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.Location = AddinGlobals.GetFormLocation(Me)
            Dim II As Integer
            For II = 0 To CheckedListBox1.Items.Count - 1
                CheckedListBox1.SetItemChecked(II, True)
            Next II
            C = False
        Catch myError As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
    Private Sub SuperscriptForm_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' LZ is used here, so Instance must be called before this form is disposed.
        If LZ.chk_PLnotClosing.Checked Then
            LZ.Show()
        Else
            LZ.Close()
        End If
    End Sub
    Public Function Instance(ByRef Frm As BatchCellToolsForm) As Object
        Me.LZ = Frm
        Return Nothing
    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AddinGlobals.ShowHelp(Me)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub CheckedListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        ' C stays True while Load checks the list items, so this does not switch the mode during
        ' setup.
        If C Then Exit Sub
        RangeRadioC.Checked = True
    End Sub
    ''' <summary>
    ''' Changing the count or the super/sub choice selects the last-N mode.
    ''' </summary>
    Private Sub RangeSubRadioA_CheckedChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged, RangeSubRadioA.CheckedChanged, RangeSubRadioB.CheckedChanged
        If C Then Exit Sub
        RangeRadioB.Checked = True
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ds As Excel.Worksheet
        Dim Sw As Integer
        Dim i As Integer
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                MsgBox("无工作簿", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ds = AddinGlobals.ExcelApp.ActiveSheet
            Sw = 1
            If RangeRadioA.Checked Then Sw = 1
            If RangeRadioB.Checked Then Sw = 2
            If RangeRadioC.Checked Then Sw = 3
            ' The count is reset for each run and adds up over every sheet processed.
            i88 = 0
            If Format1Radio.Checked OrElse Format2Radio.Checked Then
                If Format1Radio.Checked Then
                    If TypeName(AddinGlobals.ExcelApp.Selection) = "" Then
                        Dim Rng4 As Excel.Range = ExcelHelper.GetSelectedRange(True)
                        If Rng4 Is Nothing Then
                            MsgBox("请选中一列要转换的对象单元格", MsgBoxStyle.Information, "提示")
                            Exit Sub
                        End If
                        ' The range is backed up before any change so the edit can be undone.
                        ExcelSheetExporter.BackupRange(Rng4, 0)
                        ApplySuperscriptToRange(Sw, Rng4)
                    Else
                        Exit Sub
                    End If
                End If
                If Format2Radio.Checked Then
                    ExcelSheetExporter.BackupRange(ds.UsedRange, 0)
                    ApplySuperscriptToRange(Sw, ds.UsedRange)
                End If
            End If
            If Format3Radio.Checked Then
                ExcelSheetExporter.BackupWorkbook(AddinGlobals.ExcelApp.ActiveWorkbook, 1)
                For i = 1 To AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets.Count
                    ds = AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets(i)
                    ' Protected sheets are skipped because their fonts cannot be changed.
                    If Not ds.ProtectContents Then
                        ApplySuperscriptToRange(Sw, ds.UsedRange)
                    End If
                Next
            End If
            ExcelSheetExporter.ShowStatus("")
            If i88 > 0 Then
                MsgBox(String.Format("", i88), MsgBoxStyle.Information, "提示")
            End If
            If chk_PLnotClosing.Checked Then
                Me.Show()
            Else
                Me.Close()
            End If
        Catch myError As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
    ''' <summary>
    ''' FS 1 clears the formatting, 2 formats the last N characters, 3 formats the checked markers.
    ''' Any other value does nothing.
    ''' </summary>
    Public Sub ApplySuperscriptToRange(ByVal FS As Integer, ByRef R As Excel.Range)
        Dim Num As Integer
        Dim IsSuper As Boolean
        Dim TextLen As Integer
        Dim Keys As List(Of String)
        Dim CellText As String
        Dim RestText As String
        Dim Pos As Integer
        Dim Offset As Integer
        Dim Consumed As Integer
        Dim y As Integer
        Try
            Dim CellValue As Object = Nothing
            Select Case FS
                Case 2
                    Num = CInt(NumericUpDown1.Value)
                    ' RangeSubRadioB means superscript. Otherwise the characters become subscript.
                    IsSuper = RangeSubRadioB.Checked
                    TextLen = 0
                    For Each Cell As Excel.Range In R
                        CellValue = Cell.Value
                        If CellValue IsNot Nothing Then
                            If TypeName(CellValue) = "" Then
                                TextLen = Len(CellValue)
                                If TextLen >= Num Then
                                    ' Start = TextLen - Num + 1 picks the last Num characters.
                                    ' Example: length 5 and Num 2 give start 4, covering
                                    ' characters 4 and 5. The TextLen >= Num check keeps the start
                                    ' at 1 or more.
                                    If IsSuper Then Cell.Characters(TextLen - Num + 1, Num).Font.Superscript = True
                                    If Not IsSuper Then Cell.Characters(TextLen - Num + 1, Num).Font.Subscript = True
                                    ' In this mode the count is per cell, but the marker mode
                                    ' counts each character it marks.
                                    i88 = i88 + 1
                                End If
                            End If
                        End If
                    Next
                Case 3
                    Keys = New List(Of String)
                    For y = 0 To CheckedListBox1.Items.Count - 1
                        Select Case y
                            Case 0
                                If CheckedListBox1.GetItemChecked(y) Then Keys.Add("")
                            Case 1
                                If CheckedListBox1.GetItemChecked(y) Then Keys.Add("")
                            Case 2
                                If CheckedListBox1.GetItemChecked(y) Then
                                    Keys.Add("")
                                    Keys.Add("")
                                End If
                        End Select
                    Next
                    For Each Cell As Excel.Range In R
                        CellValue = Cell.Value
                        CellText = ""
                        RestText = ""
                        Pos = 0
                        Offset = 0
                        Consumed = 0
                        If CellValue IsNot Nothing Then
                            If TypeName(CellValue) = "" Then
                                CellText = CStr(CallByName(CellValue, "", CallType.Get))
                                ' Cells with one character or fewer are left unchanged.
                                If Len(CellText) > 1 Then
                                    For Each Key As String In Keys
                                        Offset = 0
                                        Consumed = 0
                                        ' Each key rescans the full text from the start, so a
                                        ' character matched by two keys is marked and counted
                                        ' twice.
                                        RestText = CellText
                                        Do
                                            Pos = InStr(RestText, Key, CompareMethod.Binary)
                                            If Pos <= 0 Then Exit Do
                                            If Key = "" OrElse Key = "" Then
                                                ' Marks the character just after the start of the
                                                ' match, not the first character of the key.
                                                Cell.Characters(Offset + Pos + 1, 1).Font.Superscript = True
                                                i88 = i88 + 1
                                            End If
                                            If Key = "" OrElse Key = "" Then
                                                Cell.Characters(Offset + Pos, 1).Font.Superscript = True
                                                i88 = i88 + 1
                                            End If
                                            ' Consumed covers the text before the match plus the
                                            ' key itself. Example: Pos 3 with a two-character key
                                            ' gives 3 - 1 + 2 = 4, so RestText drops 4 characters
                                            ' and the scan resumes after the match.
                                            Consumed = Pos - 1 + Len(Key)
                                            RestText = Strings.Right(RestText, Len(RestText) - Consumed)
                                            ' Offset adds up what earlier passes removed, so
                                            ' Offset + Pos is always a 1-based index into the
                                            ' whole cell text, which is what Characters expects.
                                            Offset = Offset + Consumed
                                        Loop
                                    Next
                                End If
                            End If
                        End If
                    Next
                Case 1
                    ' Mode 1 clears both flags on the whole range at once, whatever the cell
                    ' contents.
                    R.Font.Superscript = False
                    R.Font.Subscript = False
            End Select
        Catch myError As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
