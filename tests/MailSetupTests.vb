Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools.Ribbon

' The mail setup (MailSetup, the ribbon's LxPanel), opened by its ribbon button on the started add-in.
Public Class MailSetupTests
    Implements IDisposable

    Private ReadOnly app As New Excel.Application

    Public Sub New()
        AddInLoader.Start(app, IO.Path.GetDirectoryName(GetType(MailSetupTests).Assembly.Location))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.OfType(Of EXCEL必备工具箱.MailSetup)().ToList()
            f.Close()
        Next
        AddInLoader.Shutdown()
    End Sub

    <Fact>
    Public Sub RibbonButtonOpensTheMailSetupWithItsSmtpFields()
        Dim button As RibbonControl = AddInLoader.Ribbons.SelectMany(Function(r) r.Tabs).SelectMany(Function(t) t.Groups).SelectMany(Function(g) g.Items).First(Function(c) c.Name = "Button14")
        button.PerformClick()
        Dim setup As EXCEL必备工具箱.MailSetup = Application.OpenForms.OfType(Of EXCEL必备工具箱.MailSetup)().Single()
        Assert.True(setup.Visible)
        Assert.True(setup.server.Visible AndAlso setup.PORT.Visible AndAlso setup.Command2.Visible)
    End Sub
End Class
