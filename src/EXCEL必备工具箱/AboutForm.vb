Namespace EXCEL必备工具箱
Public Class AboutForm
    Public Sub New()
        InitializeComponent()
        AddHandler Me.FormClosing, AddressOf AboutForm_FormClosing
        AddHandler Command1.Click, AddressOf Command1_Click
    End Sub
    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load runs before the form is first displayed, so the form opens at this location.
        Me.Location = ExcelExport.AddinGlobals.GetFormLocation(Me)
    End Sub
    ''' <summary>
    ''' Esc also runs this handler, because Command3 is the form's CancelButton.
    ''' </summary>
    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        Const Visible As String = "#VBAfcAZIcon#GISAXS科技发表论文#VBAfcDe1生命科学最新排行#VBAfcx1#VBAfc04"
        MsgBox(Visible, vbInformation + vbOKOnly, "#VBAfc33prom")
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ExcelExport.AddinGlobals.ShowAboutBox(Me)
    End Sub
End Class
End Namespace
