Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The names the other pieces use for members that stand under other names here,
    ' each returning the plain member it stands for, and the few helpers they call.
    Partial Public Class CompareRangesForm

        ' The two picked ranges: the first is kept in _cachedRange (FirstLabel), the second in
        ' _fourthRange (SecondLabel).
        Private Property _firstRange As Excel.Range
            Get
                Return _cachedRange
            End Get
            Set(value As Excel.Range)
                _cachedRange = value
            End Set
        End Property
        Private Property _secondRange As Excel.Range
            Get
                Return _fourthRange
            End Get
            Set(value As Excel.Range)
                _fourthRange = value
            End Set
        End Property

        ' The label that shows the second pick.
        Friend ReadOnly Property TextBox6 As Label
            Get
                Return SecondLabel
            End Get
        End Property

        ' The second colour sample (beside tYS).
        Friend ReadOnly Property ColorLabel As Label
            Get
                Return TysLabel
            End Get
        End Property

        ' Hides the form while Excel's range box is open; each exit shows it again.
        Private Sub UsrEnterClick(ByVal F As Form)
            F.Hide()
        End Sub

        Private Sub 上报错误()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        Private Sub ApplyWindowDisplay(ByVal w As Excel.Window, ByVal b As Boolean)
            w.DisplayGridlines = b
        End Sub

    End Class
End Namespace
