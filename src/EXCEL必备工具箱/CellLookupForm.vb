' Shows a floating search box under Excel's active cell that filters AddinGlobals.Rules by typed
' text and lists the matching keys. Load measures the window frame once, so later height changes
' can size the form to end just below the last visible control. Each text change refilters, caps
' the list at 101 keys, resizes list and form, then moves the form under the active cell and lifts
' it back inside the screen's working area. The link label reruns the same filter without the cap,
' and Enter writes either the typed text or the selected key.
Imports ExcelExport

Namespace EXCEL必备工具箱
Public Class CellLookupForm

    ''' <summary>
    ''' Scale percent applied to the small pixel gaps below; it stays 100 (no scaling) unless Load
    ''' finds a positive AddinGlobals.ScalePercent.
    ''' </summary>
    Dim number As Integer = 100

    '调整控件纵向坐标
    Dim position As Integer = 22

    '调整控件横向坐标
    Dim coordinate1 As Integer = 8

    Private Declare Ansi Function GetDC Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Ansi Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Ansi Function ReleaseDC Lib "user32.dll" (ByVal hwnd As Integer, ByVal hdc As Integer) As Integer

    Public Sub New()
        InitializeComponent()
        ' These events are wired here, while the handlers below use Handles clauses; giving any of
        ' these a Handles clause as well would make it run twice.
        AddHandler Me.Activated, AddressOf CellLookupForm_Activated
        AddHandler TextBox1.Click, AddressOf TextBox1_Click
        AddHandler ListBox1.Click, AddressOf ListBox1_Click
        AddHandler ListBox1.KeyDown, AddressOf ListBox1_KeyDown
        AddHandler Button1.Click, AddressOf Button1_Click
    End Sub

    '窗体移到活动单元格下方
    Private Sub MoveNearActiveCell()
        Dim activeCell As Microsoft.Office.Interop.Excel.Range
        Dim hdc As Integer
        Dim screenWidth As Integer
        Dim screenHeight As Integer
        Dim x As Integer
        Dim y As Integer
        Dim pointsPerPixelX As Single
        Dim pointsPerPixelY As Single
        Try
            Dim application As Microsoft.Office.Interop.Excel.Application = AddinGlobals.ExcelApp
            If application.Workbooks.Count = 0 Then
                Exit Sub
            End If
            activeCell = application.ActiveCell
            ' The form is placed at the cell one row down, so it opens below the active cell
            ' instead of covering it.
            activeCell = activeCell.Offset(1, 0)
            ' The screen device context is only needed for the DPI reads and is released straight
            ' after them.
            hdc = GetDC(0)
            ' Indexes 88 and 90 are the horizontal and vertical logical DPI. At 96 DPI and 100%
            ' zoom this gives 0.75 points per pixel; at 200% zoom it gives 0.375, so cell offsets
            ' in points turn into twice as many pixels.
            pointsPerPixelX = CSng(72 / GetDeviceCaps(hdc, 88) * (100 / AddinGlobals.ExcelApp.ActiveWindow.Zoom))
            pointsPerPixelY = CSng(72 / GetDeviceCaps(hdc, 90) * (100 / AddinGlobals.ExcelApp.ActiveWindow.Zoom))
            ReleaseDC(0, hdc)
            ' The screen pixel of the window's origin is added to the cell's offset in pixels. For
            ' example, a 150-point Left at 0.75 points per pixel adds 200 pixels.
            x = CInt(AddinGlobals.ExcelApp.ActiveWindow.PointsToScreenPixelsX(0) + activeCell.Left / pointsPerPixelX)
            y = CInt(AddinGlobals.ExcelApp.ActiveWindow.PointsToScreenPixelsY(0) + activeCell.Top / pointsPerPixelY)
            screenWidth = Screen.PrimaryScreen.Bounds.Width
            screenHeight = Screen.PrimaryScreen.Bounds.Height
            ' If the window origin gives a negative position, only the cell offset is used.
            If x < 0 Then
                x = CInt(activeCell.Left / pointsPerPixelX)
            End If
            If y < 0 Then
                y = CInt(activeCell.Top / pointsPerPixelY)
            End If
            ' Mod wraps the position into the primary screen's size; x = 2000 on a 1920-pixel-wide
            ' screen gives 80.
            Me.Left = x Mod screenWidth
            Me.Top = y Mod screenHeight
            application = Nothing
        Catch ex As Exception
            ' Errors numbered 0 or 5 are ignored. Any other error is passed to ReportCaughtError.
            If Not (Err.Number = 0 Or Err.Number = 5) Then
                AddinGlobals.ReportError()
            End If
        End Try
    End Sub

    Private Sub CellLookupForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        AddinGlobals.ConfigStore = Nothing
    End Sub

    Private Sub CellLookupForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            If AddinGlobals.ScalePercent > 0 Then
                number = AddinGlobals.ScalePercent
            End If
            ' The side border is half the width difference. Subtracting both borders from the
            ' non-client height leaves the title bar part, and these two values are added back
            ' whenever the form height is set.
            coordinate1 = CInt((Me.Width - Me.ClientSize.Width) / 2)
            position = Me.Height - Me.ClientSize.Height - coordinate1 * 2
            ' Collapsed height: the form ends 5 scaled pixels above labelTS, which hides the list
            ' and everything below it.
            Me.Height = CInt(position + (labelTS.Location.Y - 5 * number / 100) + coordinate1 * 2)
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

