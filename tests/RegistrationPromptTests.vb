Imports System.Windows.Forms
Imports EXCEL必备工具箱

' The registration prompt (ZCTIP), the about box and the registration form, as the ribbon opens them: on the
' stand-in Excel, with no licence library on this machine, so every licence check stays in force.
Public Class RegistrationPromptTests
    Public Class AddInHolder
        Public Property Application As Object
    End Class

    Shared Sub New()
        If ExcelAddInHost.AddInHost.ThisAddIn Is Nothing Then
            Dim app As New Microsoft.Office.Interop.Excel.Application()
            app.Workbooks.Add()
            ExcelAddInHost.AddInHost.ThisAddIn = New AddInHolder With {.Application = app}
        End If
    End Sub

    ' Runs action while a timer closes every window that opens on top of the ones already open (modal
    ' dialogs and message boxes included); returns the type names of the windows it closed.
    Private Shared Function Dismissing(action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not before.Contains(f) AndAlso f.Visible Then seen.Add(f.GetType().Name) : f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    ' A click as a user makes it: the tab page that holds the button is brought to the front first.
    Private Shared Sub Click(b As Button)
        Dim c As Control = b
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        b.PerformClick()
    End Sub

    <Fact>
    Public Sub PromptRenewButtonClosesThePromptAndOpensRegistration()
        Dim tip As New ZCTIP
        tip.Show()
        Dim opened = Dismissing(Sub() Click(tip.Button1))
        Assert.True(tip.IsDisposed)
        Assert.Contains("RegistrationForm", opened)
        Assert.True(String.IsNullOrEmpty(ExcelExport.AddinGlobals.LastSheetName))
    End Sub

    <Fact>
    Public Sub AboutOpensAndItsRegisterLabelOpensRegistration()
        Dim about As New About
        Dismissing(Sub() about.Show())
        Assert.True(about.Visible)
        Click(about.ZCHE)
        Dim reg = Application.OpenForms.OfType(Of RegistrationForm)().SingleOrDefault()
        Assert.NotNull(reg)
        reg.Close()
        about.Close()
    End Sub

    <Fact>
    Public Sub RegistrationCheckWithoutTheLicenceLibraryRegistersNothing()
        Dim reg As New RegistrationForm
        reg.Show()
        Dim opened = Dismissing(Sub() Click(reg.Button4))
        Assert.NotEmpty(opened)
        Assert.True(String.IsNullOrEmpty(ExcelExport.AddinGlobals.LastSheetName))
        reg.Close()
    End Sub
End Class
