' Form logic for converting numeric cells: ConvertRange rewrites one cell's formula or scaled
' value, either in place or into the cell to its right, using the shared fields RoundDecimals,
' ReferenceSuffix and SeenAddresses. FilterVisibleRange narrows a selection to visible cells
' and/or constants before conversion. The radio handlers keep the option controls consistent and
' return early while IsLoading is True.
Imports Excel = Microsoft.Office.Interop.Excel
Namespace EXCEL必备工具箱
Partial Public Class CellTextForm
    Inherits System.Windows.Forms.Form

    Public WithEvents CombineRadio As System.Windows.Forms.RadioButton
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents ShowSheetRadio As System.Windows.Forms.RadioButton
    Public WithEvents ChangeRadio As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label

#Region "  数据转换  "

    ''' <summary>
    ''' SeenAddresses holds sheet-qualified addresses already written as right-hand targets; it is
    ''' read only when IsRightSave is True.
    ''' </summary>
    Private RoundDecimals As Decimal, ReferenceSuffix As String, IsLoading As Boolean, SeenAddresses As List(Of String)

    Public Sub ConvertRange(ByRef R As Excel.Range, ByVal IsRightSave As Boolean, ByRef StrXSW As String, ByRef SHname As String, ByVal IsSSWR As Boolean)
        Try
            Dim R2 As Excel.Range, Sqpp As String, StrOld As String, StrNew As String, ADS0 As Object
            R2 = R
            Sqpp = ""
            ADS0 = R.Value
            ' Text, blank and error cells leave the method without any change.
            If Not IsNumeric(ADS0) Then Exit Sub
            If ADS0 Is Nothing Then Exit Sub
            ' Example: converting A1 writes B1 and records B1; when B1 is reached later its key is
            ' found, so the result is not converted a second time.
            If IsRightSave = True Then
                R2 = R.Offset(0, 1)
                StrOld = SHname & "" & R.Address(False, False)
                StrNew = SHname & "" & R2.Address(False, False)
                If SeenAddresses.Contains(StrOld) = True Then
                    Exit Sub
                Else
                    SeenAddresses.Add(StrNew)
                End If
            End If
            Sqpp = CStr(R.Formula)
            If Sqpp.StartsWith("") Then
                Sqpp = Strings.Right(Sqpp, Len(Sqpp) - 1)
                If StrXSW <> "" AndAlso IsSSWR = True Then
                    R2.Formula = "" & Sqpp & "" & ReferenceSuffix & "" & StrXSW & ""
                Else
                    R2.Formula = "" & Sqpp & "" & ReferenceSuffix
                End If
            Else
                ' The value is scaled, then optionally rounded by Excel's ROUND, e.g. 3.14159 × 1
                ' with StrXSW "2" gives 3.14; a non-numeric StrXSW makes CDbl throw, which the
                ' Catch reports.
                ADS0 = ADS0 * RoundDecimals
                If StrXSW <> "" AndAlso IsSSWR = True Then
                    ADS0 = ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Round(CDbl(ADS0), CDbl(StrXSW))
                End If
                ' R2 is R itself unless IsRightSave moved it one column right.
                R2.Value = ADS0
            End If
            Select Case StrXSW
                Case ""
                    R2.NumberFormatLocal = ""
                Case ""
                    R2.NumberFormatLocal = ""
                Case ""
                    R2.NumberFormatLocal = ""
                Case ""
                    R2.NumberFormatLocal = ""
                Case ""
                    R2.NumberFormatLocal = ""
                Case ""
                    R2.NumberFormatLocal = ""
            End Select
        Catch ex As Exception
            ' Any failure skips the remaining steps, including the number format.
            AddinGlobals.ReportError()
        End Try
    End Sub

#End Region

    Private Sub OnRadioStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsLoading = True Then Exit Sub
        ' Checking ChangeRadio enables the source options; otherwise the controls returned by the
        ' Get helpers are disabled and GetRadioButton6's button is forced on.
        If ChangeRadio.Checked = True Then
            Label2.Enabled = True
            Combo1.Enabled = True
            RadioButton7.Visible = True
        Else
            GetTitleLabel(Me).Enabled = False
            GetSheetCombo(Me).Enabled = False
            GetRadioButton7(Me).Visible = False
            GetRadioButton6(Me).Checked = True
        End If
    End Sub

    Private Sub OnCombineChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        If CombineRadio.Checked = True Then GetGeneralRadio(Me).Checked = True
        ' ProcessWorkbook runs on every state change, checked or not.
        ProcessWorkbook()
    End Sub

    Private Sub RefreshOptionVisibility(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsLoading = True Then Exit Sub
        ' This combination is rejected and ChangeRadio is selected instead, so the block below
        ' sees the corrected state.
        If ShowSheetRadio.Checked = True AndAlso GetValueRadio(Me).Checked = True Then
            MsgBox("", MsgBoxStyle.Critical, "")
            ChangeRadio.Checked = True
        End If
        If ShowSheetRadio.Checked = True Then
            Label2.Enabled = False
            Combo1.Enabled = False
            GetRadioButton7(Me).Visible = False
            GetRadioButton6(Me).Checked = True
        Else
            Label2.Enabled = True
            Combo1.Enabled = True
            RadioButton7.Visible = True
        End If
    End Sub

    Private Sub EnableSourceCombo(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only checks the radio returned by GetValueRadio.
        GetValueRadio(Me).Checked = True
    End Sub

    Private Sub SelectCombineRadio(ByVal sender As Object, ByVal e As System.EventArgs)
        CombineRadio.Checked = True
    End Sub

    ''' <summary>
    ''' A keeps only visible cells, C only constants; Nothing or both flags False return S
    ''' unchanged.
    ''' </summary>
    Private Function FilterVisibleRange(ByVal S As Excel.Range, ByVal A As Boolean, ByVal C As Boolean) As Excel.Range
        Dim BCD As Excel.Range = S
        If BCD Is Nothing Then Return BCD
        If A = False AndAlso C = False Then Return BCD
        Try
            ' A single cell is tested directly, since SpecialCells on one cell would search the
            ' whole sheet.
            If Validation.ExcelHelper.CountCells(S) = 1 Then
                If A = True Then
                    If S.Hidden = True Then Return Nothing
                End If
                If C = True Then
                    If Strings.Left(CStr(S.Formula), 1) = "" Then Return Nothing
                End If
            Else
                If A = True Then BCD = BCD.SpecialCells(Excel.XlCellType.xlCellTypeVisible)
                If BCD IsNot Nothing Then
                    If C = True Then BCD = BCD.SpecialCells(Excel.XlCellType.xlCellTypeConstants)
                End If
            End If
        Catch ex As Exception
            ' SpecialCells raises an error when no cells match, so an empty result comes back as
            ' Nothing.
            Return Nothing
        End Try
        Return BCD
    End Function

    Private Sub ShowParentDialog(ByVal sender As Object, ByVal e As System.EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

End Class
End Namespace
