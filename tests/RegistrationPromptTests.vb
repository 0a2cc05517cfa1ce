Imports System.Windows.Forms
Imports EXCEL必备工具箱

' The registration prompt (ZCTIP), the about box and the registration form, on the started add-in, each test
' in a new Excel as AddInTests does, with no licence library on this machine, so every licence check stays in force.
Public Class RegistrationPromptTests
    ' Runs action while a timer closes every window that opens on top of the ones already open (modal
    ' dialogs and message boxes included); returns the type name and title of each window it closed.
    Private Shared Function Dismissing(action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not before.Contains(f) AndAlso f.Visible Then seen.Add(f.GetType().Name & " " & f.Text) : f.Close()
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
        AddInTests.InNewExcel(AddressOf PromptRenew)
    End Sub
    Private Shared Sub PromptRenew()
        AddInTests.StartExcel()
        Dim tip As New ZCTIP
        tip.Show()
        Dim opened = Dismissing(Sub() Click(tip.Button1))
        Assert.True(tip.IsDisposed)
        Assert.Equal({"RegistrationForm #510368"}, opened)
    End Sub

    <Fact>
    Public Sub AboutOpensAndItsRegisterLabelOpensRegistration()
        AddInTests.InNewExcel(AddressOf AboutRegister)
    End Sub
    Private Shared Sub AboutRegister()
        AddInTests.StartExcel()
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
    Public Sub RegistrationCheckStopsAtItsSettingWithTheErrorBox()
        AddInTests.InNewExcel(AddressOf RegistrationCheck)
    End Sub
    Private Shared Sub RegistrationCheck()
        AddInTests.StartExcel()
        Dim reg As New RegistrationForm
        reg.Show()
        ' The check reads the licence library's folder from the settings (a hidden registry key here): the read
        ' fails, and the add-in's error box (titled with its assembly's name) shows, not the check's message (titled "#380").
        Assert.Equal({"MessageBoxForm App"}, Dismissing(Sub() Click(reg.Button4)))
        reg.Close()
    End Sub
End Class