#Region "搜索框"

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If

            ' Up or Down moves focus into the list and starts at its first entry.
            If ListBox1.Items.Count > 0 AndAlso (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up) Then
                ListBox1.Focus()
                ListBox1.SelectedIndex = 0
            End If

            ' Enter with no matches writes the typed text; with matches it writes the selected key
            ' into the active cell.
            If ListBox1.Items.Count = 0 And e.KeyCode = Keys.Return Then
                WriteTypedText()
            End If

            If ListBox1.Items.Count > 0 And e.KeyCode = Keys.Return Then
                WriteSelectedItem(AddinGlobals.ExcelApp.ActiveCell)
            End If
        Catch ex As Exception
            If Not (Err.Number = 0 Or Err.Number = 5) Then
                AddinGlobals.ReportError()
            End If
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.TextChanged
        Dim topPosition As Integer
        Dim workingBottom As Integer
        Try
            Dim itemHeight As Integer = ListBox1.ItemHeight
            Dim count As Integer = 0

            If Len(TextBox1.Text) > 0 Then
                ListBox1.Items.Clear()
                ' Both sides are upper-cased, so matching is case-insensitive and can hit either
                ' the key or the value, while the list shows only keys.
                Dim filterText As String = TextBox1.Text.ToUpper
                Dim matches = (From TS In AddinGlobals.Rules
                               Where TS.Key.ToUpper.Contains(filterText) Or TS.Value.ToUpper.Contains(filterText)
                               Select TS).Distinct()
                For Each item In matches
                    ' The check runs before each add, so at most 101 keys are listed.
                    If count > 100 Then
                        Exit For
                    End If
                    ListBox1.Items.Add(item.Key)
                    count = count + 1
                Next
            Else
                ListBox1.Items.Clear()
            End If

            count = ListBox1.Items.Count

            Select Case count
                Case 0
                    ListBox1.Height = 0
                Case Is <= 10
                    ' The list shows up to 10 rows plus scaled padding. With ItemHeight 12 and
                    ' scale 100, 3 matches give 12*3+6 = 42 pixels, and 15 matches stop at 12*10+6
                    ' = 126.
                    ListBox1.Height = CInt(itemHeight * count + 6 * number / 100)
                Case Is > 10
                    ListBox1.Height = CInt(itemHeight * 10 + 6 * number / 100)
            End Select

            ' With 100 or more entries the list may be cut off, so the link and Label3 are placed
            ' below the list and the form grows to include them.
            If count < 100 Then
                LinkLabel1.Visible = False
                Label3.Visible = False
                If count <> 0 Then
                    Me.Height = CInt(position + (ListBox1.Top + ListBox1.Height + 2 * number / 100) + coordinate1 * 2)
                Else
                    Me.Height = CInt(position + (labelTS.Location.Y - 5 * number / 100) + coordinate1 * 2)
                End If
            Else
                LinkLabel1.Visible = True
                Label3.Visible = True
                LinkLabel1.Top = CInt(ListBox1.Top + ListBox1.Height + 3 * number / 100)
                Label3.Top = CInt(ListBox1.Top + ListBox1.Height + 3 * number / 100)
                Me.Height = position + (LinkLabel1.Location.Y + LinkLabel1.Height) + coordinate1 * 2
            End If

            If ListBox1.Items.Count > 0 Then
                ListBox1.SelectedIndex = 0
            End If

            ' The form is repositioned only after its height is final, so the following bottom
            ' check uses the new size.
            MoveNearActiveCell()

            '超出屏幕工作区时上移
            topPosition = Me.Top
            workingBottom = Screen.PrimaryScreen.WorkingArea.Bottom
            ' For example, with a working bottom of 1040, Top 900 and Height 200, the bottom of
            ' 1100 is too low, so Top becomes 840; tall forms are clamped at 0.
            If Me.Bottom > workingBottom Then
                topPosition = workingBottom - Me.Height
                If topPosition < 0 Then
                    topPosition = 0
                End If
                Me.Top = topPosition
            End If
        Catch ex As Exception
            If Not (Err.Number = 0 Or Err.Number = 5) Then
                AddinGlobals.ReportError()
            End If
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Same filter as TextChanged but with no cap, so every match is listed, and the link hides
    ''' itself once it has been used.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim itemHeight As Integer = ListBox1.ItemHeight
            Dim count As Integer = 0

            If Len(TextBox1.Text) > 0 Then
                ListBox1.Items.Clear()
                Dim filterText As String = TextBox1.Text.ToUpper
                Dim matches = (From TS In AddinGlobals.Rules
                               Where TS.Key.ToUpper.Contains(filterText) Or TS.Value.ToUpper.Contains(filterText)
                               Select TS).Distinct()
                For Each item In matches
                    ListBox1.Items.Add(item.Key)
                Next
            Else
                ListBox1.Items.Clear()
            End If

            count = ListBox1.Items.Count

            Select Case count
                Case 0
                    ListBox1.Height = 0
                Case Is <= 10
                    ListBox1.Height = CInt(itemHeight * count + 6 * number / 100)
                Case Is > 10
                    ListBox1.Height = CInt(itemHeight * 10 + 6 * number / 100)
            End Select

            ' When there are no matches it keeps the collapsed height and leaves the link's
            ' visibility as it is.
            If count <= 0 Then
                Me.Height = CInt(position + (labelTS.Location.Y - 5 * number / 100) + coordinate1 * 2)
            Else
                LinkLabel1.Visible = False
                Label3.Visible = False
                Me.Height = CInt(position + (ListBox1.Top + ListBox1.Height + 2 * number / 100) + coordinate1 * 2)
            End If
        Catch ex As Exception
            If Not (Err.Number = 0 Or Err.Number = 5) Then
                AddinGlobals.ReportError()
            End If
        End Try
    End Sub

End Class
End Namespace
