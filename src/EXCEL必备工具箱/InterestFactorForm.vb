Namespace EXCEL必备工具箱
Partial Public Class InterestFactorForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Text12 As TextBox
    Public WithEvents Text11 As TextBox
    Public WithEvents Text10 As TextBox
    Public WithEvents Text9 As TextBox
    Public WithEvents Text8 As TextBox
    Public WithEvents Text7 As TextBox
    Public WithEvents Text6 As TextBox
    Public WithEvents Text5 As TextBox
    Public WithEvents Text4 As TextBox
    Public WithEvents Text3 As TextBox
    Public WithEvents Text2 As TextBox
    Public WithEvents Text1 As TextBox
    Public WithEvents NS As TextBox
    Public WithEvents LL As TextBox
    Public WithEvents Command1 As Button
    Public WithEvents JS As Button
    Public WithEvents Label33 As Label
    Public WithEvents Label32 As Label
    Public WithEvents Label29 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label28 As Label
    Public WithEvents Label27 As Label
    Public WithEvents Label26 As Label
    Public WithEvents Label25 As Label
    Public WithEvents Label24 As Label
    Public WithEvents Label23 As Label
    Public WithEvents Label22 As Label
    Public WithEvents Label21 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label18 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox

    Private Sub CalculateClick(sender As Object, e As EventArgs)
        Dim 利率 As Object, 期数 As Object
        Dim 系数 As Double
        Try
            ' Val reads only the leading number and returns 0 for text such as "abc", so blank or
            ' non-numeric input is refused here along with a real zero. Negative values are not
            ' refused.
            If Val(LL.Text) = 0 Then
                MsgBox("利率不能为零！", MsgBoxStyle.Critical, "糟糕!")
                LL.Focus()
                Exit Sub
            End If
            If Val(NS.Text) = 0 Then
                MsgBox("期数不能为零！", MsgBoxStyle.Critical, "糟糕!")
                NS.Focus()
                Exit Sub
            End If
            利率 = Val(LL.Text) / 100
            期数 = Val(NS.Text)
            系数 = (1 + 利率) ^ 期数
            ' Worked example at 10% and 2 periods: F/P 1.2100 and P/F 0.8264, then F/A 2.1000, P/A
            ' 1.7355, A/P 0.5762 and A/F 0.4762 below.
            Text2.Text = Format(系数, "0.0000")
            系数 = (1 + 利率) ^ -期数
            Text4.Text = Format(系数, "0.0000")
            系数 = FV(利率, 期数, -1, 0, DueDate.EndOfPeriod)
            ' A payment of -1 makes FV, PV and Pmt return positive factors. With +1 every factor
            ' would show with a minus sign.
            Text6.Text = Format(系数, "0.0000")
            系数 = PV(利率, 期数, -1, 0, DueDate.EndOfPeriod)
            Text8.Text = Format(系数, "0.0000")
            系数 = Pmt(利率, 期数, -1, 0, DueDate.EndOfPeriod)
            Text10.Text = Format(系数, "0.0000")
            系数 = Pmt(利率, 期数, 0, -1, DueDate.EndOfPeriod)
            ' Sinking fund uses pv 0 and fv -1, giving the payment that builds to 1. It equals
            ' capital recovery minus the rate.
            Text12.Text = Format(系数, "0.0000")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ShowHelpOnClick(sender As Object, e As EventArgs)
        AppContext.ErrorReporter.ShowHelp(Me)
    End Sub
End Class
End Namespace
