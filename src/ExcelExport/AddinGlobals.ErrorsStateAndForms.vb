Imports System.Data.OleDb
Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelExport
Partial Module AddinGlobals

#Region "别名 (其他副本中的名称)"
    Public ReadOnly Property ExcelApplication As Excel.Application
        Get
            Return ExcelApp
        End Get
    End Property

    Public Function GetMenuButton() As CommandBarButton
        Return MenuCTCX
    End Function
#End Region

#Region "屏幕DPI"
    ''' <summary>
    ''' Logical pixels per inch of the screen (88 = LOGPIXELSX). True first marks the process as
    ''' DPI-aware, so the real value is read rather than the virtualised 96.
    ''' </summary>
    Public Function GetScreenDpi(ByVal dpiAware As Boolean) As Integer
        Dim hdc As Integer
        If dpiAware Then
            SetProcessDPIAware()
        End If
        hdc = GetDC(0)
        GetScreenDpi = GetDeviceCaps(hdc, 88)
        ReleaseDC(0, hdc)
    End Function

    ''' <summary>
    ''' The screen scale in percent: 96 dpi or less, or any failure, gives 100; 144 dpi gives 150.
    ''' </summary>
    Public Function GetDpiScale() As Integer
        GetDpiScale = 100
        Try
            GetDpiScale = GetScreenDpi(False)
            If GetDpiScale <= 96 Then
                GetDpiScale = 100
            Else
                GetDpiScale = CInt(GetDpiScale / 96 * 100)
            End If
        Catch ex As Exception
            GetDpiScale = 100
        End Try
    End Function

    Public ReadOnly Property DpiScalePercent As Integer
        Get
            Return GetDpiScale()
        End Get
    End Property
#End Region

#Region "错误处理"
    ''' <summary>
    ''' Called in Catch blocks: puts Excel's settings back, then shows the error number and text.
    ''' Error -2147417846 (Excel busy) shows no message.
    ''' </summary>
    Public Sub ReportError()
        Dim hint As String = ""
        RestoreExcelState()
        If IsWpsHost AndAlso Err.Number = 99 Then
            hint = ResourceStrings.StringTable.GetString(56536)
        End If
        If Err.Number <> 0 Then
            If Err.Number <> -2147417846 Then
                MsgBox(ResourceStrings.StringTable.GetString(28612) & Err.Number & ResourceStrings.StringTable.GetString(28628) & Err.Description & hint, MsgBoxStyle.OkOnly, Nothing)
            End If
        End If
    End Sub
#End Region

#Region "恢复Excel状态"
    ''' <summary>
    ''' Puts back what the tools switch off while they run: automatic calculation, the default
    ''' cursor, screen updating and alerts. Shows nothing.
    ''' </summary>
    Public Sub RestoreExcelState()
        Try
            ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
            ExcelApp.Cursor = Excel.XlMousePointer.xlDefault
            ExcelApp.ScreenUpdating = True
            ExcelApp.DisplayAlerts = True
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "窗体"
    ''' <summary>
    ''' The add-in's icon, which every tool window shows.
    ''' </summary>
    Public Function GetFormIcon(ByVal F As Form) As Icon
        Return My.Resources.AppIcon
    End Function

    ''' <summary>
    ''' Centres the form on the screen that holds the mouse pointer.
    ''' </summary>
    Public Function GetFormLocation(ByVal F As Form) As Point
        Dim area As Rectangle = Screen.FromPoint(Cursor.Position).WorkingArea
        Return New Point(area.Left + Math.Max(0, (area.Width - F.Width) \ 2), area.Top + Math.Max(0, (area.Height - F.Height) \ 2))
    End Function
    Public Sub CenterForm(ByVal F As Form)
        F.Location = GetFormLocation(F)
    End Sub

    ''' <summary>
    ''' Tool windows stay above Excel.
    ''' </summary>
    Public Function GetTopMost(ByVal F As Form) As Boolean
        Return True
    End Function
    Public Sub SetTopMost(ByVal F As Form)
        F.TopMost = GetTopMost(F)
    End Sub

    Public Function GetFormTitle(ByVal F As Form) As String
        Return F.Text
    End Function
    Public Function GetFormFont(ByVal F As Form) As Font
        Return F.Font
    End Function

    ''' <summary>
    ''' Run at Load: the add-in icon, then the size grown to fit the visible controls.
    ''' </summary>
    Public Sub InitializeForm(ByVal F As Form)
        F.Icon = GetFormIcon(F)
        LayoutFormControls(F)
    End Sub

    ''' <summary>
    ''' Opens the help window for the form, as a Ctrl+click on a tool button does.
    ''' </summary>
    Public Sub ShowHelp(ByVal F As Form)
        Dim helpForm As New EXCEL必备工具箱.HelpForm
        helpForm.Tag = F.Name
        helpForm.Show()
    End Sub

    Public Sub CloseForm(ByVal F As Form)
        F.Close()
    End Sub

    Private Sub ShowFrmInVisible(ByVal F As Form)
        F.Hide()
    End Sub
    Private Sub ShowFrmVisible(ByVal F As Form)
        F.Show()
    End Sub
#End Region

#Region "文件名"
    ''' <summary>
    ''' The file name without folder and extension: "C:\a\b.c.xlsx" gives "b.c".
    ''' </summary>
    Public Function GetBaseName(ByVal path As String) As String
        Return IO.Path.GetFileNameWithoutExtension(path)
    End Function
#End Region

    ''' <summary>
    ''' The first column of the first row the query returns.
    ''' </summary>
    Private Function QueryScalar(ByVal connection As OleDbConnection, ByVal sql As String) As Object
        Using command As New OleDbCommand(sql, connection)
            Return command.ExecuteScalar()
        End Using
    End Function
End Module
End Namespace
