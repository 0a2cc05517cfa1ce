' Fills a grid with one row per visible worksheet of the active workbook, restoring each sheet's
' four settings from a pipe-separated document property or writing defaults when none is stored.
' LoadSheetList also shows stored folder paths that exist, scales the grid to screen DPI, picks
' the starting tab and fills the GjzGjzl list with column letters. OnToggleCheckedChanged does
' nothing while _isCancelled is True, and LoadSheetList clears that flag only at the end of a
' successful load. The Load and Shown handlers both call InitializeForm, while two other handlers
' close the form at once.
Namespace EXCEL必备工具箱
    Partial Public Class SheetExportForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Closes the form as soon as it is clicked, without reading any grid or text box values.
        ''' </summary>
        Private Sub OnLaunchDialogClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Close()
        End Sub

        Private Sub OnToggleCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Exits while _isCancelled is True, so checkbox changes before loading finishes leave
            ' Label1 and TextBox1 as they are.
            If _isCancelled Then Exit Sub
            If CheckBox1.Checked Then
                Label1.Enabled = True
                TextBox1.Enabled = True
            Else
                Label1.Enabled = False
                TextBox1.Enabled = False
            End If
        End Sub

        Private Sub OnFormLoad(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.InitializeForm(Me)
        End Sub

        Private Sub OnTabDrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
            ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
        End Sub

        Private Sub LoadSheetList(sender As Object, e As EventArgs)
            Dim dbPath As String
            Dim currentBook As Microsoft.Office.Interop.Excel.Workbook
            Dim sheetName, savedValue As String
            Dim hasSaved As Boolean
            Dim rowIndex As Integer
            Dim tabIndex As Integer
            Try
                Me.Text = ExcelExport.AddinGlobals.GetFormTitle(Me)
                Dim folderPath As String = CStr(GetStringResult(GetOwnerAt(424318)))
                ' A path is shown only if the directory exists; otherwise TextML keeps its current
                ' text.
                If IO.Directory.Exists(folderPath) Then
                    TextML.Text = folderPath
                End If
                dbPath = CStr(GetStringResult(ResourceStrings.StringTable.GetString(424620)))
                If IO.Directory.Exists(dbPath) Then
                    DB_ML.Text = dbPath
                End If

                With DataGridView1
                    .AllowUserToAddRows = False
                    Dim dpiScale As Double
                    Using dpiGraphics As Graphics = Graphics.FromHwnd(Me.Handle)
                        ' Scale factor relative to 96 DPI; at 144 DPI it is 1.5, so the row header
                        ' width of 20 becomes 30 pixels.
                        dpiScale = dpiGraphics.DpiX / 96
                    End Using
                    .RowHeadersWidth = CInt(20 * dpiScale)
                    .RowTemplate.Height = CInt(20 * dpiScale)
                    .ColumnHeadersHeight = CInt(23 * dpiScale)
                    .Columns(0).Width = CInt(125 * dpiScale)
                    .Columns(1).Width = CInt(80 * dpiScale)
                    .Columns(2).Width = CInt(95 * dpiScale)
                    .Columns(3).Width = CInt(100 * dpiScale)
                    .Columns(4).Width = CInt(75 * dpiScale)
                    .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .AllowUserToResizeRows = False
                    .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Column 4's drop-down choices are the items of the comma-separated list.
                    CType(.Columns(4), DataGridViewComboBoxColumn).DataSource = Validation.ExcelHelper.GetLastColumnLetter(True).Split(","c)
                End With

                ' Adds a workbook when none is open, so there are sheets for the loop below to
                ' read.
                If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                currentBook = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
                sheetName = ""
                savedValue = ""
                hasSaved = False
                rowIndex = 0

                With DataGridView1
                    ' Worksheets are 1-based, and rowIndex counts only the rows added; if sheet 2
                    ' of 3 is hidden, sheets 1 and 3 fill grid rows 0 and 1.
                    For sheetIndex As Integer = 1 To GetSheetCount(currentBook.Worksheets)
                        ' Reads the property late-bound by name and skips any sheet whose value is
                        ' not xlSheetVisible.
                        If CallByName(currentBook.Worksheets(sheetIndex), ResourceStrings.StringTable.GetString(133964), CallType.Get) <> Microsoft.Office.Interop.Excel.XlSheetVisibility.xlSheetVisible Then Continue For

                        DataGridView1.Rows.Add()
                        rowIndex += 1
                        sheetName = CStr(CallByName(currentBook.Worksheets(sheetIndex), ResourceStrings.StringTable.GetString(43576), CallType.Get))
                        DataGridView1(0, rowIndex - 1).Value = sheetName
                        savedValue = GetDocumentProperty(CStr(GetOwnerAt(424642)), sheetName)
                        ' An empty result means nothing is stored for this sheet name, so defaults
                        ' are filled in.
                        If savedValue = "" Then
                            .Item(1, rowIndex - 1).Value = 2
                            .Item(2, rowIndex - 1).Value = 1
                            .Item(3, rowIndex - 1).Value = GetOwnerAt(423836)
                            .Item(4, rowIndex - 1).Value = ResourceStrings.StringTable.GetString(22210)
                            ' Saves the four defaults as one joined string, so the next load takes
                            ' the Else branch for this sheet.
                            SetDocumentProperty(ResourceStrings.StringTable.GetString(424642), sheetName, CStr(.Item(1, rowIndex - 1).Value & GetOwnerAt(26844) & .Item(2, rowIndex - 1).Value & GetOwnerAt(26844) & .Item(3, rowIndex - 1).Value & ResourceStrings.StringTable.GetString(26844) & .Item(4, rowIndex - 1).Value))
                        Else
                            hasSaved = True
                            ' The stored value must have at least four fields; with fewer,
                            ' indexing throws, the Catch reports it and the remaining sheets are
                            ' not listed.
                            .Item(1, rowIndex - 1).Value = savedValue.Split("|"c)(0)
                            .Item(2, rowIndex - 1).Value = savedValue.Split("|"c)(1)
                            .Item(3, rowIndex - 1).Value = savedValue.Split("|"c)(2)
                            .Item(4, rowIndex - 1).Value = savedValue.Split("|"c)(3)
                        End If
                    Next
                End With

                ' Val turns non-numeric text into 0. Any value except 2 selects that tab directly,
                ' and tab 2 is chosen only if at least one sheet had stored settings.
                tabIndex = CInt(Val(CStr(GetStringResult(ResourceStrings.StringTable.GetString(424164)))))
                If tabIndex <> 2 Then
                    TabControl1.SelectedIndex = tabIndex
                ElseIf hasSaved Then
                    TabControl1.SelectedIndex = 2
                End If

                GetComboItems(GjzGjzl).AddRange(Validation.ExcelHelper.GetLastColumnLetter(True).Split(","c))
                GetGJZ_GJZL(Me).SelectedIndex = 1
                ' With IntegralHeight off, the drop-down height follows MaxDropDownItems and shows
                ' up to 12 items.
                GjzGjzl.IntegralHeight = False
                GjzGjzl.MaxDropDownItems = 12
                _isCancelled = False
            Catch ex As Exception
                ' Any failure above goes to ReportError, and the form stays open with whatever had
                ' loaded.
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnLaunchDialogLoad(sender As Object, e As EventArgs)
            Me.Close()
        End Sub

        ''' <summary>
        ''' Runs the same initialization as OnFormLoad again once the form is shown.
        ''' </summary>
        Private Sub OnFormShown(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.InitializeForm(Me)
        End Sub
    End Class
End Namespace
