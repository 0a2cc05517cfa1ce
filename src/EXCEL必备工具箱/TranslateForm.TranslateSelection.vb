' Translates the text of the selected cells on the active worksheet through one of three web
' translation routines, then writes each result back into the cell or into the cell to its right.
' The button handler first checks the workbook, selection, sheet protection and cell count, then
' reads the language codes and options from the form and backs up the range. On the Bing route it
' downloads one page up front and extracts values that every later request carries. It then walks
' the cells, pumping the message loop so the form's busy and cancel flags can take effect, and
' restores Excel's settings at the end.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Class TranslateForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception anywhere in the run lands in the single Catch block, so a failed web request
    ''' or a failed parse stops the whole loop rather than just one cell.
    ''' </summary>
    Private Sub TranslateButtonClick(sender As Object, e As EventArgs)
        Dim ws As Excel.Worksheet
        Dim rng As Excel.Range
        Dim cellCount As Long
        Dim doneCells As List(Of String)
        Dim content As String
        Dim fromLang As String, toLang As String
        Dim useYouDao As Boolean, useGoogle As Boolean
        Dim secondMatch As String, firstMatch As String, token As String, tokenKey As String, url As String
        Dim responseStream As Stream
        Dim page As String, paramsMatch As String
        Dim cell As Excel.Range
        Dim writeToRight As Boolean, useBing As Boolean
        Dim cellValue As Object
        Dim address As String
        Try
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Exit Sub
            End If
            ' The loop polls this flag after each DoEvents call and closes the form once it has
            ' been cleared.
            _isBusy = True
            If RadioGoogle.Checked Then
                If MsgBox("", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            If ComboBox1.Text = ComboBox2.Text Then
                MsgBox("", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            If RadioYouDao.Checked Then
                If MsgBox("", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> "" Then
                MsgBox("", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            ws = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            rng = CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Excel.Range)
            ' Intersecting with UsedRange limits the work to populated rows and columns, so
            ' selecting a whole column does not visit a million empty cells; a selection that lies
            ' wholly outside the used area yields Nothing.
            rng = ExcelExport.AddinGlobals.ExcelApp.Intersect(ws.UsedRange, rng)
            If rng Is Nothing Then
                MsgBox("", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            If ws.ProtectContents Then
                MsgBox("", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            ' More than 10000 cells needs explicit confirmation, because each non-empty cell costs
            ' one web request.
            cellCount = Validation.ExcelHelper.CountCells(rng)
            If cellCount > 10000 Then
                If MsgBox(String.Format("", cellCount), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            ' Holds the A1 addresses of cells already overwritten in right-hand mode, so the loop
            ' does not translate its own output again.
            doneCells = New List(Of String)
            content = ""
            address = ""
            cellValue = Nothing
            fromLang = _currentLanguages(ComboBox1.Text)
            toLang = _currentLanguages(ComboBox2.Text)
            writeToRight = RadioEngineTwo.Checked
            useYouDao = RadioYouDao.Checked
            useGoogle = RadioGoogle.Checked
            useBing = RadioBing.Checked
            SetRunningState(True)
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = CInt(cellCount)
            ' A fresh cookie container is created for each run, so no session state carries over
            ' from an earlier translation.
            _cookieJar = New CookieContainer()
            ' The range is backed up before any cell is changed, so the original values can be
            ' recovered.
            SheetExport.ExcelSheetExporter.BackupRange(rng, 0)
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            secondMatch = ""
            firstMatch = ""
            token = ""
            tokenKey = ""
            If useBing Then
                url = ""
                _webClient = New WebClient()
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                _webClient.Headers.Add("", "")
                responseStream = _webClient.OpenRead(url)
                Using reader As New StreamReader(responseStream)
                    page = reader.ReadToEnd()
                End Using
                firstMatch = New Regex("", RegexOptions.IgnoreCase).Match(page).Value
                secondMatch = New Regex("", RegexOptions.IgnoreCase).Match(page).Value
                paramsMatch = New Regex("", RegexOptions.IgnoreCase).Match(page).Value
                ' The match is split on its first comma; for a match of 123,"abc" tokenKey becomes
                ' 123 and token becomes "abc", and the Mid call below strips the first and last
                ' characters to leave abc. A match without a comma makes index 1 throw, which ends
                ' the run through the Catch.
                tokenKey = paramsMatch.Split(","c)(0)
                token = paramsMatch.Split(","c)(1)
                token = Mid(token, 2, Len(token) - 2)
            End If
            For Each cell In rng
                ProgressBar1.Value += 1
                ' DoEvents lets clicks on the form run during the loop, which is the only way the
                ' busy and cancel flags can change mid-run.
                Application.DoEvents()
                If Not _isBusy Then
                    Me.Close()
                End If
                If _cancelRequested Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If
                ' Example for selection A1:B1: A1's translation goes into B1, and B1 is recorded
                ' here. When the loop then reaches B1, it is skipped instead of being translated a
                ' second time.
                If writeToRight Then
                    address = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                    If doneCells.Contains(address) Then
                        Continue For
                    End If
                End If
                If cell IsNot Nothing Then
                    cellValue = cell.Value
                    If Not IsNullOrEmptyValue(cellValue) Then
                        content = Trim(CStr(cellValue))
                        If content <> "" Then
                            ' Text is URL-encoded once here, before any engine sees it.
                            content = Uri.EscapeDataString(content)
                        End If
                        ' The engines are tested in turn, and each one receives the previous
                        ' content, so an engine that is not selected leaves the escaped text
                        ' untouched.
                        If useYouDao Then
                            content = TranslateYouDao(fromLang, toLang, content)
                        End If
                        If useGoogle Then
                            content = Translate(fromLang, toLang, content)
                        End If
                        If useBing Then
                            content = RequestTranslation(fromLang, toLang, content, secondMatch, firstMatch, token, tokenKey)
                        End If
                        If content <> "" Then
                            content = Trim(content)
                        End If
                        If writeToRight Then
                            cell = cell.Offset(0, 1)
                            doneCells.Add(cell.Address(False, False, Excel.XlReferenceStyle.xlA1))
                        End If
                        cell.Value = content
                    End If
                End If
            Next
            If useBing Then
                _webClient.Dispose()
            End If
            ' These settings are restored on the normal path; the Catch path only calls
            ' ClearErrorState.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
            SetRunningState(False)
            OpenUrl("")
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            MsgBox("", MsgBoxStyle.Information, "")
        Catch ex As Exception
            ClearErrorState()
        End Try
    End Sub
End Class
End Namespace
