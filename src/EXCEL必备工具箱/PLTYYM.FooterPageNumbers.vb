' Walks the grid's rows of folder and file names, opens each workbook whose name passes the
' extension checks, and writes a page-number footer into every worksheet that has printable pages.
' The footer's starting number is startPage plus cishu, a running total of pages already numbered.
' FilterBox decides whether that total carries over from one file to the next, and OverwriteCheck
' decides whether it carries over between sheets of the same file. Workbooks opened here are
' closed afterwards and saved only if a footer was written. Workbooks that were already open stay
' open.
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class PLTYYM
    Inherits Form

    Private _isClosing As Boolean

    Private Sub FooterButtonClick(sender As Object, e As EventArgs)
        Try
            If DataGrid.Rows.Count = 0 Then
                MsgBox("请先生成列表!", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then AddinGlobals.ExcelApp.Workbooks.Add()

            Dim ws As Microsoft.Office.Interop.Excel.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)
            Validation.ExcelHelper.ReleaseObject(ws, True)

            Dim gs As Boolean = False
            Dim kb As Boolean = False
            Dim saveChanges As Boolean = False

            Dim fileName As String = ""
            Dim folder As String = ""
            Dim lowerName As String = ""
            Dim ppath As String = ""

            Dim wb As Microsoft.Office.Interop.Excel.Workbook = Nothing
            ' With LimitBox at 5, startPage is 4. If OverwriteCheck is checked and the sheets have
            ' 3 and 2 pages, they get 4 and 7.
            Dim startPage As Integer = CInt(LimitBox.Value - 1)
            Dim mystr As String = ""
            Dim cishu As Integer = 0

            ' The True list is compared against full paths and the False list against bare file
            ' names in the checks below.
            Dim allDataFiles As List(Of String) = Validation.ExcelHelper.GetOpenWorkbookNames(True)
            Dim duplicates As List(Of String) = Validation.ExcelHelper.GetOpenWorkbookNames(False)

            Dim ppage As Microsoft.Office.Interop.Excel.PageSetup

            DataGrid.Enabled = False
            AddinGlobals.ExcelApp.ScreenUpdating = False
            AddinGlobals.ExcelApp.AskToUpdateLinks = False

            SetControlsEnabled(True)
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = DataGrid.Rows.Count

            For i As Integer = 0 To DataGrid.Rows.Count - 1
                gs = False
                saveChanges = False

                DataGrid.Rows(i).Selected = True
                If i > 15 Then DataGrid.FirstDisplayedScrollingRowIndex = i

                ' With FilterBox unchecked, numbering restarts for each file. With it checked,
                ' cishu keeps growing across files.
                If Not FilterBox.Checked Then cishu = 0

                ProgressBar1.Value = ProgressBar1.Value + 1
                ' DoEvents lets pending form events run, so a close request can set _isClosing
                ' before the check below.
                Application.DoEvents()

                If _isClosing Then
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If

                folder = CStr(DataGrid(0, i).Value)
                If folder <> "" Then
                    ' Appends the resource string unless the folder already ends with it, so that
                    ' folder & fileName forms one path.
                    If Strings.Right(folder, 1) <> StringResources.StringResources.GetString(400) Then
                        folder = folder & StringResources.StringResources.GetString(400)
                    End If
                End If

                fileName = CStr(DataGrid(1, i).Value)
                lowerName = LCase(fileName)
                ppath = folder & fileName

                ' Skips names whose first two characters match the resource string.
                If Strings.Left(lowerName, 2) = StringResources.StringResources.GetString(16850) Then Continue For

                ' A WPS host also accepts a three-character suffix. Both hosts accept a
                ' four-character suffix, either at the end or just before a final extra character.
                If AddinGlobals.IsWpsHost Then
                    If Strings.Right(lowerName, 3) = StringResources.StringResources.GetString(41806) Or Strings.Right(lowerName, 4) = StringResources.StringResources.GetString(41816) Or Strings.Left(Strings.Right(lowerName, 5), 4) = StringResources.StringResources.GetString(41816) Then
                        gs = True
                    End If
                Else
                    If Strings.Right(lowerName, 4) = StringResources.StringResources.GetString(41816) Or Strings.Left(Strings.Right(lowerName, 5), 4) = StringResources.StringResources.GetString(41816) Then
                        gs = True
                    End If
                End If

                If Not gs Then Continue For

                ' A workbook already open at this exact path is reused. Excel cannot hold two
                ' workbooks with the same name, so one open under this name from another folder is
                ' reported and skipped.
                If allDataFiles.Contains(ppath) Then
                    wb = AddinGlobals.ExcelApp.Workbooks(IO.Path.GetFileName(ppath))
                ElseIf duplicates.Contains(IO.Path.GetFileName(ppath)) Then
                    MsgBox(StringResources.StringResources.GetString(12990) & IO.Path.GetFileName(ppath) & StringResources.StringResources.GetString(13066) & ppath & StringResources.StringResources.GetString(13076), MsgBoxStyle.Critical, "提示")
                    Continue For
                Else
                    Try
                        wb = AddinGlobals.ExcelApp.Workbooks.Open(ppath, False)
                    Catch ex As Exception
                        ' Open failures whose message contains the resource text are skipped
                        ' silently. Any other failure also calls InitializeSettings before
                        ' skipping.
                        If Not ex.Message.Contains(StringResources.StringResources.GetString(13168)) Then
                            InitializeSettings()
                        End If
                        Continue For
                    End Try
                End If

                ' Briefly setting TopMost pulls the form back in front after Excel has taken focus
                ' to open the workbook.
                Me.TopMost = True
                Me.Activate()
                Me.TopMost = False

                Try
                For Each ws In wb.Worksheets
                    ppage = ws.PageSetup

                    ' Sheets with no print pages get no footer and do not advance cishu.
                    If ppage.Pages.Count > 0 Then
                        ' Unchecked, every sheet starts again at startPage.
                        If Not OverwriteCheck.Checked Then cishu = 0

                        ' All three positions are cleared so that only the chosen radio position
                        ' holds the new footer.
                        ppage.LeftFooter = ""
                        ppage.CenterFooter = ""
                        ppage.RightFooter = ""

                        mystr = StringResources.StringResources.GetString(42054) & GetZtCombo(Me).Text & StringResources.StringResources.GetString(42062) & CStr(DepthBox.Value) & SummaryOne.Text & StringResources.StringResources.GetString(42076) & (startPage + cishu) & StringResources.StringResources.GetString(7406) & SummaryTwo.Text

                        If RadioOptionOne.Checked Then ppage.LeftFooter = mystr
                        If RadioOptionTwo.Checked Then ppage.CenterFooter = mystr
                        If RadioOptionThree.Checked Then ppage.RightFooter = mystr

                        ' Adding this sheet's page count makes the next sheet or file continue
                        ' where this one ended.
                        cishu = cishu + ppage.Pages.Count
                        kb = True
                        saveChanges = True
                    End If

                    ppage = Nothing
                Next
                Catch
                    If Not allDataFiles.Contains(wb.FullName) Then wb.Close(False)
                    Throw
                End Try

                ' saveChanges is True only when at least one sheet in this workbook received a
                ' footer.
                If Not allDataFiles.Contains(wb.FullName) Then
                    wb.Close(saveChanges)
                End If
            Next

            AddinGlobals.ExcelApp.AskToUpdateLinks = True
            AddinGlobals.ExcelApp.ScreenUpdating = True
            DataGrid.Enabled = True
            SetControlsEnabled(False)

            ' kb selects the message, and it is True if any sheet in any file was given a footer.
            MsgBox(IIf(kb, StringResources.StringResources.GetString(42088), StringResources.StringResources.GetString(42122)), MsgBoxStyle.Information, "提示")

            If Not AddinGlobals.IsInitialized Then Me.Activate()
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
            DataGrid.Enabled = True
            AddinGlobals.ExcelApp.DisplayAlerts = True
            AddinGlobals.ExcelApp.AskToUpdateLinks = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, "提示")
        End Try
    End Sub

End Class
End Namespace
