Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports WindowHooks

Namespace EXCEL必备工具箱
''' <summary>
''' Tab strip of one Excel workbook window (多标签): one ButtonEX tab per open workbook, in the
''' order kept in WindowHookManager._classNames, after the new/open/print pictures.
''' </summary>
Public Class MultiTabForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents PicNew As PictureBox
    Friend WithEvents PicOpen As PictureBox
    Friend WithEvents PicPrint As PictureBox
    ''' <summary>
    ''' Handle of the Excel window this strip belongs to.
    ''' </summary>
    Public ParentHandle As Integer
    Public Tab起始位置 As Integer = 75
    Public Tab间隔宽度 As Integer = 2

    Public Sub New(ByVal parentHwnd As Integer)
        InitializeComponent()
        ParentHandle = parentHwnd
    End Sub

    Private Sub InitializeComponent()
        Me.PicNew = New PictureBox()
        Me.PicOpen = New PictureBox()
        Me.PicPrint = New PictureBox()
        Me.SuspendLayout()
        Me.PicNew.Name = "PicNew"
        Me.PicNew.Location = New Point(3, 3)
        Me.PicNew.Size = New Size(20, 20)
        Me.PicOpen.Name = "PicOpen"
        Me.PicOpen.Location = New Point(28, 3)
        Me.PicOpen.Size = New Size(20, 20)
        Me.PicPrint.Name = "PicPrint"
        Me.PicPrint.Location = New Point(53, 3)
        Me.PicPrint.Size = New Size(20, 20)
        Me.Controls.Add(Me.PicNew)
        Me.Controls.Add(Me.PicOpen)
        Me.Controls.Add(Me.PicPrint)
        Me.ClientSize = New Size(800, 26)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.Name = "MultiTabForm"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Rebuilds the tabs from the open workbooks: new workbooks join the end of the order, closed
    ''' ones leave it, and the active workbook's tab is selected.
    ''' </summary>
    Public Sub FillTab()
        For Each oldTab As ButtonEX In Controls.OfType(Of ButtonEX)().ToList()
            oldTab.Dispose()
        Next
        If WindowHookManager._classNames Is Nothing Then
            WindowHookManager._classNames = New List(Of String)
        End If
        If WindowHookManager._titleNames Is Nothing Then
            WindowHookManager._titleNames = New List(Of String)
        End If
        Dim openNames As New List(Of String)
        For Each wb As Excel.Workbook In AddinGlobals.ExcelApp.Workbooks
            openNames.Add(wb.FullName)
            If Not WindowHookManager._classNames.Contains(wb.FullName) Then
                WindowHookManager._classNames.Add(wb.FullName)
            End If
        Next
        WindowHookManager._classNames.RemoveAll(Function(name) Not openNames.Contains(name))

        Dim activeName As String = ""
        If AddinGlobals.ExcelApp.ActiveWorkbook IsNot Nothing Then
            activeName = AddinGlobals.ExcelApp.ActiveWorkbook.FullName
        End If
        Dim x As Integer = Tab起始位置
        For Each name As String In WindowHookManager._classNames
            Dim tab As New ButtonEX()
            tab.FullName = name
            tab.Selected = (name = activeName)
            tab.Location = New Point(x, ClientSize.Height - tab.Height)
            Controls.Add(tab)
            x += tab.Width + Tab间隔宽度
        Next
    End Sub
End Class
End Namespace
