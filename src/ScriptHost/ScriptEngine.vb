Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools

Namespace ScriptHost
''' <summary>
''' The names ThisAddIn (C#) calls the add-in globals by; each one forwards to ExcelExport.AddinGlobals
''' or to the tool that does the job.
''' </summary>
Public Module ScriptEngine
    Public ReadOnly Property ExcelApp As Microsoft.Office.Interop.Excel.Application
        Get
            Return AddinGlobals.ExcelApp
        End Get
    End Property

    ''' <summary>
    ''' Excel's main version number (12 = 2007, 15 = 2013).
    ''' </summary>
    Public ReadOnly Property ExcelVersion As Integer
        Get
            Return AddinGlobals.ExcelVersion
        End Get
    End Property

    ''' <summary>
    ''' True when the host is WPS rather than Excel.
    ''' </summary>
    Public ReadOnly Property RestrictedMode As Boolean
        Get
            Return AddinGlobals.IsWpsHost
        End Get
    End Property

    ''' <summary>
    ''' The navigation pane's control.
    ''' </summary>
    Public Property CurrentPane As EXCEL必备工具箱.MyTaskPane
        Get
            Return AddinGlobals.TaskPaneControl
        End Get
        Set(value As EXCEL必备工具箱.MyTaskPane)
            AddinGlobals.TaskPaneControl = value
        End Set
    End Property

    Public Function GetSetting(ByVal key As String) As String
        Return AddinGlobals.ReadSetting(key)
    End Function

    Public Sub SaveSetting(ByVal key As String, ByVal value As String)
        AddinGlobals.SaveSetting(key, value)
    End Sub

    Public Sub ResetWorkbookState()
        AddinGlobals.RestoreExcelState()
    End Sub

    ''' <summary>
    ''' Holds the menu's undo button; its Click runs the undo.
    ''' </summary>
    Public Sub SetTarget(ByVal button As CommandBarButton)
        AddinGlobals.MenuCTCX = button
    End Sub

    ''' <summary>
    ''' Sets the navigation task pane (Nothing when the add-in closes).
    ''' </summary>
    Public Sub HideTaskPane(ByVal pane As CustomTaskPane)
        AddinGlobals.TaskPane = pane
    End Sub

    ''' <summary>
    ''' The update download (AddInState.DownloadUpdate) is not called: it needs the
    ''' Download form and NetworkTools, which are missing, so nothing is fetched.
    ''' </summary>
    Public Sub ApplyUpdate()
    End Sub

    ''' <summary>
    ''' Opens the batch tool whose hide tab runs 隐藏工作表 (CzDialog).
    ''' </summary>
    Public Sub 隐藏工作表()
        Call New EXCEL必备工具箱.CzDialog().Show()
    End Sub

    Public Sub MenuCommand2()
        AddinGlobals.BuildWorkbookReport()
    End Sub

    Public Sub 导出表格()
        AddinGlobals.导出表格()
    End Sub

    ''' <summary>
    ''' Opens the help window.
    ''' </summary>
    Public Sub MenuCommand4()
        Call New EXCEL必备工具箱.HelpForm().Show()
    End Sub
End Module
End Namespace

Namespace ExcelBridge
Public Module ExcelOperations
    ''' <summary>
    ''' True when the configured folder holds the add-in's file.
    ''' </summary>
    Public Function CheckFileStatus() As Boolean
        Return SheetExport.ExcelSheetExporter.ValidateInput()
    End Function
End Module
End Namespace
