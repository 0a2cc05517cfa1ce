' Draws one workbook tab as a custom-painted button with a rounded top, a gradient fill and a
' close cross, and turns mouse actions on it into workbook operations in the running Excel
' instance. Setting FullName fixes the caption, tooltip and width. A left click either closes the
' workbook, when it lands in the close box, or brings that workbook's window forward; a double
' click can also close it. Dragging carries FullName as text to another tab, whose drop handler
' reorders WindowHookManager._classNames and asks the active tab form to rebuild. Colours, font
' and some behaviours come from AddinGlobals.ReadSetting, read again on every paint, while the
' base and border colours are shared by all tabs.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO
Imports ExcelExport
Imports WindowHooks

Namespace EXCEL必备工具箱
Public Class ButtonEX

    '鼠标是不是进入到按钮区域
    Dim mouse_enter As Boolean
    Dim MOUSE_DOWN As Boolean '这里声明的是鼠标有没有点下去.

    ''' <summary>
    ''' Set to True by ShowAndResize when WindowHookManager._titleNames lists this tab's FullName;
    ''' at that point an asterisk is also appended to ShowText.
    ''' </summary>
    Public TabHasStar As Boolean = False

    ''' <summary>
    ''' Read once, when the class is first used: a non-empty setting value allows dragging tabs for
    ''' every instance. OnMouseDown only arms a drag when this is True.
    ''' </summary>
    Public Shared MBQ_CanDrag As Boolean = CBool(IIf(AddinGlobals.ReadSetting("") = "", False, True))

    ''' <summary>
    ''' Shared default fill colour, so changing it through BaseColor affects every tab on its next
    ''' repaint; assigning it does not invalidate existing tabs.
    ''' </summary>
    Private Shared _BaseColor As Color = Color.FromArgb(166, 222, 255)

    Dim _BackColor As Color = Color.FromArgb(234, 247, 254)

    ''' <summary>
    ''' Shared default border colour; a non-zero numeric setting read in FillRoundRectangleGradient
    ''' overrides it on each paint.
    ''' </summary>
    Private Shared _BorderColor As Color = Color.FromArgb(23, 169, 254)

    Dim _Showclose As Boolean = True

    ''' <summary>
    ''' Scale factor for all tab sizes. ScalePercent 0 or 101 gives 1, otherwise ScalePercent / 100; for
    ''' example 200 gives 2.0, so the close box is 28, the corner diameter 44 and the tab height 46.
    ''' </summary>
    Dim BaseScale As Single = CSng(IIf(AddinGlobals.ScalePercent = 0 Or AddinGlobals.ScalePercent = 101, 1, AddinGlobals.ScalePercent / 100))

    Dim _CloseSize As Integer = CInt(14 * BaseScale)
    ''' <summary>
    ''' Used as the diameter of the two top corner arcs in GetOuterBorderPath, not as a close-box
    ''' size.
    ''' </summary>
    Dim _showclosesize As Integer = CInt(22 * BaseScale)
    Dim _tabHeight As Integer = CInt(23 * BaseScale)

    Private _Selected As Boolean = False

    Dim _FullName As String = ""

    Public ShowText As String = ""
    Public ToolTipText As String = ""

    ''' <summary>
    ''' Armed by a left press when MBQ_CanDrag is True and consumed by the first OnMouseMove, so
    ''' each press starts at most one drag.
    ''' </summary>
    Private moving As Boolean = False

    ''' <summary>
    ''' Records whether the Chinese input method was in Chinese mode when the pointer entered the
    ''' tab; OnMouseDown reapplies that mode after handling a left click.
    ''' </summary>
    Dim shurufaon As Boolean = False

    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer

    ''' <summary>
    ''' Setting it repaints the tab. The selected colour and the missing bottom border line apply
    ''' only while it is True.
    ''' </summary>
    Public Property Selected() As Boolean '是否被选中
        Set(ByVal value As Boolean)
            _Selected = value
            Invalidate()
        End Set
        Get
            Return _Selected
        End Get
    End Property

    ''' <summary>
    ''' Each assignment recomputes ShowText, ToolTipText and Width through ShowAndResize, so the
    ''' width is measured with whatever Font the control has at that moment.
    ''' </summary>
    Public Property FullName As String
        Get
            Return _FullName
        End Get
        Set(value As String)
            _FullName = value
            ShowAndResize()
        End Set
    End Property

    ''' <summary>
    ''' Builds the caption from the file-name part of _FullName and sizes the tab to fit it; any
    ''' exception is swallowed, leaving the earlier values in place.
    ''' </summary>
    Public Sub ShowAndResize()
        Try
            Dim _FullName_FileName As String = Path.GetFileName(_FullName)

            ShowText = _FullName_FileName
            ' Names longer than 30 characters keep their first 17 and last 10 characters around
            ' "...": a 40-character name becomes a 30-character caption.
            If Len(_FullName_FileName) > 30 Then
                ShowText = Strings.Left(_FullName_FileName, 17) & "..." & Strings.Right(_FullName_FileName, 10)
            End If

            If WindowHookManager._titleNames.Contains(FullName) Then
                TabHasStar = True
                ShowText = ShowText & "*"
            End If

            ' Despite its name, extension receives the path with the extension cut off at its last
            ' occurrence: "C:\a\Book1.xlsx" gives "C:\a\Book1". If both ".xlam" and ".xlsx" occur,
            ' the ".xlsx" cut wins because it runs second.
            Dim extension As String = ""
            If InStr(_FullName, ".xlam") > 0 Then
                extension = Strings.Left(_FullName, InStrRev(_FullName, ".xlam") - 1)
            End If
            If InStr(_FullName, ".xlsx") > 0 Then
                extension = Strings.Left(_FullName, InStrRev(_FullName, ".xlsx") - 1)
            End If

            ' The tooltip is filled only when this setting is non-empty: the file name, then on a
            ' second line the path without its extension, when one was found.
            If AddinGlobals.ReadSetting("") <> "" Then
                ToolTipText = Path.GetFileName(_FullName_FileName) & IIf(extension <> "", vbNewLine & extension, "")
            End If

            ' Width is the left margin of 6*BaseScale, plus the measured text width, plus the
            ' close box and its right margin. At scale 1, a 100-pixel caption gives 6 + 100 + 14 +
            ' 6 = 126.
            If ShowText <> "" Then
                Width = CInt(6 * BaseScale + TextRenderer.MeasureText(ShowText, Font).Width + (_CloseSize + 6 * BaseScale))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public ReadOnly Property ShowClose As Boolean
        Get
            Return _Showclose
        End Get
    End Property

    Public ReadOnly Property TabCloseSize() As Integer
        Get
            Return _CloseSize
        End Get
    End Property

    <DefaultValue(GetType(Color), "166, 222, 255")>
    Public Shared Property BaseColor() As Color
        Get
            Return _BaseColor
        End Get
        Set(value As Color)
            _BaseColor = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the colour only in _BackColor and repaints the control and its children; the
    ''' constructor assigns Transparent through this setter.
    ''' </summary>
    <Browsable(True)>
    <DefaultValue(GetType(Color), "234, 247, 254")>
    <EditorBrowsable(EditorBrowsableState.Always)>
    Public Overrides Property BackColor As Color
        Set(value As Color)
            _BackColor = value
            Invalidate(True)
        End Set
        Get
            Return _BackColor
        End Get
    End Property

    <DefaultValue(GetType(Color), "23, 169, 254")>
    Public Shared Property BorderColor() As Color
        Set(value As Color)
            _BorderColor = value
        End Set
        Get
            Return _BorderColor
        End Get
    End Property

    Public Sub New()
        '在这里对窗体按钮的样式进行了设置.
        Cursor = Cursors.Hand
        TextAlign = ContentAlignment.MiddleLeft
        ' UserPaint together with AllPaintingInWmPaint and OptimizedDoubleBuffer lets OnPaint draw
        ' the whole tab in one buffered pass. ResizeRedraw repaints the tab when ShowAndResize
        ' changes Width.
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
        SetStyle(ControlStyles.StandardClick, True)
        SetStyle(ControlStyles.StandardDoubleClick, True)
        AllowDrop = True
        ' Height comes from the scaled _tabHeight; Width is set later by ShowAndResize, once
        ' FullName is known.
        Height = _tabHeight
        Me.InitializeComponent()
    End Sub

    '处理中文输入法
    Private Sub ButtonEX_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Runs when OnMouseEnter calls MyBase.OnMouseEnter, so that override must keep its base
        ' call for this capture to happen.
        Try
            shurufaon = class中文输入法中文模式.Is中文输入法且处于中文输入状态(AddinGlobals.ExcelApp.Hwnd)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' mouse_enter and MOUSE_DOWN only decide whether OnPaint calls Update; the hover colour itself
    ''' comes from the cursor position.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        Try
            mouse_enter = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        Try
            mouse_enter = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim hwnd As Integer
        Dim deskHwnd As Integer
        Dim childHwnd As Integer
        Try
            MOUSE_DOWN = True
            Invalidate()
            MyBase.OnMouseDown(e)
            Dim wbCount As Integer = 0
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The drag is armed here but only started by OnMouseMove; OnMouseUp disarms it if
                ' the pointer never moves.
                If MBQ_CanDrag Then
                    moving = True
                End If

                ' Same rectangle as the cross drawn in FillRoundRectangleGradient, so both must
                ' change together. At scale 1 on a 126-wide tab it spans x 106 to 120, offset down
                ' by (Height - FontHeight) / 2.
                Dim CloseBtn As Rectangle
                CloseBtn = ClientRectangle
                CloseBtn.Offset(CInt(CloseBtn.Width - (_CloseSize + 6 * BaseScale)), CInt((Height - FontHeight) / 2))
                CloseBtn.Width = _CloseSize
                CloseBtn.Height = _CloseSize

                If CloseBtn.Contains(e.Location) Then
                    For Each wb As Microsoft.Office.Interop.Excel.Workbook In AddinGlobals.ExcelApp.Workbooks
                        If wb.FullName = FullName Then
                            ' Counts workbooks before closing, so the tab is disposed only when
                            ' the count actually drops; if Close throws or leaves the workbook
                            ' open, the tab stays.
                            wbCount = AddinGlobals.ExcelApp.Workbooks.Count
                            Try
                                wb.Close()
                            Catch ex As Exception
                            End Try
                            If AddinGlobals.ExcelApp.Workbooks.Count < wbCount Then
                                Try
                                    Me.Dispose()
                                Catch ex As Exception
                                End Try
                            End If
                            Exit For
                        End If
                    Next
                Else
                    Dim filename As String = ""
                    ' Finds the Excel window whose workbook matches this tab and activates it by
                    ' one of two paths, chosen by AddinGlobals.ExcelVersion.
                    For Each window As Microsoft.Office.Interop.Excel.Window In AddinGlobals.ExcelApp.Windows
                        Dim wb As Microsoft.Office.Interop.Excel.Workbook = WindowHookManager.GetWorkbook(window)
                        If wb IsNot Nothing AndAlso wb.FullName = FullName Then
                            ' At version 15 and above, window.Hwnd itself is restored and brought
                            ' to the foreground. Below that, the code searches for the workbook's
                            ' child window inside Excel's main window and clicks it.
                            If AddinGlobals.ExcelVersion >= 15 Then
                                hwnd = window.Hwnd
                                ' Clicking the tab of the window that is already active does
                                ' nothing further.
                                If hwnd = AddinGlobals.ExcelApp.ActiveWindow.Hwnd Then
                                    Exit For
                                End If
                                If Not window.Visible Then
                                    window.Visible = True
                                End If
                                If window.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMinimized Then
                                    Try
                                        ' 9 is SW_RESTORE, which undoes the minimised state before
                                        ' the window is brought forward.
                                        ShowWindow(hwnd, 9)
                                    Catch ex As Exception
                                    End Try
                                End If
                                Try
                                    SetForegroundWindow(hwnd)
                                    ' When the now-active window is one the hook manager treats as
                                    ' a tab window, the hook manager's own tab activation is also
                                    ' run for this handle.
                                    If CBool(WindowHookManager.IsTabWindow(AddinGlobals.ExcelApp.ActiveWindow.Hwnd)) Then
                                        WindowHookManager.ActivateTab(hwnd)
                                    End If
                                Catch ex As Exception
                                End Try
                            Else
                                If Not window.Visible Then
                                    window.Visible = True
                                End If
                                hwnd = AddinGlobals.ExcelApp.Hwnd
                                ' The "EXCEL7" child of the main window is the parent that is
                                ' searched; FindChildWindow then matches its "EXCELDESKTOP"
                                ' children by caption.
                                deskHwnd = FindWindowEx(hwnd, 0, "EXCEL7", vbNullString)
                                Try
                                    filename = Path.GetFileName(FullName)
                                    ' Captions are tried in turn: the bare file name, then the
                                    ' name with ".xlam", ".xlsx" and ".xlsm" appended, then the
                                    ' full path and the full path with ".xlsx". Later lookups run
                                    ' only while the handle is still 0.
                                    childHwnd = FindChildWindow(deskHwnd, filename)
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & ".xlam")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & ".xlsx")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & ".xlsm")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & "")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & "")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & "")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & "")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & "")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, filename & "")
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, FullName)
                                    End If
                                    If childHwnd = 0 Then
                                        childHwnd = FindChildWindow(deskHwnd, FullName & ".xlsx")
                                    End If
                                    If childHwnd <> 0 Then
                                        ' 513 is WM_LBUTTONDOWN, a simulated left press on the
                                        ' found window; nothing is sent when every caption lookup
                                        ' returned 0.
                                        SendMessage(childHwnd, 513, 0, 0)
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                            ' Only the first window whose workbook matches FullName is handled.
                            Exit For
                        End If
                    Next
                End If

                Try
                    ' Reapplies the Chinese input mode captured on MouseEnter, after whichever
                    ' close or activation ran above.
                    If shurufaon Then
                        class中文输入法中文模式.set中文输入法切换到中文模式(AddinGlobals.ExcelApp.Hwnd)
                    End If
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when no matching child exists, which the caller's chain of lookups relies on.
    ''' </summary>
    Private Function FindChildWindow(ByVal parentHwnd As Integer, ByVal caption As String) As Integer
        Return FindWindowEx(parentHwnd, 0, "EXCELDESKTOP", caption)
    End Function

    ''' <summary>
    ''' Clearing moving here keeps a later move with no button pressed from starting a drag.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MOUSE_DOWN = False
        moving = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        Dim wbCount As Integer
        Try
            ' Double-click closing is off unless this setting is non-empty; otherwise it closes
            ' the workbook exactly as the close box does.
            If AddinGlobals.ReadSetting("") = "" Then
                Exit Sub
            End If

            For Each wb As Microsoft.Office.Interop.Excel.Workbook In AddinGlobals.ExcelApp.Workbooks
                If wb.FullName = FullName Then
                    wbCount = AddinGlobals.ExcelApp.Workbooks.Count
                    Try
                        wb.Close()
                    Catch ex As Exception
                    End Try
                    If AddinGlobals.ExcelApp.Workbooks.Count < wbCount Then
                        Try
                            Me.Dispose()
                        Catch ex As Exception
                        End Try
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Unlike the click handler, this one shows its errors in a message box.
            MsgBox(ex.Message)
        End Try
    End Sub

    Protected Overrides Sub OnPaint(ByVal Pevent As System.Windows.Forms.PaintEventArgs)
        Try
            ' Base painting runs first, and everything below is drawn over it.
            MyBase.OnPaint(Pevent)
            MyBase.OnPaintBackground(Pevent)

            ' Update is forced only while the tab is neither pressed nor hovered.
            If Not MOUSE_DOWN AndAlso Not mouse_enter Then
                Update()
            End If
            FillRoundRectangleGradient(Pevent.Graphics, ClientRectangle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillRoundRectangleGradient(ByVal g As Graphics, ByVal rctClient As Rectangle)
        Try
            Dim rct As Rectangle = rctClient
            ' Hover is judged from the live cursor position rather than from mouse_enter, so a
            ' repaint from any cause picks the matching colour.
            Dim ata As Point = Me.PointToClient(Cursor.Position)
            Dim mode As LinearGradientMode = LinearGradientMode.Vertical
            Dim isHover As Boolean = rct.Contains(ata)

            Dim setting As String = ""
            Dim clrBorder As Color = _BorderColor
            setting = AddinGlobals.ReadSetting("")
            ' Colour settings are packed ARGB integers parsed with Val; 0 or a non-numeric value
            ' keeps the default.
            If Val(setting) <> 0 Then
                clrBorder = Color.FromArgb(CInt(Val(setting)))
            End If

            Dim clrBase As Color = _BaseColor
            Dim themeSetting As String = AddinGlobals.ReadSetting("")
            ' With the theme setting empty, the base colour may come from its own setting, and the
            ' selected and hover colours are derived from it. With the theme setting present, each
            ' of the three colours can be overridden below.
            If themeSetting = "" Then
                setting = AddinGlobals.ReadSetting("")
                If Val(setting) <> 0 Then
                    clrBase = Color.FromArgb(CInt(Val(setting)))
                End If
            End If

            Dim clrFill As Color = clrBase
            ' With the default base (166, 222, 255), selected is (226, 246, 255), because blue 264
            ' clamps to 255, and hover is (121, 192, 241).
            Dim clrSelected As Color = GetColor(clrBase, 0, 60, 24, 9)
            Dim clrNormal As Color = clrBase
            Dim clrHover As Color = GetColor(clrBase, 0, -45, -30, -14)

            If themeSetting <> "" Then
                setting = AddinGlobals.ReadSetting("")
                If Val(setting) <> 0 Then
                    clrSelected = Color.FromArgb(CInt(Val(setting)))
                End If
                setting = AddinGlobals.ReadSetting("")
                If Val(setting) <> 0 Then
                    clrNormal = Color.FromArgb(CInt(Val(setting)))
                End If
                setting = AddinGlobals.ReadSetting("")
                If Val(setting) <> 0 Then
                    clrHover = Color.FromArgb(CInt(Val(setting)))
                End If
            End If

            ' Selected wins over hover, and hover wins over normal.
            If Selected Then
                clrFill = clrSelected
            ElseIf isHover Then
                clrFill = clrHover
            Else
                clrFill = clrNormal
            End If

            ' 0.45 puts the sharp step of the gradient just above the middle of the tab.
            FillTabGradient(g, rct, clrFill, clrBorder, 0.45F, mode)

            Dim textSize As Size = TextRenderer.MeasureText(ShowText, Font)
            Dim textHeight As Integer = textSize.Height
            Dim fontName As String = AddinGlobals.ReadSetting("")
            If fontName = "" Then
                fontName = Font.Name
            End If
            ' Settings can change only the font family; the size stays at the control's Font.Size.
            ' The new Font is disposed right after drawing.
            Dim textFont As New Font(fontName, Font.Size)

            setting = AddinGlobals.ReadSetting("")
            Dim textColor As Color
            If Val(setting) = 0 Then
                textColor = ForeColor
            Else
                textColor = Color.FromArgb(CInt(Val(setting)))
            End If

            ' Text starts 6*BaseScale from the left, matching the margin ShowAndResize adds to the
            ' width, and is centred vertically by its measured height.
            TextRenderer.DrawText(g, ShowText, textFont, New Point(CInt(6 * BaseScale), CInt((Height - textHeight) / 2)), textColor, Color.Transparent)
            textFont.Dispose()

            If ShowClose Then
                ' Same offset and size as the hit rectangle in OnMouseDown.
                rct.Offset(CInt(rct.Width - (_CloseSize + 6 * BaseScale)), CInt((Height - FontHeight) / 2))
                rct.Width = _CloseSize
                rct.Height = _CloseSize

                ' The cross is two diagonals inset 3*BaseScale from the corners of the close box,
                ' drawn with a pen 2*BaseScale wide.
                Dim closePen As New Pen(Color.Gray, 2 * BaseScale)
                Dim p1 As New Point(CInt(rct.Left + 3 * BaseScale), CInt(rct.Top + 3 * BaseScale))
                Dim p2 As New Point(CInt(rct.Left + (rct.Width - 3 * BaseScale)), CInt(rct.Top + (rct.Height - 3 * BaseScale)))
                g.DrawLine(closePen, p1, p2)
                Dim p3 As New Point(CInt(rct.Left + 3 * BaseScale), CInt(rct.Top + (rct.Height - 3 * BaseScale)))
                Dim p4 As New Point(CInt(rct.Left + (rct.Width - 3 * BaseScale)), CInt(rct.Top + 3 * BaseScale))
                g.DrawLine(closePen, p3, p4)
                closePen.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Friend Sub FillTabGradient(ByVal g As Graphics, ByVal rctClient As Rectangle, ByVal clrBase As Color, ByVal clrBorder As Color, ByVal midpointPosition As Single, ByVal mode As LinearGradientMode)
        Try
            Dim path_outer As GraphicsPath = GetOuterBorderPath(rctClient)

            Dim brushGradient As New LinearGradientBrush(rctClient, Color.Transparent, Color.Transparent, mode)

            ' Four stops from top to bottom: a lighter tint (+35, +24, +9); a slightly lighter
            ' tint (+13, +8, +3) at midpointPosition; the plain base from midpointPosition + 0.05;
            ' and the lightest tint (+68, +69, +54) at the bottom.
            Dim clrs As Color() = New Color(3) {}
            clrs(0) = GetColor(clrBase, 0, 35, 24, 9)
            clrs(1) = GetColor(clrBase, 0, 13, 8, 3)
            clrs(2) = clrBase
            clrs(3) = GetColor(clrBase, 0, 68, 69, 54)

            Dim blend As New ColorBlend()
            ' ColorBlend positions must rise from 0 to 1 and pair with the four colours, so
            ' midpointPosition has to stay below 0.95.
            blend.Positions = New Single() {0.0F, midpointPosition, CSng(midpointPosition + 0.05), 1.0F}
            blend.Colors = clrs
            brushGradient.InterpolationColors = blend

            g.FillPath(brushGradient, path_outer)

            ' Shrinking by one pixel gives a path one pixel inside the outer one, which is traced
            ' in white as a highlight.
            rctClient.Inflate(-1, -1)
            Dim path_inner As GraphicsPath = GetOuterBorderPath(rctClient)

            Dim pathBorder As New Pen(Color.FromArgb(255, 255, 255))
            ' DrawLines joins the path points in order without closing them, so the bottom segment
            ' added by CloseFigure is not stroked here.
            g.DrawLines(pathBorder, path_inner.PathPoints)
            pathBorder.Dispose()

            pathBorder = New Pen(clrBorder)
            g.DrawLines(pathBorder, path_outer.PathPoints)

            ' A bottom line is drawn only for unselected tabs, using the shrunken rectangle, so
            ' the selected tab's bottom edge stays open.
            If Not Selected Then
                g.DrawLine(pathBorder, rctClient.Left, rctClient.Bottom, rctClient.Right, rctClient.Bottom)
            End If
            pathBorder.Dispose()
            brushGradient.Dispose()
            path_inner.Dispose()
            path_outer.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Outline of a tab with rounded top corners and square bottom corners; the caller disposes the
    ''' returned path.
    ''' </summary>
    Private Function GetOuterBorderPath(ByVal rctClient As Rectangle) As GraphicsPath
        Try
            Dim path_outerBorder As New GraphicsPath()

            ' Pulls both sides in by one pixel so the vertical lines stay inside the client area.
            rctClient.X = rctClient.X + 1
            rctClient.Width = rctClient.Width - 2

            ' With scale 1 and a 126-wide tab, the sides run at x 1 and 125 and the corner arcs
            ' have a diameter of 22, so the straight sides stop 11 pixels below the top.
            path_outerBorder.AddLine(rctClient.X, rctClient.Bottom, rctClient.X, CInt(rctClient.Y + _showclosesize / 2))
            path_outerBorder.AddArc(rctClient.X, rctClient.Y, _showclosesize, _showclosesize, 180.0F, 90.0F)
            path_outerBorder.AddArc(rctClient.Right - _showclosesize, rctClient.Y, _showclosesize, _showclosesize, 270.0F, 90.0F)
            path_outerBorder.AddLine(rctClient.Right, rctClient.Y + CInt(_showclosesize / 2), rctClient.Right, rctClient.Bottom)
            ' Closing the figure adds the bottom edge, which FillPath fills across.
            path_outerBorder.CloseFigure()
            Return path_outerBorder
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    '颜色操作工具
    Public Shared Function GetColor(ByVal colorBase As Color, ByVal a As Integer, ByVal r As Integer, ByVal g As Integer, ByVal b As Integer) As Color
        ' Adds signed offsets to each channel of colorBase and clamps each sum to 0..255. Adding
        ' (0, 60, 24, 9) to (255, 166, 222, 255) gives (255, 226, 246, 255).
        Dim aa As Integer
        Dim ra As Integer
        Dim ga As Integer
        Dim ba As Integer
        aa = colorBase.A
        ra = colorBase.R
        ga = colorBase.G
        ba = colorBase.B

        If a + aa > 255 Then
            a = 255
        Else
            a = Math.Max(a + aa, 0)
        End If

        If r + ra > 255 Then
            r = 255
        Else
            r = Math.Max(r + ra, 0)
        End If

        If g + ga > 255 Then
            g = 255
        Else
            g = Math.Max(g + ga, 0)
        End If

        If b + ba > 255 Then
            b = 255
        Else
            b = Math.Max(b + ba, 0)
        End If

        Return Color.FromArgb(a, r, g, b)
    End Function

    '多标签页拖动
    Protected Overrides Sub OnMouseMove(ByVal mevent As System.Windows.Forms.MouseEventArgs)
        Try
            MyBase.OnMouseMove(mevent)

            ' DoDragDrop blocks until the drop finishes or is cancelled; moving is then cleared,
            ' so one press starts one drag.
            If moving Then
                DoDragDrop(FullName, DragDropEffects.Move)
                moving = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Protected Overrides Sub OnDragEnter(ByVal drgevent As DragEventArgs)
        Try
            MyBase.OnDragEnter(drgevent)
            ' Data equal to this tab's own FullName leaves the effect unchanged; any other text
            ' data allows a move.
            If CStr(drgevent.Data.GetData(DataFormats.Text)) <> FullName Then
                If drgevent.Data.GetDataPresent(DataFormats.Text) Then
                    drgevent.Effect = DragDropEffects.Move
                Else
                    drgevent.Effect = DragDropEffects.None
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Protected Overrides Sub OnDragDrop(ByVal drgevent As DragEventArgs)
        Try
            Dim fname As String = CStr(drgevent.Data.GetData(DataFormats.Text))
            If fname <> FullName Then
                ' Moves the dragged name to just before this tab: for [A, B, C], dropping C on A
                ' gives [C, A, B], and dropping A on C gives [B, A, C].
                If WindowHookManager._classNames.Contains(fname) Then
                    WindowHookManager._classNames.Remove(fname)

                    If WindowHookManager._classNames.IndexOf(FullName) > -1 Then
                        WindowHookManager._classNames.Insert(WindowHookManager._classNames.IndexOf(FullName), fname)
                    End If
                End If

                ' The active tab form rebuilds the tab strip from the reordered list.
                If WindowHookManager._activeTabForm IsNot Nothing Then
                    WindowHookManager._activeTabForm.FillTab()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The base handler runs after the reorder, even when the reorder threw.
        MyBase.OnDragDrop(drgevent)
    End Sub
End Class

End Namespace
