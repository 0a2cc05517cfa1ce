Namespace EXCEL必备工具箱
Partial Public Class AddTextToCellsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Oformula As System.Windows.Forms.RadioButton
    Public WithEvents OValue As System.Windows.Forms.RadioButton
    Public WithEvents ClearRadioButton As System.Windows.Forms.RadioButton
    Public WithEvents ReplaceRadioButton As System.Windows.Forms.RadioButton
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

    Private Sub UpdateBlankCellState(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' Under late binding Nothing compares equal to False, so the rules apply until the flag is
        ' set.
        If _savedState = False Then
            If ReplaceRadioButton.Checked OrElse ClearRadioButton.Checked Then
                ' The blank-cell option is only kept with Append; choosing Replace or Clear
                ' unchecks it.
                cBlankCell.Checked = False
            End If
        End If

    End Sub

    Private Sub EnableQMCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If _savedState = False Then
            cQM.Checked = True
        End If

    End Sub

    Private Sub EnableHMCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If _savedState = False Then
            cHM.Checked = True
        End If

    End Sub

    Private Sub ApplyFormulaOption(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If _savedState = False Then
            ' The formula-only option is usable only while formulas are being converted.
            OnlyFormula.Enabled = Oformula.Checked
        End If

    End Sub

    Private Sub ApplyValueOption(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If _savedState = False Then
            OnlyValue.Enabled = OValue.Checked
            GStoText.Enabled = OValue.Checked
        End If

    End Sub

    Private Sub ResetGoToState(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If CBool(_savedState) Then Exit Sub

        ' OnlyValue and GStoText are kept mutually exclusive, and both imply value conversion.
        If OnlyValue.Checked Then
            OValue.Checked = True
            GStoText.Checked = False
        End If

    End Sub

    Private Sub ApplyValueOnlyOption(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If CBool(_savedState) Then Exit Sub

        ' Mirror of ResetGoToState: checking GStoText clears OnlyValue and forces value
        ' conversion.
        If GStoText.Checked Then
            OValue.Checked = True
            OnlyValue.Checked = False
        End If

    End Sub

End Class
End Namespace
