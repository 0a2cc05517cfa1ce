' Points Excel's active printer at a named printer, then opens Excel's built-in printer setup
' dialog. Because that dialog blocks until it closes, two shared timers do the follow-up work on
' timer threads. The first timer polls for a window with a given class and sends it an Alt+S key
' sequence. The second timer then sends that window a close message.
Imports ExcelExport
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Public Class PSclass

    Private Shared WithEvents Timer1 As New Timers.Timer
    Private Shared WithEvents Timer2 As New Timers.Timer

    Public Sub New()

    End Sub


    Public Shared Sub PrinterSetup(PrinterName As String)
        Dim m_OnText As String
        Dim m_Port As String
        Try
            ' The connector text depends on whether the current ActivePrinter string contains a
            ' given marker, so the new value matches the host's format.
            m_OnText = CStr(IIf(AddinGlobals.ExcelApp.ActivePrinter.Contains(ResourceStrings.StringTable.GetString(42154)), ResourceStrings.StringTable.GetString(42162), ResourceStrings.StringTable.GetString(42174)))
            ' The printer's port is read from the registry under the printer name, giving an empty
            ' string when no value exists.
            m_Port = CStr(My.Computer.Registry.GetValue(ResourceStrings.StringTable.GetString(42184), PrinterName, ""))
            m_Port = Replace(m_Port, ResourceStrings.StringTable.GetString(42328), "")

            Try
                AddinGlobals.ExcelApp.ActivePrinter = PrinterName & m_OnText & m_Port
            Catch ex As Exception
                Try
                    ' If the first assignment fails, the marker in the connector is swapped for an
                    ' alternate form and the assignment is retried once; if that also fails, the
                    ' user is told and nothing else runs.
                    m_OnText = Replace(m_OnText, ResourceStrings.StringTable.GetString(42154), ResourceStrings.StringTable.GetString(42350))
                    AddinGlobals.ExcelApp.ActivePrinter = PrinterName & m_OnText & m_Port
                Catch ex2 As Exception
                    MsgBox(ResourceStrings.StringTable.GetString(42356) & PrinterName & ResourceStrings.StringTable.GetString(42382), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End Try
            End Try

            ' The timers are started only outside WPS, so under WPS the dialog is shown with no
            ' automated keystrokes.
            If Not AddinGlobals.IsWpsHost Then
                Timer1.Interval = 100 ' 设置为 100 毫秒（间隔足够短）
                Timer1.Start()
            End If

            ' Show is modal and blocks here, which is why the keystrokes must come from Timer1
            ' rather than from code after this line.
            AddinGlobals.ExcelApp.Dialogs(XlBuiltInDialog.xlDialogPrinterSetup).Show()
        Catch ex As Exception
            Call AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' Fires every 100 ms until the window is found, then stops itself so the keys are sent once.
    ''' </summary>
    Private Shared Sub KeySend01(sender As Object, e As Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        Try
            Dim ClassName As String : ClassName = ResourceStrings.StringTable.GetString(42392)
            Dim ptrHwnd As Integer
            ptrHwnd = FindWindow(ClassName, vbNullString)
            If ptrHwnd <> 0 Then
                '-----------------------------------------------------
                Timer1.Enabled = False
                Timer1.Stop()
                ' Hides the window, then sends Alt down, S down, the character 's', S up and Alt
                ' up.
                ShowWindow(ptrHwnd, 0)
                SendMessage(ptrHwnd, 260, &H12, 540540929)
                SendMessage(ptrHwnd, 260, &H53, 539033601)
                SendMessage(ptrHwnd, 262, &H73, 539033601)
                SendMessage(ptrHwnd, 261, &H53, -534708223)
                SendMessage(ptrHwnd, 261, &H12, -1070071807)
                ' Timer2 fires 50 ms later to close the same window.
                Timer2.Interval = 50
                Timer2.Start()
            End If
        Catch ex As Exception
            Call AddinGlobals.ReportError()
        End Try
    End Sub

    Private Shared Sub KeySend(sender As Object, e As Timers.ElapsedEventArgs) Handles Timer2.Elapsed
        Try
            Dim ClassName As String : ClassName = ResourceStrings.StringTable.GetString(42392)
            Dim ptrHwnd As Integer
            ptrHwnd = FindWindow(ClassName, vbNullString)
            If ptrHwnd <> 0 Then
                '-----------------------------------------------------
                Timer2.Enabled = False
                Timer2.Stop()
                ' Sends WM_CLOSE (16) and stops polling once the window is found.
                SendMessage(ptrHwnd, 16, 0, 0)
            End If
        Catch ex As Exception
            Call AddinGlobals.ReportError()
        End Try
    End Sub

    Private Declare Function FindWindow _
       Lib "user32" _
        Alias "FindWindowA" (
            ByVal lpClassName As String,
            ByVal lpWindowName As String) As Integer

    Private Declare Function SendMessage _
       Lib "user32" _
    Alias "SendMessageA" (
            ByVal hWnd As Integer,
            ByVal wMsg As Integer,
            ByVal wParam As Integer,
            ByVal lParam As Integer) As Integer

    Private Declare Function ShowWindow _
       Lib "user32" (
            ByVal hWnd As Integer,
            ByVal nCmdShow As Integer) As Integer

End Class
End Namespace
