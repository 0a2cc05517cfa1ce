Imports System.Windows.Forms
Imports Microsoft.Office.Tools
Imports EXCEL必备工具箱

' The forms the ribbon's buttons open (README, Ribbon), each through its button on the started add-in, in a
' new application domain as AddInTests does. The add-in's settings can't be read here (their registry key
' is a hidden string): where a form reads them on opening, the error box that follows is closed as a user
' would close it.
Public Class RibbonFormsTests
    Private Shared Function Ribbon() As ExcelToolsRibbon
        AddInTests.StartExcel()
        Return AddInLoader.Ribbons.OfType(Of ExcelToolsRibbon)().Single()
    End Function

    <Fact>
    Public Sub PicturePreviewSettingsAskForAFolderAndHandTheirStateToTheRibbonOnClosing()
        AddInTests.InNewExcel(AddressOf PicturePreview)
    End Sub
    Private Shared Sub PicturePreview()
        Dim r = Ribbon()
        r.chkTPYL.Checked = True
        FormDialogs.ClosingModals(Sub() r.Button11.PerformClick())
        Dim f = Application.OpenForms.OfType(Of PicturePreviewForm)().Single()
        ' No folder chosen: OK only says so, and the window stays.
        Assert.Equal({"#380"}, FormDialogs.ClosingModals(Sub() f.Button1.PerformClick()))
        Assert.True(f.Visible)
        ' Closed without saving: the preview is off, and the ribbon's check box follows.
        f.Button3.PerformClick()
        Assert.False(r.chkTPYL.Checked)
    End Sub

    <Fact>
    Public Sub InfoPageWarnsOfItsMissingItemBeforeItOpens()
        AddInTests.InNewExcel(AddressOf InfoPage)
    End Sub
    Private Shared Sub InfoPage()
        Dim r = Ribbon()
        ' The warning (its text and title are hidden strings), then the page itself, a dialog.
        Assert.Equal({"#380", "InfoDialog"}, FormDialogs.ClosingModals(Sub() r.Button21.PerformClick()))
    End Sub

    <Fact>
    Public Sub HelpAboutWindowOpensTheAboutBox()
        AddInTests.InNewExcel(AddressOf HelpAbout)
    End Sub
    Private Shared Sub HelpAbout()
        Dim r = Ribbon()
        r.Button41.PerformClick()
        Dim help = Application.OpenForms.OfType(Of AboutForm)().Single()
        FormDialogs.ClosingModals(Sub() help.Button2.PerformClick())
        Assert.True(Application.OpenForms.OfType(Of About)().Single().Visible)
    End Sub

    <Fact>
    Public Sub ShapeCountOkCountsTheObjectsAndOpensNoHelp()
        AddInTests.InNewExcel(AddressOf ShapeCount)
    End Sub
    Private Shared Sub ShapeCount()
        AddInTests.StartExcel()
        ' No button opens this form; it is opened as a caller would, and its OK (确定) pressed.
        Dim f As New ShapeCounterForm
        Dim ok = f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "确定")
        ' The count is reported in a message box under the form's title.
        Assert.Equal({"图片排版"}, FormDialogs.Press(f, ok))
        Assert.Empty(Application.OpenForms.OfType(Of HelpForm)())
    End Sub
End Class
