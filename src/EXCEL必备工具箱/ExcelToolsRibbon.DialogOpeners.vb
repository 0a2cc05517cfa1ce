' Ribbon button handlers that open the add-in's forms, plus one handler that lays out a worksheet.
' Most handlers follow one pattern: if Ctrl is held during the click, an OutputForm is shown
' carrying the clicked control's Tag; otherwise the button's own form opens. The layout handler
' drives Excel through the shared ExcelApp object. It reads property and method names from the
' string resources and calls them late-bound with CallByName, then passes the sheet to
' ApplySheetSettings.
Imports Microsoft.Office.Tools.Ribbon
Imports Excel = Microsoft.Office.Interop.Excel
Imports ResourceStrings.StringResources
Imports AddInContext.WorkbookUtilities
Imports ExcelUtilities.RangeHelper
Namespace EXCEL必备工具箱
Public Class ExcelToolsRibbon
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Both branches show an OutputForm, but only the Ctrl path sets Tag from the clicked control,
    ''' so the plain path's form has no Tag.
    ''' </summary>
    Private Sub ShowResultPanel(sender As Object, e As RibbonControlEventArgs) Handles Button7.Click

        ' GetKeyState returns a negative value while the key is down; virtual-key code 17 is Ctrl.
        If GetKeyState(17) < 0 Then
            Dim gongzitiao1 As New OutputForm
            gongzitiao1.Tag = sender.Tag
            gongzitiao1.Show()
        Else
            Dim gongzitiao As New OutputForm()
            gongzitiao.Show()
        End If
    End Sub

    Private Sub 按颜色区段隐藏ToolStripMenuItem_Click(sender As Object, e As RibbonControlEventArgs) Handles Button6.Click
        ' Starts the command held in resource 16974 minimized with focus, and returns at once
        ' without waiting for it to exit.
        Shell(GetString(16974), AppWinStyle.MinimizedFocus, False)
    End Sub

    Private Sub ShowZhwyDialog(sender As Object, e As RibbonControlEventArgs) Handles Button8.Click
        If GetKeyState(17) < 0 Then
            Dim tmd As New OutputForm
            tmd.Tag = sender.Tag
            tmd.Show()
        Else
            Dim tiao As New ZhwyDialog
            tiao.Show()
        End If


    End Sub

    '关于
    Private Sub ShowAboutDialog(sender As Object, e As RibbonControlEventArgs) Handles Button40.Click
        If GetKeyState(17) < 0 Then
            Dim an As New OutputForm
            an.Tag = sender.Tag
            an.Show()
        Else
            Dim an As New About
            an.Show()
        End If

    End Sub

    Private Sub CreateFormattedSheet(sender As Object, e As RibbonControlEventArgs) Handles Button1.Click
        If GetKeyState(17) < 0 Then
            Dim sheetForm As New OutputForm
            sheetForm.Tag = sender.Tag
            sheetForm.Show()
        Else
            Dim isNewSheet As Boolean
            Dim colCount As Integer
            Dim rowCount As Integer
            Dim app As Excel.Application
            Dim allCells As Excel.Range
            Try
                ' With no workbook open there is no sheet to format, so the user is warned and
                ' nothing else runs.
                If ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(GetString(17108), MsgBoxStyle.Critical, GetString(17154))
                    Exit Sub
                End If
                isNewSheet = False
                app = ExcelApp
                ' Screen updating stays off until the cell layout is done, and the Catch block
                ' turns it back on if a step fails.
                app.ScreenUpdating = False
                rowCount = app.Cells.Rows.Count
                colCount = app.Cells.Columns.Count
                ' A new sheet is added only when both late-bound checks hold: a property of the
                ' active sheet differs from one resource string, and cell A1's property equals
                ' text built around the sheet's row count. isNewSheet records the outcome for
                ' ApplySheetSettings.
                If CallByName(CallByName(app.ActiveSheet, GetString(17162), CallType.Get), GetString(17184), CallType.Get) <> GetString(17202) AndAlso CallByName(app.Cells(1, 1), GetString(17214), CallType.Get) = GetString(17232) & rowCount & GetString(17250) Then
                    app.Sheets.Add()
                    isNewSheet = True
                End If
                allCells = app.Cells
                allCells.Font.Name = GetString(17256)
                allCells.Locked = False
                allCells.NumberFormatLocal = GetString(17270)
                allCells.ColumnWidth = 22
                CallByName(CallByName(allCells.Rows(GetString(17294)), GetString(17304), CallType.Get), GetString(17316), CallType.Let, 5)
                CallByName(allCells.Rows(GetString(17294)), GetString(17340), CallType.Let, 25)
                CallByName(allCells.Rows(GetString(17294)), GetString(17362), CallType.Let, True)
                allCells = Nothing
                ' A1 and A2 get text wrapped around the address of everything from row 3 down. A1
                ' spans all columns and A2 only column A, so on a 1,048,576-row by 16,384-column
                ' sheet these are A3:XFD1048576 and A3:A1048576.
                CallByName(app.Cells(1, 1), GetString(17214), CallType.Let, GetString(17378) & app.Range(app.Cells(3, 1), app.Cells(rowCount, colCount)).Address(False, False) & GetString(17250))
                CallByName(app.Cells(2, 1), GetString(17214), CallType.Let, GetString(17378) & app.Range(app.Cells(3, 1), app.Cells(rowCount, 1)).Address(False, False) & GetString(17250))
                ' The target range is capped at column 100 when the sheet has more than 255
                ' columns: 16,384 columns gives A2:CV2, while a 255-column sheet keeps A2:IU2.
                CallByName(app.Cells(2, 1), GetString(17392), CallType.Method, app.Range(app.Cells(2, 1), app.Cells(2, IIf(colCount > 255, 100, colCount))))
                app.ScreenUpdating = True
                ' IsBusy chooses the frozen split: with it set, 4 rows are frozen and the view
                ' scrolls to row 2; otherwise 2 rows are frozen. Column A is frozen in both cases.
                If IsBusy Then
                    app.ActiveWindow.SplitRow = 4
                Else
                    app.ActiveWindow.SplitRow = 2
                End If
                app.ActiveWindow.SplitColumn = 1
                app.ActiveWindow.FreezePanes = True
                If IsBusy Then
                    ExcelApp.ActiveWindow.ScrollRow = 2
                End If
                CallByName(ExcelApp.Cells(3, 1), GetString(17412), CallType.Method)
                ' ApplySheetSettings gets a late-bound property of the active sheet as a string,
                ' plus whether this call created that sheet.
                ApplySheetSettings(CStr(CallByName(app.ActiveSheet, GetString(17428), CallType.Get)), isNewSheet)
                ShowTip(GetString(17440))
                app = Nothing
            Catch ex As Exception
                ' app is still Nothing if the failure came before it was assigned, so screen
                ' updating is restored only once app has been set.
                If app IsNot Nothing Then app.ScreenUpdating = True
                MsgBox(ex.Message, MsgBoxStyle.Information, GetString(17154))
            End Try
        End If
    End Sub

    Private Sub OpenPanelWithTag(sender As Object, e As RibbonControlEventArgs) Handles Button10.Click
        If GetKeyState(17) < 0 Then
            Dim xinxiang0 As New OutputForm
            xinxiang0.Tag = sender.Tag
            xinxiang0.Show()
        Else
            Dim doub As New PanelForm
            doub.Show()
        End If

    End Sub

    Private Sub OpenConfigDialog(sender As Object, e As RibbonControlEventArgs) Handles Button11.Click
        If GetKeyState(17) < 0 Then
            Dim muban As New OutputForm
            muban.Tag = sender.Tag
            muban.Show()
        Else
            Dim hunhe As New ConfigDialog
            ' The ribbon instance is handed to the dialog before the dialog is shown.
            hunhe.Instance(Me)
            hunhe.Show()
        End If

    End Sub

    Private Sub ShowCzDialog(sender As Object, e As RibbonControlEventArgs) Handles Button13.Click
        If GetKeyState(17) < 0 Then
            Dim taici0 As New OutputForm
            taici0.Tag = sender.Tag
            taici0.Show()
        Else
            Dim taici As New CzDialog()
            taici.Show()
        End If
    End Sub

    Private Sub OpenLxPanel(sender As Object, e As RibbonControlEventArgs) Handles Button14.Click
        If GetKeyState(17) < 0 Then
            Dim hecai0 As New OutputForm
            hecai0.Tag = sender.Tag
            hecai0.Show()
        Else
            Dim hecai As New LxPanel()
            hecai.Show()
        End If
    End Sub

End Class
End Namespace
