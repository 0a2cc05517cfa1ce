Imports Excel = Microsoft.Office.Interop.Excel
Imports EXCEL必备工具箱
Imports ExcelExport

Namespace WindowHooks
Partial Module WindowHookManager

    ''' <summary>
    ''' The workbook shown in a window, or Nothing.
    ''' </summary>
    Public Function GetWindowWorkbook(ByVal wnd As Excel.Window) As Excel.Workbook
        For Each wb As Excel.Workbook In AddinGlobals.ExcelApp.Workbooks
            For Each w As Excel.Window In wb.Windows
                If w Is wnd Then
                    Return wb
                End If
            Next
        Next
        Return Nothing
    End Function

    Public Function GetWorkbook(ByVal wnd As Excel.Window) As Excel.Workbook
        Return GetWindowWorkbook(wnd)
    End Function

    ''' <summary>
    ''' Excel's copy button (id 18) disabled means a cell is being edited; the hot keys then stay out.
    ''' </summary>
    Public Function IsBlocked(ByVal unused As Integer) As Boolean
        Return GetButtonDisabledState()
    End Function

    Public Function IsTabWindow(ByVal hwnd As Integer) As Boolean
        Return _tabForms IsNot Nothing AndAlso _tabForms.ContainsKey(hwnd)
    End Function

    ''' <summary>
    ''' Finds or makes the tab strip of window hwnd; shown brings it up.
    ''' </summary>
    Public Function SetupWindowTab(ByVal hwnd As Integer, ByVal shown As Boolean) As MultiTabForm
        If _tabForms Is Nothing Then
            _tabForms = New Dictionary(Of Integer, MultiTabForm)
        End If
        If Not _tabForms.ContainsKey(hwnd) OrElse _tabForms(hwnd).IsDisposed Then
            _tabForms(hwnd) = New MultiTabForm(hwnd)
        End If
        If shown Then
            _tabForms(hwnd).Show()
        End If
        Return _tabForms(hwnd)
    End Function

    Public Sub ResetWindowTab(ByVal hwnd As Integer, ByVal shown As Boolean, ByVal refill As Boolean)
        Dim tabForm As MultiTabForm = SetupWindowTab(hwnd, shown)
        If refill Then
            tabForm.FillTab()
        End If
    End Sub

    Public Sub SetWindowTabVisible(ByVal hwnd As Integer, ByVal shown As Boolean)
        SetupWindowTab(hwnd, shown)
    End Sub

    Public Sub RefreshWindowTab(ByVal hwnd As Integer, ByVal shown As Boolean, ByVal refill As Boolean)
        ResetWindowTab(hwnd, shown, refill)
    End Sub

    ''' <summary>
    ''' Brings up the tab strip of window hwnd (0: the active window). From version 15 each window
    ''' has its own strip; before it one strip serves Excel's single window.
    ''' </summary>
    Public Sub LayoutTabForms(ByVal hwnd As Integer)
        If AddinGlobals.ExcelVersion >= 15 Then
            If hwnd = 0 Then
                hwnd = AddinGlobals.ExcelApp.ActiveWindow.Hwnd
            End If
            _activeTabForm = SetupWindowTab(hwnd, True)
        Else
            If _activeTabForm Is Nothing OrElse _activeTabForm.IsDisposed Then
                _activeTabForm = New MultiTabForm(AddinGlobals.ExcelApp.Hwnd)
            End If
            _activeTabForm.Show()
        End If
    End Sub

    Public Sub ActivateTab(ByVal hwnd As Integer)
        LayoutTabForms(hwnd)
    End Sub

End Module
End Namespace
