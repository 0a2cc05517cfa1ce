' Stand-in for Excel's main window: the add-in's command-bar buttons and ribbon tabs, the active sheet as a grid
' (its selection is Excel's Selection) and the sheet tabs. A click on a ribbon control raises its event as Excel would.
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon

Namespace Microsoft.Office.Interop.Excel
    Friend NotInheritable Class HostWindow
        Inherits Form
        Private Shared current As HostWindow
        Private ReadOnly app As Object
        Private ReadOnly commandStrip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly ribbonTabs As New TabControl With {.Dock = DockStyle.Top, .Height = 160}
        Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .VirtualMode = True, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToResizeRows = False, .AllowUserToResizeColumns = False, .RowHeadersWidth = 56, .SelectionMode = DataGridViewSelectionMode.CellSelect}
        Private ReadOnly sheetTabs As New ToolStrip With {.Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly bound As New List(Of KeyValuePair(Of Control, RibbonControl))
        Private ReadOnly timer As New Timer With {.Interval = 500}
        Private shownRibbons As Integer = -1, commandKey As String, sheetKey As String, syncing As Boolean

        ' Called when the stand-in Excel's Application.Visible becomes True.
        Friend Shared Sub ShowFor(app As Object)
            If current Is Nothing OrElse current.IsDisposed Then current = New HostWindow(app)
            current.Show()
            current.Activate()
        End Sub

        Private Sub New(app As Object)
            Me.app = app
            Text = "Excel"
            Size = New Size(1200, 800)
            Controls.Add(grid)
            Controls.Add(sheetTabs)
            Controls.Add(ribbonTabs)
            Controls.Add(commandStrip)
            AddHandler grid.CellValueNeeded, Sub(s, e) e.Value = CellText(e.RowIndex + 1, e.ColumnIndex + 1)
            AddHandler grid.SelectionChanged, AddressOf GridSelectionChanged
            AddHandler timer.Tick, Sub() RefreshAll()
            AddHandler FormClosed, Sub()
                                       timer.Stop()
                                       Global.System.Windows.Forms.Application.ExitThread()
                                   End Sub
            RefreshAll()
            timer.Start()
        End Sub

        Private Function ActiveSheet() As Object
            Try
                If app.Workbooks.Count = 0 Then Return Nothing
                Return app.ActiveSheet
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Function CellText(row As Integer, col As Integer) As String
            Dim sheet = ActiveSheet()
            If sheet Is Nothing Then Return ""
            Try
                Return CStr(sheet.Cells(row, col).Text)
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ' Redraws what the add-in or the sheet may have changed.
        Friend Sub RefreshAll()
            If AddInLoader.Ribbons.Count <> shownRibbons Then BuildRibbons()
            SyncRibbonControls()
            BuildCommandStrip()
            BuildSheetTabs()
            Dim sheet = ActiveSheet()
            Dim rows = 100, cols = 26
            If sheet IsNot Nothing Then
                Try
                    Dim used = sheet.UsedRange
                    rows = Math.Max(rows, CInt(used.Row) + CInt(used.Rows.Count) + 20)
                    cols = Math.Max(cols, CInt(used.Column) + CInt(used.Columns.Count) + 5)
                    Text = CStr(app.ActiveWorkbook.Name) & " - Excel"
                Catch ex As Exception
                End Try
            End If
            syncing = True
            If grid.ColumnCount <> cols Then
                grid.ColumnCount = cols
                For c = 0 To cols - 1
                    grid.Columns(c).HeaderText = ColumnName(c + 1)
                    grid.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End If
            If grid.RowCount <> rows Then grid.RowCount = rows
            For r = 0 To grid.RowCount - 1
                If grid.Rows(r).HeaderCell.Value Is Nothing Then grid.Rows(r).HeaderCell.Value = CStr(r + 1)
            Next
            SizeGrid(TryCast(sheet, Worksheet))
            FollowSelection(sheet)
            syncing = False
            grid.Invalidate()
        End Sub

        ' Columns and rows at the sheet's widths and heights in points, drawn as Excel draws them (Window.PixelsOf).
        Private Sub SizeGrid(ws As Worksheet)
            If ws Is Nothing Then Return
            For Each col As DataGridViewColumn In grid.Columns
                Dim px = ws.Book.WindowObj.PixelsOf(ws.ColsWidth(col.Index + 1, col.Index + 1))
                If px > 0 AndAlso col.Width <> px Then col.Width = Math.Max(px, col.MinimumWidth)
                If col.Visible <> (px > 0) Then col.Visible = px > 0
            Next
            For r = 0 To grid.RowCount - 1
                Dim row = grid.Rows(r), px = ws.Book.WindowObj.PixelsOf(ws.RowHeightOf(r + 1))
                If px > 0 AndAlso row.Height <> px Then row.Height = Math.Max(px, row.MinimumHeight)
                If row.Visible <> (px > 0) Then row.Visible = px > 0
            Next
        End Sub

        ' The screen pixel of the sheet's top-left corner: the grid's first visible cell, less what is scrolled off.
        Friend Shared Function SheetOrigin() As Point
            If current Is Nothing OrElse current.IsDisposed OrElse Not current.Visible Then Return Point.Empty
            Dim g = current.grid, above = 0
            For r = 0 To g.Rows.GetFirstRow(DataGridViewElementStates.Displayed) - 1
                If g.Rows(r).Visible Then above += g.Rows(r).Height
            Next
            Dim corner = g.PointToScreen(New Point(g.RowHeadersWidth, g.ColumnHeadersHeight))
            Return New Point(corner.X - g.HorizontalScrollingOffset, corner.Y - above)
        End Function

        Private Shared Function ColumnName(col As Integer) As String
            Dim s = ""
            Do While col > 0
                s = ChrW(65 + (col - 1) Mod 26) & s
                col = (col - 1) \ 26
            Loop
            Return s
        End Function

        ' The grid shows Excel's selection when the add-in has moved it.
        Private Sub FollowSelection(sheet As Object)
            If sheet Is Nothing Then Return
            Try
                Dim cell = app.ActiveCell
                Dim r = CInt(cell.Row) - 1, c = CInt(cell.Column) - 1
                If r < grid.RowCount AndAlso c < grid.ColumnCount AndAlso (grid.CurrentCell Is Nothing OrElse grid.CurrentCell.RowIndex <> r OrElse grid.CurrentCell.ColumnIndex <> c) Then
                    grid.CurrentCell = grid(c, r)
                End If
            Catch ex As Exception
            End Try
        End Sub

        ' A click in the grid selects those cells in the sheet, so Selection and ActiveCell follow.
        Private Sub GridSelectionChanged(sender As Object, e As EventArgs)
            If syncing OrElse grid.SelectedCells.Count = 0 Then Return
            Dim sheet = ActiveSheet()
            If sheet Is Nothing Then Return
            Dim cells = grid.SelectedCells.Cast(Of DataGridViewCell)()
            Dim r1 = cells.Min(Function(x) x.RowIndex) + 1, r2 = cells.Max(Function(x) x.RowIndex) + 1
            Dim c1 = cells.Min(Function(x) x.ColumnIndex) + 1, c2 = cells.Max(Function(x) x.ColumnIndex) + 1
            Try
                sheet.Range(sheet.Cells(r1, c1), sheet.Cells(r2, c2)).Select()
                If grid.CurrentCell IsNot Nothing Then sheet.Cells(grid.CurrentCell.RowIndex + 1, grid.CurrentCell.ColumnIndex + 1).Activate()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub BuildSheetTabs()
            Dim names As New List(Of String), active = ""
            Try
                If app.Workbooks.Count > 0 Then
                    For Each ws In app.ActiveWorkbook.Worksheets
                        names.Add(CStr(ws.Name))
                    Next
                    active = CStr(app.ActiveSheet.Name)
                End If
            Catch ex As Exception
            End Try
            Dim key = String.Join(vbTab, names) & vbLf & active
            If key = sheetKey Then Return
            sheetKey = key
            sheetTabs.Items.Clear()
            For Each n In names
                Dim name = n
                Dim b As New ToolStripButton(name) With {.Checked = (name = active)}
                AddHandler b.Click, Sub() Run(Sub() app.ActiveWorkbook.Worksheets(name).Activate())
                sheetTabs.Items.Add(b)
            Next
        End Sub

        ' The buttons the add-in put on Excel's command bars.
        Private Sub BuildCommandStrip()
            Dim controls As New List(Of Microsoft.Office.Core.CommandBarControl)
            Try
                For Each bar As Microsoft.Office.Core.CommandBar In app.CommandBars
                    For Each c As Microsoft.Office.Core.CommandBarControl In bar.Controls
                        If c.Visible Then controls.Add(c)
                    Next
                Next
            Catch ex As Exception
            End Try
            Dim key = String.Join(vbTab, controls.Select(Function(c) c.Caption & "|" & c.Enabled))
            If key = commandKey Then Return
            commandKey = key
            commandStrip.Items.Clear()
            For Each c In controls
                commandStrip.Items.Add(CommandItem(c))
            Next
            commandStrip.Visible = controls.Count > 0
        End Sub

        Private Function CommandItem(c As Microsoft.Office.Core.CommandBarControl) As ToolStripItem
            Dim b As New ToolStripButton(c.Caption) With {.Enabled = c.Enabled}
            AddHandler b.Click, Sub() Run(Sub() c.Execute())
            Return b
        End Function

        ' One tab page per ribbon tab, one box per group, one WinForms control per ribbon control.
        Private Sub BuildRibbons()
            shownRibbons = AddInLoader.Ribbons.Count
            ribbonTabs.TabPages.Clear()
            bound.Clear()
            For Each r In AddInLoader.Ribbons
                For Each t In r.Tabs
                    Dim page As New TabPage(If(t.Label <> "", t.Label, t.Name))
                    Dim groups As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
                    For Each g In t.Groups
                        Dim box As New GroupBox With {.Text = g.Label}
                        AddItems(box, g.Items)
                        groups.Controls.Add(box)
                        Bind(box, g)
                    Next
                    page.Controls.Add(groups)
                    ribbonTabs.TabPages.Add(page)
                Next
            Next
            ribbonTabs.Visible = ribbonTabs.TabPages.Count > 0
        End Sub

        Private Sub AddItems(panel As Control, items As IEnumerable(Of RibbonControl))
            For Each rc In items
                Dim c = MakeControl(rc)
                If c IsNot Nothing Then panel.Controls.Add(c) : Bind(c, rc)
            Next
        End Sub

        Private Function MakeControl(rc As RibbonControl) As Control
            Dim ctrl = rc
            Select Case True
                Case TypeOf rc Is RibbonToggleButton, TypeOf rc Is RibbonCheckBox
                    Dim cb As New CheckBox With {.AutoSize = True, .AutoCheck = False}
                    If TypeOf rc Is RibbonToggleButton Then cb.Appearance = Appearance.Button
                    AddHandler cb.Click, Sub() Run(Sub() ctrl.PerformClick())
                    Return cb
                Case TypeOf rc Is RibbonButton
                    Dim b As New Button With {.AutoSize = True}
                    AddHandler b.Click, Sub() Run(Sub() ctrl.PerformClick())
                    Return b
                Case TypeOf rc Is RibbonGallery
                    Dim b As New Button With {.AutoSize = True}
                    Dim menu As New ContextMenuStrip
                    AddHandler b.Click, Sub()
                                            FillMenu(menu.Items, DirectCast(ctrl, RibbonGallery))
                                            menu.Show(b, 0, b.Height)
                                        End Sub
                    Return b
            End Select
            Return Nothing
        End Function

        ' A gallery's buttons.
        Private Sub FillMenu(target As ToolStripItemCollection, gallery As RibbonGallery)
            target.Clear()
            For Each btn In gallery.Buttons
                Dim bt = btn
                AddHandler target.Add(bt.Label).Click, Sub() Run(Sub() bt.PerformClick())
            Next
        End Sub

        Private Sub Bind(c As Control, rc As RibbonControl)
            bound.Add(New KeyValuePair(Of Control, RibbonControl)(c, rc))
        End Sub

        ' Labels, states and checks that the add-in changes show up at once.
        Private Sub SyncRibbonControls()
            For Each pair In bound
                Dim c = pair.Key, rc = pair.Value
                Dim label = If(rc.Label <> "", rc.Label, rc.Name)
                If TypeOf c IsNot TextBox AndAlso TypeOf c IsNot ComboBox AndAlso c.Text <> label Then c.Text = label
                c.Enabled = rc.Enabled
                c.Visible = rc.Visible
                Dim cb = TryCast(c, CheckBox)
                If cb IsNot Nothing Then cb.Checked = If(TypeOf rc Is RibbonToggleButton, DirectCast(rc, RibbonToggleButton).Checked, DirectCast(rc, RibbonCheckBox).Checked)
            Next
            For Each box In bound.Select(Function(p) TryCast(p.Key, GroupBox)).Where(Function(b) b IsNot Nothing)
                LayOutGroup(box)
            Next
        End Sub

        ' A group's shown controls in columns of up to three rows, as the ribbon stacks them; the box fits them all.
        Private Sub LayOutGroup(box As GroupBox)
            Dim x = 6, y = 18, colWidth = 0
            For Each pair In bound.Where(Function(p) p.Key.Parent Is box AndAlso p.Value.Visible)
                Dim size = If(pair.Key.AutoSize, pair.Key.PreferredSize, pair.Key.Size)
                If y > 18 AndAlso y + size.Height > 100 Then x += colWidth + 4 : y = 18 : colWidth = 0
                pair.Key.Location = New Point(x, y)
                y += size.Height + 2 : colWidth = Math.Max(colWidth, size.Width)
            Next
            box.Size = New Size(Math.Max(x + colWidth, TextRenderer.MeasureText(box.Text, box.Font).Width + 6) + 6, 104)
        End Sub

        ' Runs one action of the user's, then redraws. Excel drops what an add-in's handler throws; it is logged here.
        Private Sub Run(action As Action)
            Try
                action()
            Catch ex As Exception
                Console.Error.WriteLine("Host: " & ex.ToString())
            End Try
            If Not IsDisposed Then RefreshAll()
        End Sub
    End Class
End Namespace
