' A form holding two Excel ranges, both Nothing at first, with buttons that close it or hand it to
' a shared form initializer.
Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Public Class RangePickerForm
    ''' <summary>
    ''' This form never assigns these fields, so code reading them must check for Nothing first.
    ''' </summary>
    Public FirstRange As Excel.Range = Nothing, SecondRange As Excel.Range = Nothing
    Private Sub RangePickerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AppContext.ErrorReporter.GetFormIcon(Me)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        AppContext.AddinGlobals.InitializeForm(Me)
    End Sub
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

End Class
End Namespace
