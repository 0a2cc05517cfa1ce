Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
''' <summary>
''' Reading crosshair (防止看错行): while it is on, a see-through overlay (KCH_Form) marks the whole
''' row and the whole column of the active cell. It follows the selection; the mouse, scroll and
''' window hooks (CutCopyHooks.HookManager) and the add-in's sheet and window events call DrawJGD.
''' ThisAddIn keeps the on/off state (K_IsStart) in a setting across sessions.
''' </summary>
Public Module KCH
    Public K_IsStart As Boolean = False
    ''' <summary>
    ''' Opacity of the overlay, 0 to 255, as SetLayeredWindowAttributes takes it.
    ''' </summary>
    Public K_TMD As Integer = 96
    ''' <summary>
    ''' Row and column of the cell that is marked now; 0 while nothing is shown.
    ''' </summary>
    Public K_Row As Integer = 0
    Public K_Column As Integer = 0
    Private K_Form As KCH_Form
    Private WithEvents K_App As Excel.Application

    Public Sub KCHstart()
        K_IsStart = True
        K_App = AddinGlobals.ExcelApp
        DrawJGD()
    End Sub

    Public Sub KCHend()
        K_IsStart = False
        K_App = Nothing
        UnShow()
        If K_Form IsNot Nothing Then
            K_Form.Dispose()
            K_Form = Nothing
        End If
    End Sub

    Private Sub K_App_SheetSelectionChange(ByVal Sh As Object, ByVal Target As Excel.Range) Handles K_App.SheetSelectionChange
        DrawJGD()
    End Sub

    ''' <summary>
    ''' Marks the active cell's row and column. Nothing is drawn while the crosshair is off; when
    ''' the selection is not a range (a shape, a chart) the overlay is hidden.
    ''' </summary>
    Public Sub DrawJGD()
        Try
            If Not K_IsStart Then
                Exit Sub
            End If
            ' The hooks' monitor thread calls this too; the overlay is only touched on its own thread.
            If K_Form IsNot Nothing AndAlso K_Form.InvokeRequired Then
                K_Form.BeginInvoke(New MethodInvoker(AddressOf DrawJGD))
                Exit Sub
            End If
            Dim app As Excel.Application = AddinGlobals.ExcelApp
            If app.ActiveWindow Is Nothing OrElse Not TypeOf app.Selection Is Excel.Range Then
                UnShow()
                Exit Sub
            End If
            Dim cell As Excel.Range = app.ActiveCell
            K_Row = cell.Row
            K_Column = cell.Column

            If K_Form Is Nothing OrElse K_Form.IsDisposed Then
                K_Form = New KCH_Form()
                K_Form.StartPosition = FormStartPosition.Manual
                K_Form.TopMost = True
                K_Form.BackColor = Color.Yellow
                K_Form.SetPenetrateTest()
            End If

            ' Points to screen pixels as CellLookupForm does: 72 / DPI points per pixel, scaled by
            ' the zoom, counted from the window's sheet origin.
            Dim win As Excel.Window = app.ActiveWindow
            Dim pointsPerPixelX As Double
            Dim pointsPerPixelY As Double
            Using g As Graphics = K_Form.CreateGraphics()
                pointsPerPixelX = 72 / g.DpiX * (100 / win.Zoom)
                pointsPerPixelY = 72 / g.DpiY * (100 / win.Zoom)
            End Using
            Dim x0 As Integer = win.PointsToScreenPixelsX(0)
            Dim y0 As Integer = win.PointsToScreenPixelsY(0)
            ' The overlay covers the screen from the sheet origin to the right and bottom edges; its
            ' region keeps only the two bands, the rest lets the sheet show through.
            Dim area As Rectangle = Screen.FromPoint(New Point(x0, y0)).WorkingArea
            area = Rectangle.FromLTRB(Math.Max(x0, area.Left), Math.Max(y0, area.Top), area.Right, area.Bottom)
            Dim rowBand As New Rectangle(0, CInt(y0 + cell.Top / pointsPerPixelY) - area.Top, area.Width, CInt(cell.Height / pointsPerPixelY))
            Dim columnBand As New Rectangle(CInt(x0 + cell.Left / pointsPerPixelX) - area.Left, 0, CInt(cell.Width / pointsPerPixelX), area.Height)
            Dim bands As New Region(rowBand)
            bands.Union(columnBand)
            K_Form.Bounds = area
            K_Form.Region = bands
            K_Form.Show()
        Catch ex As Exception
            Debug.Print(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Hides the overlay and forgets the marked cell; the crosshair stays on for the next DrawJGD.
    ''' </summary>
    Public Sub UnShow()
        K_Row = 0
        K_Column = 0
        TempUnShow()
    End Sub

    ''' <summary>
    ''' Hides the overlay for a moment (while a cell is being edited); the next DrawJGD shows it.
    ''' </summary>
    Public Sub TempUnShow()
        Try
            If K_Form IsNot Nothing Then
                K_Form.Hide()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
End Namespace
