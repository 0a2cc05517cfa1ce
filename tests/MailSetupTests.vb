Imports System.Windows.Forms
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon

' The mail setup (MailSetup, the ribbon's LxPanel), opened by its ribbon button on the started add-in, in a new
' application domain as AddInTests does.
Public Class MailSetupTests
    <Fact>
    Public Sub RibbonButtonOpensTheMailSetupWithItsSmtpFields()
        AddInTests.InNewExcel(AddressOf OpenMailSetup)
    End Sub
    Private Shared Sub OpenMailSetup()
        AddInTests.StartExcel()
        Dim button As RibbonControl = AddInLoader.Ribbons.SelectMany(Function(r) r.Tabs).SelectMany(Function(t) t.Groups).SelectMany(Function(g) g.Items).First(Function(c) c.Name = "Button14")
        button.PerformClick()
        Dim setup As EXCEL必备工具箱.MailSetup = Application.OpenForms.OfType(Of EXCEL必备工具箱.MailSetup)().Single()
        Assert.True(setup.Visible)
        Assert.True(setup.server.Visible AndAlso setup.PORT.Visible AndAlso setup.Command2.Visible)
        setup.Close()
    End Sub
End Class
