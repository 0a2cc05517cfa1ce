Imports System.Reflection

Public Class BuildTests
    <Fact>
    Public Sub AppAssemblyLoads()
        Dim asm = Assembly.Load("App")
        Assert.NotNull(asm)
    End Sub
End Class
