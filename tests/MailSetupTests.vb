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

    <Fact>
    Public Sub EscapeClosesTheMailSetupWithoutSaving()
        AddInTests.InNewExcel(AddressOf EscapeMailSetup)
    End Sub
    Private Shared Sub EscapeMailSetup()
        AddInTests.StartExcel()
        AddInLoader.Ribbons.SelectMany(Function(r) r.Tabs).SelectMany(Function(t) t.Groups).SelectMany(Function(g) g.Items).First(Function(c) c.Name = "Button14").PerformClick()
        Dim setup As EXCEL必备工具箱.MailSetup = Application.OpenForms.OfType(Of EXCEL必备工具箱.MailSetup)().Single()
        ' Escape presses the form's cancel button, as Windows does; the save button would write the settings
        ' (which fails here at the hidden registry key, with the add-in's error box).
        Dim escape = Sub() GetType(Form).GetMethod("ProcessDialogKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(setup, {Keys.Escape})
        Assert.Empty(ClosingModals(escape))
        Assert.False(setup.Visible)
    End Sub
End Class
