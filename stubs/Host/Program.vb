' The host example (stand-in for Excel starting with the add-in): makes the stand-in Excel, opens the workbooks
' named on the command line (or a blank one), starts the add-in as Excel and VSTO would, shows the window and
' runs the add-in's shutdown when it closes.
Imports Microsoft.Office.Tools

Module Program
    <STAThread>
    Sub Main(args As String())
        System.Windows.Forms.Application.EnableVisualStyles()
        ' What an add-in's window throws on the message loop is reported and Excel goes on, as a WinForms host does.
        System.Windows.Forms.Application.SetUnhandledExceptionMode(System.Windows.Forms.UnhandledExceptionMode.CatchException)
        AddHandler System.Windows.Forms.Application.ThreadException, Sub(s, e) Console.Error.WriteLine("Host: " & e.Exception.ToString())
        Dim app As New Microsoft.Office.Interop.Excel.Application()
        For Each path In args
            Try
                app.Workbooks.Open(IO.Path.GetFullPath(path))
            Catch ex As Exception
                Console.Error.WriteLine("Host: " & ex.Message)
            End Try
        Next
        If app.Workbooks.Count = 0 Then app.Workbooks.Add()
        Try
            AddInLoader.Start(app)
        Catch ex As IO.FileNotFoundException
            Console.Error.WriteLine("Host: " & ex.Message & " (looked for " & ex.FileName & "); Excel runs without the add-in.")
        Catch ex As Exception
            Console.Error.WriteLine("Host: the add-in failed to start: " & ex.ToString())
        End Try
        app.Visible = True
        ' Mono raises what a key's dialog handling throws out of Run, past ThreadException: the loop goes on.
        Do
            Try
                System.Windows.Forms.Application.Run()
                Exit Do
            Catch ex As Exception
                Console.Error.WriteLine("Host: " & ex.ToString())
            End Try
        Loop
        AddInLoader.Shutdown()
    End Sub
End Module
