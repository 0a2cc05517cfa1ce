' Sends one mail-merge message per data row of the active worksheet through
' AppContext.ErrorReporter.SendMail. ExportSheetData first builds a text for each column from the
' header row, and from the row above it when the title and header rows differ. It then finds the
' name, address, copy and attachment columns by matching that text, trims trailing summary rows
' and asks the user to confirm twice. For each row that is not skipped as hidden, it builds a body
' either as label/value lines or as table markup and sends it. The table's title and header rows
' are built once and reused for every row, and sends are spaced by a delay. A setting is blanked
' while sending and restored in Finally, and a send log can be written to the desktop at the end.
Imports System.IO
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class DocumentPropertiesForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Event-handler signature; sender and e are not read. All state lives in locals, so each
        ''' run starts fresh except for the form controls it reads and updates.
        ''' </summary>
        Private Sub ExportSheetData(sender As Object, e As EventArgs)
            Dim sheet As Excel.Worksheet
            Dim periodText As String
            Dim nameHeader As String
            Dim subjectSuffix As String
            Dim useTable As Boolean
            Dim titleRow As Integer
            Dim headerRow As Integer
            Dim lastRow As Integer
            Dim lastColumn As Integer
            Dim nameCol As Integer
            Dim emailCol As Integer
            Dim ccCol As Integer
            Dim attachCol As Integer
            Dim cellText As String
            Dim mergedTitle As String
            ' Header text used only for matching columns: it has three resource substrings
            ' removed, so it can be compared against the name header and the address, copy and
            ' attachment aliases.
            Dim headers As List(Of String)
            ' Header text used as display labels in the message body: only the first substring is
            ' removed, and a merged group title from the row above is kept as a prefix. Index i
            ' holds column i+1.
            Dim fullHeaders As List(Of String)
            Dim headerCell As Excel.Range
            Dim aboveCell As Excel.Range
            ' Filled by one bulk read starting at A1, so data(r, c) is the value of sheet row r,
            ' column c, with both indices 1-based.
            Dim data As Object(,)
            Dim hasEmail As Boolean
            Dim altStyle As Boolean
            ' Only filled when the hidden-rows option is checked; rows listed here are neither
            ' counted, sent nor logged.
            Dim hiddenRows As List(Of Integer)
            Dim hiddenColumns As List(Of Integer)
            ' Holds the setting's value from before the run so Finally can put it back.
            Dim savedSetting As String
            Dim sendLog As String
            Dim sentCount As Integer
            Dim cellValue As Object
            Dim titleHtml As String
            Dim headerHtml As String
            Dim periodValue As Object
            Dim header As String
            Dim personName As String
            Dim mailTo As String
            Dim mailCc As String
            Dim mailAttachment As String
            Dim body As String
            Dim delaySeconds As Integer
            Dim numberFormat As String
            Dim rowHtml As String
            Dim doneMerges As List(Of String)
            Dim cell As Excel.Range
            Dim mergeArea As Excel.Range
            Dim rowSpan As String
            Dim colSpan As String
            Dim spanCount As Integer
            Dim cellFormat As String
            Dim logPath As String
            Dim failCount As Integer
            Dim subject As String

            Try
                ' With no open workbook there is no active sheet to read, so the run stops before
                ' touching ActiveSheet.
                If AppContext.ErrorReporter.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(StringResources.StringResources.GetString(79592), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If

                sheet = AppContext.ErrorReporter.ExcelApp.ActiveSheet
                periodText = ""
                ' An empty period box means no period text, so subjects and bodies get nothing
                ' appended for it.
                If tRQ.Text <> "" Then
                    If Not IsValidRangeAddress(tRQ.Text) Then
                        MsgBox(StringResources.StringResources.GetString(79616), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        Exit Sub
                    End If
                    ' Only the first cell of the given range is used, even when the address covers
                    ' several cells.
                    periodValue = CType(sheet.Range(tRQ.Text).Cells(1), Excel.Range).Value
                    If IsDate(periodValue) Then
                        ' A date becomes its year number and month number, each followed by a
                        ' separator resource. Month returns an Integer, so March gives "3" with no
                        ' zero padding.
                        periodText = Year(CDate(periodValue)).ToString() & StringResources.StringResources.GetString(79684) & Month(CDate(periodValue)).ToString() & StringResources.StringResources.GetString(79690)
                    Else
                        periodText = CStr(periodValue)
                    End If
                    ' Both date and non-date values are wrapped in the same prefix and suffix
                    ' resources.
                    periodText = StringResources.StringResources.GetString(7862) & periodText & StringResources.StringResources.GetString(52434)
                End If

                ' The name header is required because it is matched against the trimmed, stripped
                ' header texts to find the person's column.
                nameHeader = Trim(txtNameHeader.Text)
                If nameHeader = "" Then
                    MsgBox(StringResources.StringResources.GetString(79696), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If

                subjectSuffix = txtSubject.Text
                ' When the subject box still holds the placeholder text, a default suffix resource
                ' is used instead.
                If subjectSuffix = StringResources.StringResources.GetString(77222) Then
                    subjectSuffix = StringResources.StringResources.GetString(79744)
                End If
                useTable = chkHX.Checked
                titleRow = CInt(numTitleRow.Value)
                headerRow = CInt(nBT2.Value)
                lastRow = SheetNameHelper.ExcelHelper.GetLastRow(sheet, 0)
                lastColumn = GetLastColumn(sheet)
                nameCol = 0
                emailCol = 0
                ccCol = 0
                attachCol = 0
                cellText = ""
                mergedTitle = ""
                headers = New List(Of String)
                fullHeaders = New List(Of String)
                headerCell = Nothing
                aboveCell = Nothing

                ' Two-row header: each column combines text from the header row and from the row
                ' directly above it (headerRow - 1), not from titleRow.
                If titleRow <> headerRow Then
                    For jm As Integer = 1 To lastColumn
                        cellText = ""
                        mergedTitle = ""
                        headerCell = sheet.Cells(headerRow, jm)
                        If headerCell.MergeCells = False Then
                            ' Only consulted when the header cell itself is unmerged. A merged
                            ' header cell takes its text from its own merge area instead.
                            aboveCell = sheet.Cells(headerRow - 1, jm)
                            If aboveCell.MergeCells = False Then
                                If aboveCell.Value IsNot Nothing Then
                                    ' Text of an unmerged cell above goes straight into cellText,
                                    ' so it reaches both lists. For example, "A" above "B" yields
                                    ' "AB" in headers and fullHeaders.
                                    cellText = Trim(CStr(aboveCell.Value))
                                End If
                            Else
                                ' A merged cell above, such as a group title spanning several
                                ' columns, is read from the merge area's first cell. Its text goes
                                ' only into mergedTitle, which later prefixes fullHeaders but
                                ' never headers.
                                mergedTitle = Trim(CStr(CallByName(aboveCell.MergeArea.Cells(1), StringResources.StringResources.GetString(21678), CallType.Get)))
                                If mergedTitle <> "" Then
                                    ' The group title gets the first substring removed and a
                                    ' separator resource appended. For "Pay" above "Base",
                                    ' fullHeaders holds "Pay" plus the separator plus "Base",
                                    ' while headers holds just "Base".
                                    mergedTitle = mergedTitle.Replace(StringResources.StringResources.GetString(79756), "") & StringResources.StringResources.GetString(26536)
                                End If
                            End If
                            If headerCell.Value IsNot Nothing Then
                                cellText = cellText & Trim(CStr(headerCell.Value))
                            End If
                        Else
                            ' A merged header cell, for example one spanning both header rows,
                            ' uses its top-left cell's text and gets no group prefix.
                            headerCell = headerCell.MergeArea.Cells(1)
                            cellText = Trim(CStr(headerCell.Value))
                            If cellText Is Nothing Then
                                cellText = ""
                            End If
                        End If
                        If cellText <> "" Then
                            cellText = cellText.Replace(StringResources.StringResources.GetString(79756), "")
                        End If
                        If cellText <> "" Then
                            fullHeaders.Add(mergedTitle & cellText)
                        Else
                            ' An empty entry keeps list positions aligned with column numbers even
                            ' for blank headers.
                            fullHeaders.Add("")
                        End If
                        If cellText <> "" Then
                            ' The next two removals apply only to the matching text, so
                            ' decorations in a header do not prevent it from matching the
                            ' configured names.
                            cellText = cellText.Replace(StringResources.StringResources.GetString(7406), "")
                        End If
                        If cellText <> "" Then
                            cellText = cellText.Replace(StringResources.StringResources.GetString(79762), "")
                        End If
                        headers.Add(cellText)
                    Next
                Else
                    ' Single-row header: each column's text is read through a property named by a
                    ' resource string.
                    For jk As Integer = 1 To lastColumn
                        cellText = Trim(CStr(CallByName(sheet.Cells(headerRow, jk), StringResources.StringResources.GetString(21678), CallType.Get)))
                        If cellText Is Nothing Then
                            cellText = ""
                        End If
                        If cellText <> "" Then
                            cellText = cellText.Replace(StringResources.StringResources.GetString(79756), "")
                        End If
                        fullHeaders.Add(cellText)
                        If cellText <> "" Then
                            cellText = cellText.Replace(StringResources.StringResources.GetString(7406), "")
                        End If
                        If cellText <> "" Then
                            cellText = cellText.Replace(StringResources.StringResources.GetString(79762), "")
                        End If
                        headers.Add(cellText)
                    Next
                End If

                ' A column is matched by its stripped header text. When several columns match the
                ' same role, the rightmost one wins because later matches overwrite earlier ones.
                ' The name case is tested first, so a header equal to the name header is never
                ' taken as an address column.
                For jo As Integer = 1 To headers.Count
                    cellText = headers(jo - 1)
                    header = cellText
                    Select Case header
                        Case nameHeader
                            nameCol = jo
                        Case StringResources.StringResources.GetString(78302), StringResources.StringResources.GetString(79768), StringResources.StringResources.GetString(79778)
                            emailCol = jo
                        Case StringResources.StringResources.GetString(78324), StringResources.StringResources.GetString(79786)
                            ccCol = jo
                        Case StringResources.StringResources.GetString(78344), StringResources.StringResources.GetString(79794)
                            attachCol = jo
                    End Select
                Next

                ' Both the name and address columns are required; copy and attachment columns are
                ' optional and stay 0 when absent.
                If nameCol = 0 Then
                    MsgBox(StringResources.StringResources.GetString(79802) & nameHeader & StringResources.StringResources.GetString(79832), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If
                If emailCol = 0 Then
                    MsgBox(StringResources.StringResources.GetString(79876), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If

                ' Builds a summary of the detected columns, using column letters from the helper.
                ' Copy and attachment entries appear only when those columns were found.
                cellText = String.Format(nameHeader & StringResources.StringResources.GetString(79982), SheetNameHelper.ExcelHelper.ColumnIndexToLetters(nameCol), SheetNameHelper.ExcelHelper.ColumnIndexToLetters(emailCol)) & StringResources.StringResources.GetString(28186)
                If ccCol > 0 Then
                    cellText = cellText & String.Format(StringResources.StringResources.GetString(80020), SheetNameHelper.ExcelHelper.ColumnIndexToLetters(ccCol)) & StringResources.StringResources.GetString(28186)
                End If
                If attachCol > 0 Then
                    cellText = cellText & String.Format(StringResources.StringResources.GetString(80044), SheetNameHelper.ExcelHelper.ColumnIndexToLetters(attachCol)) & StringResources.StringResources.GetString(28186)
                End If
                ' Any answer other than Yes cancels before any sheet data is read in bulk.
                If MsgBox(StringResources.StringResources.GetString(80068) & cellText & StringResources.StringResources.GetString(80104), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.StringResources.GetString(380)) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                ' One bulk read avoids a COM call per cell in the row loops below. Formatting and
                ' hidden state are still read per cell later.
                data = sheet.Range(sheet.Cells(1, 1), sheet.Cells(lastRow, lastColumn)).Value

                ' Trims summary rows from the bottom up. Scanning stops at the first row with a
                ' non-empty address. A row with an empty address is dropped only if its name,
                ' after a substring is removed, is empty or one of four label resources. For
                ' example, two bottom rows with no address and names "" and a total label reduce
                ' lastRow by 2.
                For jr As Integer = lastRow To headerRow + 1 Step -1
                    If CStr(data(jr, emailCol)) <> "" Then
                        Exit For
                    End If
                    cellText = CStr(data(jr, nameCol))
                    If Len(cellText) > 0 Then
                        cellText = cellText.Replace(StringResources.StringResources.GetString(7406), "")
                    End If
                    Select Case cellText
                        Case "", StringResources.StringResources.GetString(78892), StringResources.StringResources.GetString(80118), StringResources.StringResources.GetString(80126), StringResources.StringResources.GetString(80134)
                            lastRow = lastRow - 1
                        Case Else
                            Exit For
                    End Select
                Next

                ' If every row below the header was trimmed, there is nothing to send.
                If lastRow = headerRow Then
                    MsgBox(StringResources.StringResources.GetString(80142) & nameHeader & StringResources.StringResources.GetString(80172), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If

                hasEmail = False
                ' At least one remaining address must contain the marker resource. The same marker
                ' decides later whether each individual row is sent.
                For jt As Integer = lastRow To headerRow + 1 Step -1
                    cellText = CStr(data(jt, emailCol))
                    If cellText Is Nothing Then
                        cellText = ""
                    End If
                    If cellText.Contains(StringResources.StringResources.GetString(80196)) Then
                        hasEmail = True
                        Exit For
                    End If
                Next
                If Not hasEmail Then
                    MsgBox(StringResources.StringResources.GetString(80202) & SheetNameHelper.ExcelHelper.ColumnIndexToLetters(emailCol) & StringResources.StringResources.GetString(80212), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If

                altStyle = chkCSBG.Checked
                hiddenRows = New List(Of Integer)
                hiddenColumns = New List(Of Integer)
                ' Hidden state is checked through a property named by a resource string. Rows are
                ' checked only below the header; columns are checked across the full width.
                If chkHLYC.Checked Then
                    For jv As Integer = headerRow + 1 To lastRow
                        If CBool(CallByName(sheet.Rows(jv), StringResources.StringResources.GetString(38530), CallType.Get)) Then
                            hiddenRows.Add(jv)
                        End If
                    Next
                    For jx As Integer = 1 To lastColumn
                        If CBool(CallByName(sheet.Columns(jx), StringResources.StringResources.GetString(38530), CallType.Get)) Then
                            hiddenColumns.Add(jx)
                        End If
                    Next
                End If

                ' The count offered for confirmation excludes hidden rows but still includes rows
                ' whose address will fail the marker test. For example, headerRow 2, lastRow 12
                ' and one hidden row gives 9.
                If MsgBox(StringResources.StringResources.GetString(80252) & CStr(lastRow - headerRow - hiddenRows.Count) & StringResources.StringResources.GetString(80270), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.StringResources.GetString(380)) = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' This setting is blanked for the whole run. It is put back in the Finally block,
                ' however the run ends.
                savedSetting = AppContext.ErrorReporter.ReadSetting(StringResources.StringResources.GetString(80292))
                ' The setting is blanked only if it had a value. Finally restores it under the
                ' same condition, so an empty value is never written back.
                If savedSetting <> "" Then
                    AppContext.ErrorReporter.SaveSetting(StringResources.StringResources.GetString(80292), "")
                End If
                sendLog = ""
                sentCount = 0
                failCount = 0
                cellValue = Nothing
                TS.Text = ""
                TS.ForeColor = Color.Red
                ' The sending controls are switched here, then switched back with False after the
                ' loop.
                SetControlsEnabled(True)
                ProgressBar1.Minimum = 0
                ' The maximum equals the number of data rows, so Value runs from 1 up to the
                ' maximum as dataRow advances.
                ProgressBar1.Maximum = lastRow - headerRow
                ' Both strings start empty for each run. The table branch fills them on its first
                ' pass and reuses them for every later message.
                titleHtml = ""
                headerHtml = ""

                For dataRow As Integer = headerRow + 1 To lastRow
                    ProgressBar1.Value = dataRow - headerRow
                    If Not hiddenRows.Contains(dataRow) Then
                        ' Invokes a row method named by a resource string so the row being
                        ' processed is visible to the user.
                        CallByName(sheet.Rows(dataRow), StringResources.StringResources.GetString(13336), CallType.Method)
                        ' DoEvents lets the form handle a close request. _isClosing is then
                        ' checked so the loop can stop between rows.
                        Application.DoEvents()
                        If _isClosing Then
                            ' On close, three Excel application flags are reset before leaving.
                            ' Finally still runs and restores the saved setting.
                            AppContext.ErrorReporter.ExcelApp.ScreenUpdating = True
                            AppContext.ErrorReporter.ExcelApp.DisplayAlerts = True
                            AppContext.ErrorReporter.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If

                        ' Address fields below are read with the helper's first flag set to True.
                        ' The name and other fields use False.
                        personName = CStr(SheetNameHelper.ExcelHelper.ReadCellValue(data(dataRow, nameCol), False, False))
                        ' The subject combines the person's name, the subject suffix and the
                        ' period text; the body's opening repeats the same three parts.
                        subject = personName & subjectSuffix & periodText
                        mailTo = CStr(SheetNameHelper.ExcelHelper.ReadCellValue(data(dataRow, emailCol), True, False))
                        If mailTo Is Nothing Then
                            mailTo = ""
                        End If
                        mailCc = ""
                        If ccCol > 0 Then
                            mailCc = CStr(SheetNameHelper.ExcelHelper.ReadCellValue(data(dataRow, ccCol), True, False))
                        End If
                        mailAttachment = ""
                        If attachCol > 0 Then
                            mailAttachment = CStr(SheetNameHelper.ExcelHelper.ReadCellValue(data(dataRow, attachCol), True, False))
                        End If

                        ' Rows without an address containing the marker are not sent; they only
                        ' add a line to the log in the Else branch.
                        If mailTo <> "" AndAlso mailTo.Contains(StringResources.StringResources.GetString(80196)) Then
                            body = ""
                            ' altStyle switches two style fragments of the opening, and the second
                            ' is omitted entirely when altStyle is off.
                            body = CStr(StringResources.StringResources.GetString(80378) & IIf(altStyle, StringResources.StringResources.GetString(21820), StringResources.StringResources.GetString(64858)) & StringResources.StringResources.GetString(80500) & IIf(altStyle, StringResources.StringResources.GetString(80512), "") & StringResources.StringResources.GetString(80558) & personName & subjectSuffix & StringResources.StringResources.GetString(80598) & periodText & StringResources.StringResources.GetString(80630) & StringResources.StringResources.GetString(28186))

                            If Not useTable Then
                                ' Label/value mode: the first line always shows the name header
                                ' and the raw trimmed name cell, which is not passed through
                                ' ReadCellValue.
                                body = CStr(body & StringResources.StringResources.GetString(80670) & IIf(altStyle, StringResources.StringResources.GetString(80682), "") & StringResources.StringResources.GetString(80720) & nameHeader & StringResources.StringResources.GetString(80772) & Trim(CStr(data(dataRow, nameCol))) & StringResources.StringResources.GetString(80808) & StringResources.StringResources.GetString(28186))
                                ' fullHeaders.Count equals lastColumn. Each visible column is
                                ' listed except the name, address, copy and attachment columns. A
                                ' 0 for an absent copy or attachment column never matches a real
                                ' column.
                                For col As Integer = 1 To fullHeaders.Count
                                    If Not hiddenColumns.Contains(col) Then
                                        If col <> nameCol AndAlso col <> emailCol AndAlso col <> ccCol AndAlso col <> attachCol Then
                                            ' Labels come from fullHeaders, so a merged group
                                            ' title stays in front of the column's own text.
                                            cellText = Trim(CStr(SheetNameHelper.ExcelHelper.ReadCellValue(fullHeaders(col - 1), False, False)))
                                            cellValue = SheetNameHelper.ExcelHelper.ReadCellValue(data(dataRow, col), False, False)
                                            ' Only string values get the same substitution of one
                                            ' resource substring for another that is used on table
                                            ' header text.
                                            If TypeName(cellValue) = StringResources.StringResources.GetString(10292) Then
                                                If cellValue <> "" Then
                                                    cellValue = CallByName(cellValue, StringResources.StringResources.GetString(80840), CallType.Get, StringResources.StringResources.GetString(79756), StringResources.StringResources.GetString(80858))
                                                End If
                                            End If
                                            ' The cell's number format is read per cell because
                                            ' the bulk array holds values only.
                                            numberFormat = CStr(CallByName(sheet.Cells(dataRow, col), StringResources.StringResources.GetString(80872), CallType.Get))
                                            ' A numeric, non-string value is formatted with a
                                            ' pattern resource plus a suffix resource, unless the
                                            ' cell's format equals the marker resource. Everything
                                            ' else is converted to a string.
                                            If IsNumeric(cellValue) AndAlso TypeName(cellValue) <> StringResources.StringResources.GetString(10292) AndAlso numberFormat <> StringResources.StringResources.GetString(80196) Then
                                                cellValue = Format(cellValue, StringResources.StringResources.GetString(38856)) & StringResources.StringResources.GetString(10510)
                                            Else
                                                cellValue = CStr(cellValue)
                                            End If
                                            ' A column is emitted when it has a label, or when it
                                            ' has a value that is neither empty nor a placeholder
                                            ' resource. Unlabeled blank columns are therefore
                                            ' dropped from the body.
                                            If cellText <> "" OrElse (cellValue <> StringResources.StringResources.GetString(80910) AndAlso cellValue <> "") Then
                                                body = CStr(body & StringResources.StringResources.GetString(80924) & cellText & StringResources.StringResources.GetString(80952) & cellValue & StringResources.StringResources.GetString(81014) & StringResources.StringResources.GetString(28186))
                                            End If
                                        End If
                                    End If
                                Next
                            Else
                                rowHtml = ""
                                doneMerges = New List(Of String)
                                cell = Nothing
                                mergeArea = Nothing
                                rowSpan = ""
                                colSpan = ""
                                spanCount = 0
                                ' The title and header markup is built on the first row sent in
                                ' table mode and then reused, so later merges or header edits
                                ' during the run are not seen.
                                If titleHtml = "" AndAlso headerHtml = "" Then
                                    ' The outer loop walks columns left to right and the inner
                                    ' loop walks the header rows. Each row's markup therefore
                                    ' accumulates its cells in column order.
                                    For tableCol As Integer = 1 To lastColumn
                                        If Not hiddenColumns.Contains(tableCol) Then
                                            For tableRow As Integer = titleRow To headerRow
                                                rowSpan = ""
                                                colSpan = ""
                                                spanCount = 0
                                                cellText = ""
                                                cell = sheet.Cells(tableRow, tableCol)
                                                If cell.MergeCells = False Then
                                                    cellText = Trim(CStr(SheetNameHelper.ExcelHelper.ReadCellValue(cell.Value, False, False)))
                                                    If cellText <> "" Then
                                                        cellText = cellText.Replace(StringResources.StringResources.GetString(79756), StringResources.StringResources.GetString(80858))
                                                    End If
                                                    ' An unmerged header cell is always emitted, even
                                                    ' when empty, so the column count stays aligned with
                                                    ' the data rows.
                                                    cellText = StringResources.StringResources.GetString(81040) & cellText & StringResources.StringResources.GetString(81052)
                                                Else
                                                    mergeArea = cell.MergeArea
                                                    ' A merge is emitted once, at the first cell met in
                                                    ' column order. Its other cells produce empty text
                                                    ' and add nothing, which keeps spanned positions
                                                    ' from being duplicated.
                                                    If Not doneMerges.Contains(mergeArea.Address) Then
                                                        doneMerges.Add(mergeArea.Address)
                                                        If tableRow = titleRow Then
                                                            ' For a merge first met on the title row, its last
                                                            ' row is read through a property named by a resource
                                                            ' string. If the merge reaches headerRow, a row-span
                                                            ' attribute is added. For example, with title row 1
                                                            ' and header row 2, a merge over A1:A2 gets the
                                                            ' attribute and column A contributes nothing to the
                                                            ' header row.
                                                            For spanRow As Integer = titleRow To CInt(CallByName(mergeArea.Cells(mergeArea.Rows.Count, 1), StringResources.StringResources.GetString(43732), CallType.Get))
                                                                If spanRow = headerRow Then
                                                                    rowSpan = StringResources.StringResources.GetString(81066)
                                                                    Exit For
                                                                End If
                                                            Next
                                                        End If
                                                        ' The column span counts only visible columns from
                                                        ' this column to the merge's last column. For
                                                        ' example, a merge over B1:D1 with C hidden gives
                                                        ' spanCount 2.
                                                        For spanCol As Integer = tableCol To CInt(CallByName(mergeArea.Cells(1, mergeArea.Columns.Count), StringResources.StringResources.GetString(8954), CallType.Get))
                                                            If Not hiddenColumns.Contains(spanCol) Then
                                                                spanCount = spanCount + 1
                                                            End If
                                                        Next
                                                        ' A span of one visible column needs no attribute,
                                                        ' so it is added only for 2 or more.
                                                        If spanCount >= 2 Then
                                                            colSpan = StringResources.StringResources.GetString(81094) & CStr(spanCount) & StringResources.StringResources.GetString(25808)
                                                        End If
                                                        cellText = Trim(CStr(SheetNameHelper.ExcelHelper.ReadCellValue(CallByName(mergeArea.Cells(1), StringResources.StringResources.GetString(21678), CallType.Get), False, False)))
                                                        If cellText <> "" Then
                                                            cellText = cellText.Replace(StringResources.StringResources.GetString(79756), StringResources.StringResources.GetString(80858))
                                                        End If
                                                        cellText = StringResources.StringResources.GetString(81118) & rowSpan & colSpan & StringResources.StringResources.GetString(26838) & cellText & StringResources.StringResources.GetString(81052)
                                                    End If
                                                End If
                                                ' Title-row cells build titleHtml. Header-row cells
                                                ' go to headerHtml only when the rows differ, so a
                                                ' single header row is not emitted twice.
                                                If tableRow = titleRow Then
                                                    titleHtml = titleHtml & cellText
                                                End If
                                                If headerRow > titleRow Then
                                                    If tableRow = headerRow Then
                                                        headerHtml = headerHtml & cellText
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Next
                                    ' Both head rows are wrapped in the same opening and closing
                                    ' row resources.
                                    If titleHtml <> "" Then
                                        titleHtml = StringResources.StringResources.GetString(81128) & titleHtml & StringResources.StringResources.GetString(81172)
                                    End If
                                    If headerHtml <> "" Then
                                        headerHtml = StringResources.StringResources.GetString(81128) & headerHtml & StringResources.StringResources.GetString(81172)
                                    End If
                                End If

                                ' Unlike label mode, every visible column is included, including
                                ' the name and address columns.
                                For col As Integer = 1 To lastColumn
                                    If Not hiddenColumns.Contains(col) Then
                                        cellValue = SheetNameHelper.ExcelHelper.ReadCellValue(data(dataRow, col), False, False)
                                        If TypeName(cellValue) = StringResources.StringResources.GetString(10292) Then
                                            If cellValue <> "" Then
                                                cellValue = CallByName(cellValue, StringResources.StringResources.GetString(80840), CallType.Get, StringResources.StringResources.GetString(79756), StringResources.StringResources.GetString(80858))
                                            End If
                                        End If
                                        cellFormat = CStr(CallByName(sheet.Cells(dataRow, col), StringResources.StringResources.GetString(80872), CallType.Get))
                                        If IsNumeric(cellValue) AndAlso TypeName(cellValue) <> StringResources.StringResources.GetString(10292) AndAlso cellFormat <> StringResources.StringResources.GetString(80196) Then
                                            ' Same numeric rule as label mode, but no suffix
                                            ' resource is appended in the table.
                                            cellValue = Format(cellValue, StringResources.StringResources.GetString(38856))
                                        Else
                                            cellValue = CStr(cellValue)
                                        End If
                                        ' An empty value is replaced by a placeholder resource so
                                        ' no table cell is left empty.
                                        If CStr(cellValue) = "" Then
                                            cellValue = StringResources.StringResources.GetString(81186)
                                        End If
                                        ' The name column gets a different cell attribute resource
                                        ' from all other columns.
                                        rowHtml = CStr(rowHtml & StringResources.StringResources.GetString(81214) & IIf(col = nameCol, StringResources.StringResources.GetString(81242), StringResources.StringResources.GetString(81258)) & StringResources.StringResources.GetString(81272) & cellValue & StringResources.StringResources.GetString(81280))
                                    End If
                                Next
                                If rowHtml <> "" Then
                                    ' A data row opens with its own resource but closes with the
                                    ' same resource as the head rows.
                                    rowHtml = StringResources.StringResources.GetString(81294) & rowHtml & StringResources.StringResources.GetString(81172)
                                End If
                                ' The head markup is repeated in front of each message's single
                                ' data row.
                                body = body & titleHtml & headerHtml & rowHtml
                            End If

                            body = body & StringResources.StringResources.GetString(81306)
                            body = body & StringResources.StringResources.GetString(81330)
                            ' SendMail returns a status text that is used both for the abort check
                            ' and for the log line.
                            cellText = AppContext.ErrorReporter.SendMail(subject, body, mailTo, mailCc, mailAttachment, "")
                            If cellText <> "" Then
                                cellText = cellText.Replace(StringResources.StringResources.GetString(81352), "")
                            End If
                            ' When the first 10 characters match this resource, the whole run
                            ' stops: the message is shown and the MailSetup form is opened.
                            ' Finally still restores the setting.
                            If Strings.Left(cellText, 10) = StringResources.StringResources.GetString(81374) Then
                                MsgBox(cellText, MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                                Dim mailSetupForm As New MailSetup()
                                mailSetupForm.Text = StringResources.StringResources.GetString(77636)
                                mailSetupForm.Show()
                                Exit Sub
                            End If
                            ' sentCount counts every SendMail call that did not abort the run;
                            ' failCount counts the subset whose result starts with another
                            ' resource prefix.
                            sentCount = sentCount + 1
                            If cellText.StartsWith(StringResources.StringResources.GetString(81398)) Then
                                failCount = failCount + 1
                            End If
                            sendLog = sendLog & String.Format(StringResources.StringResources.GetString(81416) & nameHeader & StringResources.StringResources.GetString(81432), dataRow, personName) & cellText & StringResources.StringResources.GetString(28186)
                            ' A missing or non-numeric setting gives Val 0, and a negative setting
                            ' is also replaced. Both fall back to 3 seconds.
                            delaySeconds = CInt(Val(AppContext.ErrorReporter.ReadSetting(StringResources.StringResources.GetString(81450))))
                            If delaySeconds <= 0 Then
                                delaySeconds = 3
                            End If
                            TS.Text = StringResources.StringResources.GetString(81470) & CStr(delaySeconds) & StringResources.StringResources.GetString(81478)
                            TS.Font = New Font(TS.Font.Name, TS.Font.Size, FontStyle.Bold)
                            Application.DoEvents()
                            ' The wait is skipped only when the current row is the last sheet row,
                            ' so the last message sent waits if later rows were hidden or had no
                            ' address.
                            If dataRow < lastRow Then
                                ' Wait takes an absolute time. Seconds are turned into a fraction
                                ' of an OLE day, so 3 seconds adds 3/86400, about 0.0000347.
                                AppContext.ErrorReporter.ExcelApp.Wait(DateTime.FromOADate(Now.ToOADate() + delaySeconds / 24 / 60 / 60))
                            End If
                        Else
                            ' A skipped row is logged with its row number and either the name or a
                            ' note that the name is missing, plus the address when one exists.
                            sendLog = CStr(sendLog & StringResources.StringResources.GetString(13256) & CStr(dataRow) & StringResources.StringResources.GetString(80304) & IIf(personName <> "", nameHeader & StringResources.StringResources.GetString(80312) & personName, StringResources.StringResources.GetString(80318) & nameHeader) & StringResources.StringResources.GetString(56154) & IIf(mailTo <> "", StringResources.StringResources.GetString(80326) & mailTo & StringResources.StringResources.GetString(56154), "") & StringResources.StringResources.GetString(80342) & StringResources.StringResources.GetString(28186))
                        End If
                    End If
                Next

                TS.Text = ""
                SetControlsEnabled(False)
                If Not AppContext.ErrorReporter.IsInitialized Then
                    Me.Activate()
                End If
                ' The summary reports sentCount and failCount; answering Yes writes the collected
                ' log.
                If MsgBox(String.Format(StringResources.StringResources.GetString(81506), sentCount, failCount) & StringResources.StringResources.GetString(81558), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.StringResources.GetString(380)) = MsgBoxResult.Yes Then
                    logPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), StringResources.StringResources.GetString(81592))
                    Try
                        ' Any delete failure, such as the file being open elsewhere, is ignored.
                        ' The loop below then looks for another path.
                        File.Delete(logPath)
                    Catch deleteError As Exception
                    End Try
                    ' Passes the path through the helper repeatedly until it names a file that
                    ' does not exist. The loop ends only if the helper yields a new name each
                    ' time.
                    Do While File.Exists(logPath)
                        logPath = SheetNameHelper.ExcelHelper.ExtractTextChunk(logPath, False)
                    Loop
                    ' The encoding is chosen by a name taken from a resource string.
                    File.WriteAllText(logPath, sendLog, Encoding.GetEncoding(StringResources.StringResources.GetString(1274)))
                    ' Opens the log with a command prefix resource. It is shown focused and Shell
                    ' does not wait for it.
                    Shell(StringResources.StringResources.GetString(81620) & logPath, AppWinStyle.NormalFocus, False, -1)
                End If
            Catch ex As Exception
                ' Any failure clears the status text and restores Excel's state through
                ' AppContext.AddinGlobals before showing the message.
                TS.Text = ""
                AppContext.AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
            Finally
                ' Runs on normal end, on early Exit Sub and on errors, so the blanked setting is
                ' restored in every case where it had a value.
                If savedSetting <> "" Then
                    AppContext.ErrorReporter.SaveSetting(StringResources.StringResources.GetString(80292), savedSetting)
                End If
            End Try
        End Sub

    End Class
End Namespace
