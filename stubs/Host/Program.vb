' The host example (stand-in for Excel loading the add-in): placeholder until the start is written.
Module Program
    Sub Main(args As String())
        Console.WriteLine("Host: the add-in assembly AddIn.dll is missing; nothing to start.")
    End Sub
End Module
