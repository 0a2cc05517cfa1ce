Namespace EXCEL必备工具箱
    ' The accessors the code uses for its own controls, the two option buttons of the
    ' annual-bonus tab under their designer names, and the helpers it calls.
    Partial Public Class TaxCalculatorForm

        ' Old-law tab (Option1-3): salary and gross-from-net options.
        Private Shared Function GetOption1(f As TaxCalculatorForm) As RadioButton
            Return f.Option1
        End Function
        Private Shared Function GetOption3(f As TaxCalculatorForm) As RadioButton
            Return f.Option3
        End Function

        ' Annual-salary tab (N*): the amount, tax and rate boxes, the gross-from-net option, the
        ' rate label and the tax-paid label and box that mode disables.
        Private Shared Function GetNoteText1(f As TaxCalculatorForm) As TextBox
            Return f.NText1
        End Function
        Private Shared Function GetNText2(f As TaxCalculatorForm) As TextBox
            Return f.NText2
        End Function
        Private Shared Function GetNText3(f As TaxCalculatorForm) As TextBox
            Return f.NText3
        End Function
        Private Shared Function GetNoteOption3(f As TaxCalculatorForm) As RadioButton
            Return f.NOption3
        End Function
        Private Shared Function GetNoteLabel4(f As TaxCalculatorForm) As Label
            Return f.NLabel4
        End Function
        Private Shared Function GetNoteLabel49(f As TaxCalculatorForm) As Label
            Return f.NLabel49
        End Function
        Private Shared Function GetResultBox(f As TaxCalculatorForm) As TextBox
            Return f.Nyjgs
        End Function

        ' Annual-bonus tab (QN*): its two modes and the second caption.
        Private Shared Function GetQuickRadio1(f As TaxCalculatorForm) As RadioButton
            Return f.QNr1
        End Function
        Private Shared Function GetQuickRadio2(f As TaxCalculatorForm) As RadioButton
            Return f.QNr2
        End Function
        Private Shared Function GetQuickLabel2(f As TaxCalculatorForm) As Label
            Return f.QNlabel2
        End Function
        Friend ReadOnly Property RadioButton1 As RadioButton
            Get
                Return QNr1
            End Get
        End Property
        Friend ReadOnly Property RadioButton2 As RadioButton
            Get
                Return QNr2
            End Get
        End Property

        ' Labour-pay tab (LW*): its amount box.
        Private Shared Function GetStatusJe(f As TaxCalculatorForm) As TextBox
            Return f.tLWJE
        End Function

        ' The error handler, as the other Catch blocks of this form call it.
        Private Sub InitializeModule()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' The registered-name loader, as the other licence gates of this form call it.
        Private Sub RefreshView()
            ExcelExport.AddinGlobals.RefreshLastSheetName()
        End Sub

        ''' <summary>
        ''' The annual-bonus tab's second mode: the pre-tax bonus for an after-tax bonus. The
        ''' bracket comes from one twelfth of the pre-tax bonus and the rate applies to the whole
        ''' bonus less one quick deduction, as in the first mode; the first bracket whose pre-tax
        ''' bonus falls inside it gives the result, its rate and its quick deduction. For example
        ''' 34920 after tax gives 36000 (3%, 0); an amount of 0 or less gives 0.
        ''' </summary>
        Private Function ComputeBonusTax(ByVal amount As Decimal, ByRef rate As Decimal, ByRef deduction As Decimal) As Decimal
            Dim limits() As Decimal = {3000D, 12000D, 25000D, 35000D, 55000D, 80000D, Decimal.MaxValue}
            Dim rates() As Decimal = {0.03D, 0.1D, 0.2D, 0.25D, 0.3D, 0.35D, 0.45D}
            Dim quick() As Decimal = {0D, 210D, 1410D, 2660D, 4410D, 7160D, 15160D}
            rate = 0
            deduction = 0
            If amount <= 0 Then Return 0
            For i As Integer = 0 To 6
                Dim gross As Decimal = (amount - quick(i)) / (1D - rates(i))
                If gross / 12D <= limits(i) AndAlso (i = 0 OrElse gross / 12D > limits(i - 1)) Then
                    rate = rates(i)
                    deduction = quick(i)
                    Return Math.Round(gross, 2, MidpointRounding.AwayFromZero)
                End If
            Next
            Return 0
        End Function
        Private Function CalculateBonusTax(ByVal amount As Decimal, ByRef rate As Decimal, ByRef deduction As Decimal) As Decimal
            Return ComputeBonusTax(amount, rate, deduction)
        End Function
    End Class
End Namespace
