Imports EXCEL必备工具箱.AppContext
Imports EXCEL必备工具箱.StringResources.StringResources
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class CompareRangesForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Last confirmed range; it is offered as the default on the next prompt and shown in
        ''' FirstLabel.
        ''' </summary>
        Private _cachedRange As Excel.Range '选择区域
        Private _fourthRange As Excel.Range '选择区域

        Private Sub CaptureSelection_Click(ByVal a As Object, ByVal b As EventArgs)
            Try
                UsrEnterClick(Me)
                Dim xlApp As Excel.Application = ExcelApp
                Dim 选择区域 As Excel.Range
                ' With no earlier pick, the current selection is offered; a non-range selection
                ' makes the cast throw, and the error is reported.
                If _cachedRange Is Nothing Then
                    选择区域 = CType(xlApp.Selection, Excel.Range)
                Else
                    选择区域 = _cachedRange
                End If
                ' Type:=8 makes Excel accept only a range reference; Address(False, False) gives a
                ' default without $ signs, such as B2:D5.
                Dim AAA = xlApp.InputBox(GetString(355714), GetString(613738), 选择区域.Address(False, False), Type:=8)
                ' Cancel returns a non-range value; leaving here keeps _cachedRange unchanged.
                If TypeName(AAA) <> GetString(8906) Then
                    Me.Show()
                    Exit Sub
                End If
                _cachedRange = CType(CallByName(AAA, GetString(50160), CallType.Get, 1), Excel.Range)
                FirstLabel.Text = _cachedRange.Address(False, False)
                xlApp = Nothing
                Me.Show()
            Catch ex As Exception
                上报错误()
                Exit Sub
            End Try
        End Sub


        Private Sub PromptForRange_Click(ByVal a As Object, ByVal b As EventArgs)
            Dim 选择区域 As Excel.Range = Nothing
            Try
                UsrEnterClick(Me)
                Dim xlApp As Excel.Application = ExcelApp
                ' Same flow as CaptureSelection_Click, but the pick is kept in _fourthRange and
                ' shown in TextBox6.
                If _fourthRange Is Nothing Then
                    选择区域 = CType(xlApp.Selection, Excel.Range)
                Else
                    选择区域 = _fourthRange
                End If
                Dim AAA = xlApp.InputBox(GetString(355714), GetString(613764), 选择区域.Address(False, False), Type:=8)
                If TypeName(AAA) <> GetString(8906) Then
                    Me.Show()
                    Exit Sub
                End If
                _fourthRange = CType(CallByName(AAA, GetString(50160), CallType.Get, 1), Excel.Range)
                TextBox6.Text = _fourthRange.Address(False, False)
                xlApp = Nothing
                Me.Show()
            Catch ex As Exception
                上报错误()
                Exit Sub
            End Try
        End Sub

    End Class
End Namespace
