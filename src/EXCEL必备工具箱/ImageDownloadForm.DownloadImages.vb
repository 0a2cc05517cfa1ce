' Downloads files listed in the selected Excel range and either saves them to a chosen folder or
' inserts them into the sheet. Each row's first-column value is tested for a URL prefix and probed
' once for its content-type header. Accepted rows become MultiThreadDownFile objects, each run on
' its own thread. The UI thread polls their Finished flags in DoEvents loops to cap concurrency,
' drive the progress bar and honor StopRequested. In temp-folder mode a second pass inserts the
' saved files beside the selection and the folder is then deleted; otherwise counts are reported
' and failures are logged to a text file.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ImageDownloadForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Runs entirely on the UI thread. Worker threads are only started, never joined, so
        ''' completion is known solely by polling each download's Finished flag.
        ''' </summary>
        Private Sub DownloadButton_Click(sender As Object, e As EventArgs)
            Dim fileName As String
            Dim useTempFolder As Boolean
            Dim folder As String
            Dim sheet As Excel.Worksheet
            Dim rng As Excel.Range
            Dim hasNameColumn As Boolean
            Dim maxThreads, rowCount, colCount As Integer
            Dim downloads As List(Of MultiThreadDownFile)
            Dim download As MultiThreadDownFile
            Dim threads As List(Of Thread)
            Dim isUrl As Boolean
            Dim skippedCount As Integer
            Dim isFullPath, checkImageType As Boolean
            Dim index, pendingCount, firstRow As Integer
            Dim invalidUrls As String
            Dim nonUrlCount As Integer
            Dim referer, cookie, headerName As String
            Dim extension As String
            Dim cell As Excel.Range
            Dim fileNames As Dictionary(Of Integer, String)
            Dim summary As String
            Dim shp As Excel.Shape
            Dim rowIndex As Integer
            Dim contentType As String
            Dim alreadyInserted As Boolean
            Dim imagePath As String
            Dim insertRow As Integer
            Dim textValue As String
            Dim notImageCount As Integer
            Dim headerText As String
            Dim shapeNames As Dictionary(Of Integer, String)
            Dim cellText As String
            Dim response As HttpWebResponse

            ' Any exception not handled by the per-row probe ends the whole run and is passed to
            ' ReportError at the bottom.
            Try
                ' When no last sheet name is recorded, settings are reloaded once; if it is still
                ' empty, the form closes and the ZCTIP dialog is shown instead of downloading.
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    LoadSettings()
                    If ExcelExport.AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Return
                    End If
                End If

                textValue = ""
                fileName = ""
                ' RadioButton1 selects temp-folder mode: the folder is built from an environment
                ' value plus a fixed table suffix and is created on demand.
                useTempFolder = RadioButton1.Checked
                folder = ""
                If useTempFolder Then
                    folder = Environ(ResourceStrings.StringTable.GetString(388)) & ResourceStrings.StringTable.GetString(209218)
                    If Not Directory.Exists(folder) Then
                        Directory.CreateDirectory(folder)
                    End If
                Else
                    ' In folder mode the typed path must already exist; it is never created here.
                    folder = Trim(tML.Text)
                    If Not Directory.Exists(folder) Then
                        MsgBox(ResourceStrings.StringTable.GetString(209172), MsgBoxStyle.Information, GetLocalizedText(380))
                        tML.Focus()
                        Return
                    End If
                    ' Ensures the folder ends with table string 400, because later paths are built
                    ' by plain concatenation as folder & fileName.
                    If Strings.Right(folder, 1) <> ResourceStrings.StringTable.GetString(400) Then
                        folder = folder & ResourceStrings.StringTable.GetString(400)
                    End If
                    ' The normalized folder is saved as a setting only in folder mode.
                    ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(209148), folder)
                End If

                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    Return
                End If
                sheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                rng = Validation.ExcelHelper.GetSelectedRange(True)
                If rng Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(209238), MsgBoxStyle.Information, GetLocalizedText(380))
                    Return
                End If
                ' Only a single empty cell is rejected; blank rows in a larger selection are
                ' counted later as non-URL rows.
                If Validation.ExcelHelper.CountCells(rng) = 1 Then
                    If rng.Value Is Nothing Then
                        MsgBox(ResourceStrings.StringTable.GetString(10226), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Return
                    End If
                End If

                ' With two or more columns, column 2 supplies file names. Images go in the column
                ' just past the selection (colCount + 1), and caption text comes from the last
                ' selected column.
                hasNameColumn = CBool(IIf(rng.Columns.Count > 1, True, False))
                maxThreads = CInt(NumericUpDown1.Value)
                rowCount = rng.Rows.Count
                colCount = rng.Columns.Count
                ' Progress counts rows handled, meaning skipped rows plus finished downloads, so
                ' its maximum is rowCount.
                ProgressBar1.Maximum = rowCount
                ProgressBar1.Visible = True
                ProgressBar1.Minimum = 0
                ProgressBar1.Value = 0
                SetBusy(True)
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True

                downloads = New List(Of MultiThreadDownFile)
                download = Nothing
                threads = New List(Of Thread)
                isUrl = False
                skippedCount = 0
                isFullPath = False
                ' Temp-folder mode always forces the content-type check, whatever ChkOnlyPic says.
                checkImageType = ChkOnlyPic.Checked
                If useTempFolder Then
                    checkImageType = True
                End If
                ' firstRow is the sheet row of the selection's first cell. The sheet row for a
                ' loop index is firstRow - 1 + rowIndex, so a selection starting at row 5 maps
                ' rowIndex 3 to sheet row 7.
                firstRow = CInt(CallByName(rng.Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
                notImageCount = 0
                invalidUrls = ""
                nonUrlCount = 0
                referer = tReferer.Text
                cookie = tCookie.Text
                headerName = TCustomHeaderName.Text
                headerText = TCustomHeaderText.Text
                extension = ""
                cell = Nothing
                shapeNames = New Dictionary(Of Integer, String)
                fileNames = New Dictionary(Of Integer, String)

                ' Records, by sheet row, the name of shapes whose top-left cell lies in the target
                ' column within the selected rows; a later shape on the same row overwrites an
                ' earlier one. The insert pass uses this to avoid inserting the same file twice.
                For Each shp In sheet.Shapes
                    cell = shp.TopLeftCell
                    If cell.Column = colCount + 1 Then
                        If cell.Row >= firstRow AndAlso cell.Row < firstRow + rowCount Then
                            shapeNames(cell.Row) = shp.Name
                        End If
                    End If
                Next

                TSlable.Visible = True
                If useTempFolder Then
                    TSlable.Text = ResourceStrings.StringTable.GetString(209276)
                End If

                ' Each row is either queued for download or counted as skipped. DoEvents lets a
                ' stop request set StopRequested between rows.
                For rowIndex = 1 To rowCount
                    Application.DoEvents()
                    If StopRequested Then
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        Return
                    End If
                    isUrl = False
                    isFullPath = False
                    extension = ""
                    textValue = Trim(CStr(CallByName(rng.Cells(rowIndex, 1), ResourceStrings.StringTable.GetString(44630), CallType.Get)))
                    ' Two prefixes are accepted, one seven and one eight characters long, compared
                    ' in lower case; anything else adds to nonUrlCount and is skipped.
                    If Mid(LCase(textValue), 1, 7) = ResourceStrings.StringTable.GetString(2528) Or Mid(LCase(textValue), 1, 8) = CStr(GetLocalizedText(2508)) Then
                        isUrl = True
                    Else
                        nonUrlCount = nonUrlCount + 1
                    End If

                    If isUrl Then
                        ' A probe GET with a 5-second timeout and a fresh cookie container reads
                        ' the content-type header. The form's referer, cookie and custom header
                        ' are not sent here; they are set only on the download object.
                        Try
                            Dim request As HttpWebRequest = CType(WebRequest.Create(textValue), HttpWebRequest)
                            request.Timeout = 5000
                            request.UserAgent = ResourceStrings.StringTable.GetString(209316)
                            request.CookieContainer = New CookieContainer()
                            response = CType(request.GetResponse(), HttpWebResponse)
                            ' If the header contains the table marker, a few exact header values
                            ' map to an extension; other matching values leave extension empty. A
                            ' non-matching header rejects the row only when checkImageType is on.
                            If LCase(response.Headers(ResourceStrings.StringTable.GetString(76956))).Contains(ResourceStrings.StringTable.GetString(209374)) Then
                                contentType = response.Headers(ResourceStrings.StringTable.GetString(76956))
                                Select Case contentType
                                    Case ResourceStrings.StringTable.GetString(209390)
                                        extension = ResourceStrings.StringTable.GetString(27452)
                                    Case ResourceStrings.StringTable.GetString(209412)
                                        extension = CStr(GetLocalizedText(27428))
                                    Case CStr(GetLocalizedText(209436))
                                        extension = ResourceStrings.StringTable.GetString(27452)
                                    Case CStr(GetLocalizedText(209458))
                                        extension = ResourceStrings.StringTable.GetString(108456)
                                    Case ResourceStrings.StringTable.GetString(209486)
                                        extension = CStr(GetLocalizedText(27464))
                                End Select
                            ElseIf checkImageType Then
                                isUrl = False
                                notImageCount = notImageCount + 1
                                ' Each rejected URL is appended with a separator string for the
                                ' log written at the end.
                                invalidUrls = invalidUrls & textValue & CStr(GetLocalizedText(28186))
                            End If
                            response.Close()
                        Catch ex As Exception
                            If response IsNot Nothing Then response.Close()
                        End Try
                    End If

                    If isUrl Then
                        ' Every queued row gets its own object. The list keeps them all so
                        ' Finished and ErrUri can be read during and after the loops.
                        downloads.Add(New MultiThreadDownFile())
                        download = downloads(downloads.Count - 1)
                        download.Url = textValue
                        If referer <> "" Then
                            download.图片所在网页的网址 = referer
                        End If
                        If cookie <> "" Then
                            download.Cookie = cookie
                        End If
                        If headerName <> "" Then
                            download.CustomHeaderName = headerName
                            download.CustomHeaderText = headerText
                        End If

                        fileName = ""
                        ' A name from column 2 is read through ReadCellValue and passed through
                        ' the worksheet CLEAN function before further cleanup.
                        If hasNameColumn Then
                            fileName = Trim(CStr(Validation.ExcelHelper.ReadCellValue(CallByName(rng.Cells(rowIndex, 2), ResourceStrings.StringTable.GetString(44630), CallType.Get), False, False)))
                            fileName = ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Clean(fileName)
                        End If

                        ' A name longer than three characters counts as a full path when its
                        ' second and third characters equal string 209510 and its upper-cased
                        ' first character appears in string 209518. Full paths skip folder and
                        ' keep strings 400 and 8970.
                        If fileName <> "" Then
                            If fileName.Length > 3 Then
                                If Mid(fileName, 2, 2) = ResourceStrings.StringTable.GetString(209510) Then
                                    If InStr(ResourceStrings.StringTable.GetString(209518), UCase(Mid(fileName, 1, 1)), CompareMethod.Binary) > 0 Then
                                        isFullPath = True
                                    End If
                                End If
                            End If
                            ' The same set of table strings is removed from every supplied name.
                            ' The 255-character trim and removal of strings 400 and 8970 apply
                            ' only to plain names; the trim keeps the rightmost part, so a
                            ' 300-character name keeps its last 255.
                            fileName = Replace(fileName, CStr(GetLocalizedText(12594)), "")
                            fileName = Replace(fileName, ResourceStrings.StringTable.GetString(5794), "")
                            fileName = Replace(fileName, CStr(GetLocalizedText(26826)), "")
                            fileName = Replace(fileName, CStr(GetLocalizedText(25808)), "")
                            fileName = Replace(fileName, CStr(GetLocalizedText(26832)), "")
                            fileName = Replace(fileName, CStr(GetLocalizedText(26838)), "")
                            fileName = Replace(fileName, CStr(GetLocalizedText(26844)), "")
                            If Not isFullPath Then
                                If Len(fileName) > 255 Then
                                    fileName = Strings.Right(fileName, 255)
                                End If
                                fileName = Replace(fileName, ResourceStrings.StringTable.GetString(400), "")
                                fileName = Replace(fileName, ResourceStrings.StringTable.GetString(8970), "")
                            End If
                        End If

                        If fileName = "" Then
                            ' Without a usable name, the text after the last occurrence of string
                            ' 12594 in the URL becomes the name. If that string is absent,
                            ' InStrRev returns 0 and the whole URL is taken. The result is cleaned
                            ' much like a supplied name, except that string 26826 is replaced
                            ' rather than removed.
                            fileName = Strings.Right(textValue, Len(textValue) - InStrRev(textValue, CStr(GetLocalizedText(12594)), -1, CompareMethod.Binary))
                            fileName = Replace(fileName, CStr(GetLocalizedText(5794)), "")
                            fileName = Replace(fileName, ResourceStrings.StringTable.GetString(26826), ResourceStrings.StringTable.GetString(26536))
                            fileName = Replace(fileName, CStr(GetLocalizedText(25808)), "")
                            fileName = Replace(fileName, ResourceStrings.StringTable.GetString(26832), "")
                            fileName = Replace(fileName, CStr(GetLocalizedText(26838)), "")
                            fileName = Replace(fileName, CStr(GetLocalizedText(26844)), "")
                            fileName = Replace(fileName, ResourceStrings.StringTable.GetString(400), "")
                            fileName = Replace(fileName, CStr(GetLocalizedText(8970)), "")
                            If Len(fileName) > 255 Then
                                fileName = Strings.Right(fileName, 255)
                            End If
                        End If

                        ' When the probe yielded an extension, the name is cut to its last 250
                        ' characters. The extension is appended only if string 16858 does not
                        ' occur in the name's last five characters.
                        If extension <> "" Then
                            If Len(fileName) > 250 Then
                                fileName = Strings.Right(fileName, 250)
                            End If
                            If Not Strings.Right(fileName, 5).Contains(CStr(GetLocalizedText(16858))) Then
                                fileName = fileName & extension
                            End If
                        End If

                        ' Full paths are used directly and their parent directory is created if
                        ' missing; plain names are joined to folder.
                        If Not isFullPath Then
                            download.File = folder & fileName
                        Else
                            download.File = fileName
                            If Not My.Computer.FileSystem.DirectoryExists(ExcelExport.AddinGlobals.GetParentPath(fileName)) Then
                                My.Computer.FileSystem.CreateDirectory(ExcelExport.AddinGlobals.GetParentPath(fileName))
                            End If
                        End If

                        ' Temp mode maps the sheet row to the target file for the insert pass.
                        If useTempFolder Then
                            fileNames(firstRow - 1 + rowIndex) = download.File
                        End If

                        ' Throttle loop: count unfinished downloads, including the one just added,
                        ' and wait until the count is at most maxThreads, updating progress
                        ' meanwhile.
                        Do
                            pendingCount = 0
                            For index = 0 To downloads.Count - 1
                                If Not downloads(index).Finished Then
                                    pendingCount = pendingCount + 1
                                End If
                            Next
                            Application.DoEvents()
                            ' The guard keeps the value within the bar's Maximum.
                            If skippedCount + (downloads.Count - pendingCount) <= rowCount Then
                                ProgressBar1.Value = skippedCount + (downloads.Count - pendingCount)
                            End If
                            If pendingCount <= maxThreads Then
                                Exit Do
                            End If
                            ' Stopping here returns without waiting for threads already started.
                            If StopRequested Then
                                Return
                            End If
                        Loop

                        ' Each download's Down method runs on its own new thread.
                        threads.Add(New Thread(AddressOf download.Down))
                        threads(threads.Count - 1).Start()
                    Else
                        ' A skipped row advances the bar by exactly one.
                        skippedCount = skippedCount + 1
                        Application.DoEvents()
                        ProgressBar1.Value += 1
                    End If
                Next

                ' After all rows are queued, this waits until every download reports Finished,
                ' still honoring StopRequested and refreshing progress.
                Do
                    pendingCount = 0
                    For index = 0 To downloads.Count - 1
                        If Not downloads(index).Finished Then
                            pendingCount = pendingCount + 1
                        End If
                    Next
                    If pendingCount = 0 Then
                        Exit Do
                    End If
                    If StopRequested Then
                        Return
                    End If
                    Application.DoEvents()
                    If skippedCount + (downloads.Count - pendingCount) <= rowCount Then
                        ProgressBar1.Value = skippedCount + (downloads.Count - pendingCount)
                    End If
                Loop

                ' Temp-mode insert pass: for each row with a recorded file, the image goes into
                ' the cell right of the selection unless a shape already there has the file's
                ' name.
                If useTempFolder Then
                    ProgressBar1.Value = 0
                    TSlable.Text = CStr(GetLocalizedText(209574))
                    alreadyInserted = False
                    imagePath = ""
                    cellText = ""
                    For insertRow = 1 To rowCount
                        Application.DoEvents()
                        If StopRequested Then
                            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                            Return
                        End If
                        ProgressBar1.Value += 1
                        alreadyInserted = False
                        If fileNames.Keys.Contains(firstRow - 1 + insertRow) Then
                            imagePath = fileNames(firstRow - 1 + insertRow)
                            If shapeNames.Keys.Contains(firstRow - 1 + insertRow) Then
                                ' The shape name is compared with the file name including its
                                ' extension, so a match needs a shape named exactly after its
                                ' file.
                                If shapeNames(firstRow - 1 + insertRow) = Path.GetFileName(imagePath) Then
                                    alreadyInserted = True
                                End If
                            End If
                            If Not alreadyInserted Then
                                cell = CType(rng.Cells(insertRow, colCount + 1), Excel.Range)
                                Try
                                    cellText = ""
                                    ' Caption text comes from the row's last selected column; any
                                    ' read failure leaves it empty.
                                    cellText = Trim(CStr(CallByName(rng.Cells(insertRow, colCount), CStr(GetLocalizedText(44630)), CallType.Get)))
                                Catch ex As Exception
                                End Try
                                ' For a merged target cell, the whole merge area is passed instead
                                ' of the single cell.
                                If CBool(cell.MergeCells) Then
                                    cell = cell.MergeArea
                                End If
                                ' Rows whose file was never written, for example failed downloads,
                                ' are skipped silently.
                                If File.Exists(imagePath) Then
                                    InsertImageIntoRange(cell, imagePath, cellText)
                                End If
                            End If
                        End If
                    Next
                End If

                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                SetBusy(False)

                ' pendingCount is reused from here on as the failure count, meaning downloads with
                ' a non-empty ErrUri, each listed in textValue.
                pendingCount = 0
                textValue = ResourceStrings.StringTable.GetString(209616)
                For index = 0 To downloads.Count - 1
                    If downloads(index).ErrUri <> "" Then
                        pendingCount = pendingCount + 1
                        textValue = textValue & downloads(index).ErrUri & CStr(GetLocalizedText(28186))
                    End If
                Next

                summary = ""
                ' The log file in folder is written only when there were failed downloads or
                ' rejected non-image URLs; summary then adds a note to the final message.
                If pendingCount > 0 Or notImageCount > 0 Then
                    If notImageCount > 0 Then
                        textValue = textValue & CStr(GetLocalizedText(105818))
                        textValue = textValue & ResourceStrings.StringTable.GetString(209644)
                        textValue = textValue & invalidUrls
                    End If
                    File.WriteAllText(folder & ResourceStrings.StringTable.GetString(209672), textValue)
                    summary = ResourceStrings.StringTable.GetString(209696)
                End If

                TSlable.Visible = False
                If useTempFolder Then
                    ' Temp mode calls a table-named method on the last target cell, shows a
                    ' message, then deletes the temp folder with all its contents, including any
                    ' log just written.
                    CallByName(rng.Cells(rowCount, colCount + 1), CStr(GetLocalizedText(114380)), CallType.Method)
                    MsgBox(ResourceStrings.StringTable.GetString(209892), MsgBoxStyle.Information, GetLocalizedText(380))
                    FileIO.FileSystem.DeleteDirectory(folder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Else
                    ' Reports total rows, non-URL rows, rejected non-image URLs when any,
                    ' successes as downloads.Count - pendingCount, and failures. For example, 10
                    ' rows with 2 non-URL and 1 rejected leave 7 queued; if 1 fails, 6 is shown as
                    ' successes. The folder is opened only when at least one succeeded.
                    MsgBox(CStr(GetLocalizedText(209770)) & CStr(rowCount) & CStr(GetLocalizedText(209782)) & CStr(nonUrlCount) & CStr(GetLocalizedText(209792)) & IIf(notImageCount > 0, CStr(GetLocalizedText(209806)) & CStr(notImageCount) & CStr(GetLocalizedText(209814)), "") & ResourceStrings.StringTable.GetString(209832) & CStr(downloads.Count - pendingCount) & GetLocalizedText(209848) & CStr(pendingCount) & ResourceStrings.StringTable.GetString(174206) & summary, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    If downloads.Count - pendingCount >= 1 Then
                        Process.Start(CStr(GetLocalizedText(209864)), folder)
                    End If
                End If

                ' After at least one success, the form closes only when IsInitialized is false.
                If downloads.Count - pendingCount >= 1 Then
                    If Not ExcelExport.AddinGlobals.IsInitialized Then
                        Me.Close()
                    End If
                End If
                downloads.Clear()
                downloads = Nothing
            Catch ex As Exception
                ' Any unhandled error in the run is routed to the add-in's shared error reporter.
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
