Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Public Class PlclyConvertForm
    Private 窗体正在关闭 As Boolean = False
    Private 状态标志 As Object = True

    Public Sub New()
        InitializeComponent()
        AddHandler Button1.Click, AddressOf Button1_Click
    End Sub

    Private Sub PlclyConvertForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        集中注册窗体(Me)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        点击选取(Me)
    End Sub

    ''' <summary>
    ''' Runs on every close path, including Esc, because CancelButton is Button3.
    ''' </summary>
    Private Sub PlclyConvertForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        窗体正在关闭 = True
    End Sub
    ''' <summary>
    ''' Called with no argument, this restores the idle state. True locks the options and the
    ''' convert button and shows the progress bar while work runs.
    ''' </summary>
    Private Sub 设置处理状态(Optional 窗体处于处理状态 As Boolean = False)
        GroupBox1.Enabled = Not 窗体处于处理状态
        ProgressBar1.Visible = 窗体处于处理状态
        Button1.Enabled = Not 窗体处于处理状态

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim PLCLYOP As New CzDialog
            ' Index 2 opens the toolbox on its third tab.
            PLCLYOP.TabControl1.SelectedIndex = 2
            PLCLYOP.Show()
        Catch ex As Exception
            报错特制弹窗()
        End Try
    End Sub

End Class
End Namespace
