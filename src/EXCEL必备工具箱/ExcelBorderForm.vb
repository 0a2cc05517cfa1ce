' Repeats a block of worksheet rows after every horizontal page break, so that each printed page
' begins with that block under the print-title rows. The click handler reads the title rows and
' block rows from the form, checks them, and then works only on a copy of the active sheet so the
' original stays unchanged. On that copy it freezes the block's formulas, optionally clears or
' adds manual page breaks, and inserts the block temporarily under the titles to find where pages
' break. It then inserts a copy of the block at each recorded break, restores the print titles and
' print area, and previews or exports the result. Screen updating, alerts and the busy state are
' switched off and on around this work, and the error handler restores them.
Imports Microsoft.VisualBasic.CompilerServices

Namespace EXCEL必备工具箱
Partial Public Class ExcelBorderForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' T1/T2 give the first and last title rows and B1/B2 give the first and last rows of the
    ''' repeated block; Val turns non-numeric text into 0, and the checks below then reject it.
    ''' </summary>
    Private Sub PrintPageBreaks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i, j, k, t, zs As Integer
        Dim Excel As Microsoft.Office.Interop.Excel.Application
        Dim sht As Microsoft.Office.Interop.Excel.Worksheet
        Dim yy As String
        Dim 查找区域, 查找标题 As Microsoft.Office.Interop.Excel.Range
        Dim zhshtmz As String
        Dim hb As List(Of Integer)
        Dim kbr, zhrge As Microsoft.Office.Interop.Excel.Range
        Dim kbrs As Integer
        Dim ts As Boolean
        Dim sheetfw As String
        Dim zhsar, zhh As Integer
        Dim sh As Microsoft.Office.Interop.Excel.Worksheet
        Dim xx As String
        Dim s As System.Windows.Forms.SaveFileDialog
        Dim zhll As String
        Dim 区域 As Microsoft.Office.Interop.Excel.Range
        Dim ts1 As String
        Dim c, 临时数据 As Microsoft.Office.Interop.Excel.Range
        Dim 工作副本 As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
            Dim 前 As Integer = CInt(Val(T1.Text))
            Dim 后 As Integer = CInt(Val(T2.Text))
            i = CInt(Val(B1.Text))
            j = CInt(Val(B2.Text))
            Excel = ExcelExport.AddinGlobals.ExcelApp
            ' With no workbook open there is no active sheet to copy, so the handler stops here.
            If Excel.Workbooks.Count = 0 Then
                MsgBox(StringResources.StringResources.GetString(197558), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Exit Sub
            End If
            sht = Excel.ActiveSheet
            yy = ""
            ' When cHLprintArea is checked, yy stays empty, so the print area is neither checked
            ' nor rebuilt at the end.
            If cHLprintArea.Checked = False Then
                yy = sht.PageSetup.PrintArea
            End If
            查找区域 = Nothing
            If sht.ProtectContents Then
                MsgBox(StringResources.StringResources.GetString(526716), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Exit Sub
            End If
            If CallByName(CallByName(Excel.Cells(1), StringResources.StringResources.GetString(132600), CallType.Get), StringResources.StringResources.GetString(8212), CallType.Get) > 0 Then
                If CallByName(CallByName(Excel.Cells(1), StringResources.StringResources.GetString(132600), CallType.Get, 1), StringResources.StringResources.GetString(44688), CallType.Get) = StringResources.StringResources.GetString(132656) Then
                    If MsgBox(StringResources.StringResources.GetString(526760), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.StringResources.GetString(380)) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            End If
            If yy <> "" Then
                查找区域 = sht.Range(yy)
                ' Only a single-area print area can be rebuilt later from its columns, so
                ' multi-area print areas are refused.
                If 查找区域.Areas.Count > 1 Then
                    MsgBox(StringResources.StringResources.GetString(526842), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If
            End If
            If 后 < 前 Then
                MsgBox(StringResources.StringResources.GetString(197840), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                Exit Sub
            End If
            If j < i Then
                MsgBox(StringResources.StringResources.GetString(526940), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                Exit Sub
            End If
            ' The block must start below the last title row. For example, titles 1–3 with block
            ' rows 5–8 pass, but block rows 3–8 are refused.
            If i <= 后 Then
                MsgBox(StringResources.StringResources.GetString(526974), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                Exit Sub
            End If

            区域 = ExpandRows(sht.Rows(i & StringResources.StringResources.GetString(8970) & j))
            If CallByName(区域.Rows(1), StringResources.StringResources.GetString(43732), CallType.Get) < i OrElse CallByName(区域.Rows(区域.Rows.Count), StringResources.StringResources.GetString(43732), CallType.Get) > j Then
                If MsgBox(StringResources.StringResources.GetString(527016), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.StringResources.GetString(380)) = MsgBoxResult.Yes Then
                    i = CInt(CallByName(区域.Rows(1), StringResources.StringResources.GetString(43732), CallType.Get))
                    j = CInt(CallByName(区域.Rows(区域.Rows.Count), StringResources.StringResources.GetString(43732), CallType.Get))
                    B1.Text = CStr(i)
                    B2.Text = CStr(j)
                End If
            End If
            区域 = Nothing

            hb = New List(Of Integer)
            ' Sheet.Copy(sht) places the copy before the original and makes it active, so every
            ' later edit, and any cleanup in the handler, targets the copy held in 工作副本.
            sht.Copy(sht)
            sht = Excel.ActiveSheet
            工作副本 = sht
            Excel.ActiveWindow.DisplayGridlines = False
            sht.PageSetup.PrintArea = ""
            ' zhshtmz is a row address built from 前 and 后. t and zs are the title and block
            ' heights; for titles 1–3 and block 5–8, t = 3 and zs = 4.
            zhshtmz = StringResources.StringResources.GetString(50872) & 前 & StringResources.StringResources.GetString(132592) & 后
            查找标题 = sht.Rows(zhshtmz)
            t = 后 - 前 + 1
            临时数据 = sht.Rows(i & StringResources.StringResources.GetString(8970) & j)
            zs = j - i + 1

            区域 = ExcelExport.AddinGlobals.ExcelApp.Intersect(临时数据, sht.UsedRange)
            If 区域 IsNot Nothing Then
                ' Cells in the block whose formula starts with the resource character are replaced
                ' by their values. Copies pasted elsewhere then keep the same numbers instead of
                ' recalculating against new positions.
                For Each c In 区域
                    If Mid(CStr(c.Formula), 1, 1) = StringResources.StringResources.GetString(43628) Then
                        c.Formula = c.Value
                    End If
                Next
            End If
            区域 = Nothing

            ' kbr is the single row just above the block. Excel shifts this reference as rows are
            ' inserted above it, and it is used later to put the block back in its original place.
            kbr = 临时数据.Offset(-1).Resize(1)
            zhrge = sht.Columns.Find(StringResources.StringResources.GetString(5794), , Microsoft.Office.Interop.Excel.XlFindLookIn.xlValues, , , Microsoft.Office.Interop.Excel.XlSearchDirection.xlPrevious)
            If zhrge IsNot Nothing Then
                CallByName(zhrge.EntireRow.Cells(1), StringResources.StringResources.GetString(13336), CallType.Method)
            End If
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False

            If cQCYY.Checked Then
                ' Manual breaks are deleted from the highest index down, because each deletion
                ' renumbers the breaks after it. If reading Type fails, the break is deleted
                ' anyway, and a failure there is ignored.
                For k = sht.HPageBreaks.Count To 1 Step -1
                    Try
                        If sht.HPageBreaks(k).Type = Microsoft.Office.Interop.Excel.XlPageBreak.xlPageBreakManual Then
                            sht.HPageBreaks(k).Delete()
                        End If
                    Catch ex1 As Exception
                        Try
                            sht.HPageBreaks(k).Delete()
                        Catch ex2 As Exception
                        End Try
                    End Try
                Next
            End If

            If cHZ.Checked Then
                sheetfw = Trim(ComboBox1.Text)
                ts1 = Trim(ComboBox2.Text)
                ' A manual break is added below each row between the titles and the row before the
                ' block whose cell in column sheetfw equals ts1 after trimming. The scan needs at
                ' least one such row, hence i > 后 + 2.
                If ts1 <> "" AndAlso i > 后 + 2 Then
                    With sht
                        For k = 后 + 1 To i - 2
                            区域 = .Range(sheetfw & k)
                            If Trim(CStr(区域.Value)).Equals(ts1) Then
                                sht.HPageBreaks.Add(区域.Offset(1, 0))
                            End If
                        Next
                    End With
                End If
            End If

            临时数据.Copy()
            ' The copied block is inserted at the first title row with an xlDown argument, which
            ' pushes the titles and everything below them downward. Because the 临时数据 reference
            ' moves too, the following Delete removes the original block.
            NewLateBinding.LateCall(查找标题.Rows(1), Nothing, StringResources.StringResources.GetString(124172), New Object() {Microsoft.Office.Interop.Excel.XlDirection.xlDown}, New String() {StringResources.StringResources.GetString(197916)}, Nothing, Nothing, True)
            临时数据.Delete()
            临时数据 = sht.Rows(前 & StringResources.StringResources.GetString(8970) & (前 + j - i))
            ' The print titles now cover the inserted block plus the shifted titles. For titles
            ' 1–3 and block 5–8, that is rows 1 through 3+8−5+1 = 7.
            sht.PageSetup.PrintTitleRows = StringResources.StringResources.GetString(50872) & 前 & StringResources.StringResources.GetString(132592) & (后 + j - i + 1)

            ' Breaks are read in page break preview, where Excel lays out automatic breaks as
            ' well. Entries that cannot be read are skipped, and hb ends up holding each break's
            ' row under the enlarged titles.
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.View = Microsoft.Office.Interop.Excel.XlWindowView.xlPageBreakPreview
            For zhsar = 1 To sht.HPageBreaks.Count
                Try
                    Dim pageBreak As Microsoft.Office.Interop.Excel.HPageBreak = sht.HPageBreaks(zhsar)
                    hb.Add(pageBreak.Location.Row)
                Catch ex As Exception
                End Try
            Next
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.View = Microsoft.Office.Interop.Excel.XlWindowView.xlNormalView

            临时数据.Copy()
            ' The block, now at the top, is pasted back as inserted cells directly below kbr,
            ' which restores the sheet's original order before the repeats are added.
            kbr.Offset(1).Insert(Microsoft.Office.Interop.Excel.XlDirection.xlUp)
            SetBusy(True)
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = hb.Count
            kbrs = 0
            ' Breaks are processed from the bottom up, so inserting at one break never shifts the
            ' row numbers of breaks not yet handled. kbrs counts the copies inserted.
            For k = hb.Count - 1 To 0 Step -1
                ProgressBar1.Value += 1
                Me.Refresh()
                Application.DoEvents()
                ' On cancel, the same resource-named method used after output is invoked on the
                ' active sheet, which is the working copy, with alerts suppressed, and the handler
                ' returns.
                If CancelRequested Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                    CallByName(Excel.ActiveSheet, StringResources.StringResources.GetString(38084), CallType.Method)
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    SetBusy(False)
                    Exit Sub
                End If
                临时数据.Copy()
                NewLateBinding.LateCall(sht.Rows(hb(k)), Nothing, StringResources.StringResources.GetString(124172), New Object() {Microsoft.Office.Interop.Excel.XlDirection.xlDown}, New String() {StringResources.StringResources.GetString(197916)}, Nothing, Nothing, True)
                kbrs += 1
            Next
            临时数据.Delete()
            sht.PageSetup.PrintTitleRows = StringResources.StringResources.GetString(50872) & 前 & StringResources.StringResources.GetString(132592) & 后

            ' On a WPS host with breaks added by value, each manual break is deleted and re-added
            ' one block height lower (j − i + 1 rows). Going from the last index keeps the
            ' remaining indexes valid.
            If ExcelExport.AddinGlobals.IsWpsHost AndAlso cHZ.Checked Then
                zhh = 0
                For k = sht.HPageBreaks.Count To 1 Step -1
                    If sht.HPageBreaks(k).Type = Microsoft.Office.Interop.Excel.XlPageBreak.xlPageBreakManual Then
                        zhh = sht.HPageBreaks(k).Location.Row
                        sht.HPageBreaks(k).Delete()
                        sht.HPageBreaks.Add(sht.Rows(zhh + (j - i) + 1))
                    End If
                Next
            End If

            If chkKY.Checked Then
                FormatPageBreakBorders()
            End If
            ExcelExport.AddinGlobals.ExcelApp.CutCopyMode = False
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            CallByName(Excel.Cells(1), StringResources.StringResources.GetString(13336), CallType.Method)
            hb = Nothing
            CallByName(CallByName(Excel.Cells(1), StringResources.StringResources.GetString(132600), CallType.Get), StringResources.StringResources.GetString(38084), CallType.Method)
            ' A conditional format is added on the first cell, using xlCellValue, xlEqual and the
            ' same resource value that the earlier check on that cell compares against.
            NewLateBinding.LateCall(CallByName(Excel.Cells(1), StringResources.StringResources.GetString(132600), CallType.Get), Nothing, StringResources.StringResources.GetString(8340), New Object() {Microsoft.Office.Interop.Excel.XlFormatConditionType.xlCellValue, Microsoft.Office.Interop.Excel.XlFormatConditionOperator.xlEqual, StringResources.StringResources.GetString(132656)}, New String() {StringResources.StringResources.GetString(8226), StringResources.StringResources.GetString(44668), StringResources.StringResources.GetString(44688)}, Nothing, Nothing, True)

            ' The print area is rebuilt from the original print area's columns and rows that end
            ' at j + zs·kbrs. For a block 5–7 (zs = 3) repeated at 4 breaks, that is 7 + 12 = 19.
            If yy <> "" Then
                查找区域 = sht.Range(yy)
                If 查找区域 IsNot Nothing Then
                    查找区域 = 查找区域.EntireColumn
                    查找区域 = ExcelExport.AddinGlobals.ExcelApp.Intersect(sht.Rows(StringResources.StringResources.GetString(56528) & (j + zs * kbrs)), 查找区域)
                    If 查找区域 IsNot Nothing Then
                        sht.PageSetup.PrintArea = 查找区域.Address(, , Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)
                    End If
                End If
            End If

            SetBusy(False)
            ' When the add-in globals are not initialized, the form closes here, but the output
            ' step below still runs.
            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            ts = False
            If Check1.Checked Then
                MsgBox(StringResources.StringResources.GetString(133234), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
            Else
                ' The sender's property, named by a resource, decides the output. One value opens
                ' a print preview; otherwise a WPS host or any Excel version other than 12 exports
                ' a PDF, and version 12 gets a message and a started process.
                sh = Excel.ActiveSheet
                If CallByName(sender, StringResources.StringResources.GetString(43576), CallType.Get) = StringResources.StringResources.GetString(526124) Then
                    sh.PrintPreview()
                ElseIf ExcelExport.AddinGlobals.IsWpsHost OrElse ExcelExport.AddinGlobals.ExcelVersion <> 12 Then
                    s = New System.Windows.Forms.SaveFileDialog()
                    zhll = ""
                    ' The saved folder is used as the dialog's starting directory only when its
                    ' key appears in the settings text. Each successful export saves the chosen
                    ' folder back.
                    If GetSettingsText(SettingsSource()).Contains(CStr(SettingKey(StringResources.StringResources.GetString(17186)))) Then
                        s.InitialDirectory = ExcelExport.AddinGlobals.ReadSetting(StringResources.StringResources.GetString(17186))
                    End If
                    s.Filter = StringResources.StringResources.GetString(527214)
                    s.Title = StringResources.StringResources.GetString(527252)
                    s.FileName = System.IO.Path.GetFileNameWithoutExtension(Excel.ActiveWorkbook.FullName)
                    If s.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        zhll = s.FileName
                        ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(17186), System.IO.Path.GetDirectoryName(zhll))
                        sh.ExportAsFixedFormat(Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, zhll)
                        ts = True
                    End If
                    s.Dispose()
                Else
                    xx = StringResources.StringResources.GetString(215660)
                    MsgBox(StringResources.StringResources.GetString(527072) & xx)
                    Process.Start(xx)
                End If
                ' After preview or export, the same resource-named method as the cancel path is
                ' invoked on the active sheet with alerts off. The success message appears only
                ' when a PDF was actually written.
                Excel.DisplayAlerts = False
                CallByName(Excel.ActiveSheet, StringResources.StringResources.GetString(38084), CallType.Method)
                Excel.DisplayAlerts = True
                If ts Then
                    MsgBox(StringResources.StringResources.GetString(527282), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                End If
            End If
            Excel = Nothing
        Catch ex As Exception
            ' On any failure, the working copy is removed, Excel's state is restored and the error
            ' is shown.
            If 工作副本 IsNot Nothing Then
                ' Deleting the copy may fail if it is already gone; that error is ignored so the
                ' state restore and the message still happen.
                Try
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                    工作副本.Delete()
                Catch ex3 As Exception
                End Try
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
            End If
            ExcelExport.AddinGlobals.RestoreExcelState()
            SetBusy(False)
            MsgBox(ex.Message, MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
        End Try
    End Sub
End Class
End Namespace
