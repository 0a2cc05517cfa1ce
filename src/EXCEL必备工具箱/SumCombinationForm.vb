Namespace EXCEL必备工具箱
Partial Public Class SumCombinationForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents tJS As System.Windows.Forms.TextBox
    Friend WithEvents LblJS As System.Windows.Forms.Label
    Friend WithEvents tKS As System.Windows.Forms.TextBox
    Friend WithEvents LblKS As System.Windows.Forms.Label
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents nFA As System.Windows.Forms.NumericUpDown
    Dim _isDirty As Boolean
    Dim _valueGrid(,) As Decimal
    Dim _outputGrid(,) As String
    Dim _targetObject As Object
    Dim _startRow As Integer
    Dim _rowLimit As Integer
    Dim _stepSize As Decimal
    Dim _maxValue As Decimal
    Dim _minColumn As Integer
    Dim _maxColumn As Integer
    Dim _currentRow As Integer
    Dim _lastRow As Integer
    Dim _cellCounter As Long
    Dim _baseCount As Long
    Dim _itemCount As Long
    Dim _savedItemCount As Long

    Public Sub FillOutputGrid(ByVal R As Decimal, ByVal S As String, ByVal I As Integer, ByVal T As Integer)
        Dim D As Integer
        Dim K As Decimal
        Dim Y As String
        Dim X As Decimal
        If _currentRow = _lastRow Then
            Exit Sub
        End If
        _cellCounter = _cellCounter + 1
        ' Every 10,000 calls the bar advances, wrapping after 420. DoEvents lets a stop click set
        ' _isDirty in the middle of the search.
        If _cellCounter Mod 10000 = 0 Then
            If ProgressBar1.Value >= 420 Then
                ProgressBar1.Value = 0
            Else
                ProgressBar1.Value = ProgressBar1.Value + 1
            End If
            Application.DoEvents()
        End If
        If _isDirty Then
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            Me.Dispose()
            Application.DoEvents()
            Application.DoEvents()
            Exit Sub
        End If
        _itemCount = _itemCount + 1
        ' A nonzero _baseCount caps the calls made since the last match. Zero means no cap.
        If _baseCount <> 0 Then
            If _itemCount > _baseCount Then
                Exit Sub
            End If
        End If
        If T >= _minColumn And T <= _maxColumn Then
            ' A final item completes the set if it lies in [R, R + _maxValue]. With R = 100 and
            ' _maxValue = 5, values from 100 to 105 match.
            K = R + _maxValue
            For D = 1 To I - 1
                X = _valueGrid(D, 1)
                If R <= X And X <= K Then
                    If _startRow = 0 Then
                        _currentRow = _currentRow + 1
                        ' _currentRow keeps counting past _rowLimit, but rows beyond it are not
                        ' stored in the array.
                        If _currentRow < _rowLimit Then
                            _outputGrid(_currentRow, 0) = T
                            _outputGrid(_currentRow, 1) = "购买清单：" & S & IIf(_valueGrid(D, 1) < 0, "，", "，") & _valueGrid(D, 0)
                            _outputGrid(_currentRow, 2) = S & IIf(_valueGrid(D, 1) < 0, "，", "，") & _valueGrid(D, 0)
                            _outputGrid(_currentRow, 3) = _itemCount
                        End If
                        If _currentRow = _lastRow Then
                            Exit Sub
                        End If
                    Else
                        Y = S & IIf(_valueGrid(D, 1) < 0, "，", "，") & _valueGrid(D, 0)
                        ' Keys already in _targetObject were written before, so the same
                        ' combination text is emitted only once.
                        If Not _targetObject.Exists(Y) Then
                            _targetObject(Y) = ""
                            _currentRow = _currentRow + 1
                            If _currentRow < _rowLimit Then
                                _outputGrid(_currentRow, 0) = T
                                _outputGrid(_currentRow, 1) = "购买清单：" & S & IIf(_valueGrid(D, 1) < 0, "，", "，") & _valueGrid(D, 0)
                                _outputGrid(_currentRow, 2) = Y
                                _outputGrid(_currentRow, 3) = _itemCount
                            End If
                            If _currentRow = _lastRow Then
                                Exit Sub
                            End If
                        End If
                    End If
                    If _itemCount > _savedItemCount Then
                        _savedItemCount = _itemCount
                    End If
                    ' Resetting after each match makes _baseCount count calls since the last hit.
                    _itemCount = 0
                ElseIf X > K Then
                    ' This early exit relies on column 1 being in ascending order.
                    Exit For
                End If
            Next
        End If
        ' At _maxColumn no larger combination is tried.
        If T = _maxColumn Then
            Exit Sub
        End If
        For D = I - 1 To 2 Step -1
            If _valueGrid(D, 1) <= R + _stepSize + _maxValue Then
                ' Stopping here assumes column 2 does not grow as D falls.
                If _valueGrid(D, 2) < R Then
                    Exit For
                End If
                If Not _isDirty Then
                    FillOutputGrid(R - _valueGrid(D, 1), S & IIf(_valueGrid(D, 1) < 0, "，", "，") & _valueGrid(D, 0), D, T + 1)
                End If
            End If
        Next
    End Sub

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub

    Private Sub OnSplitClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OnResetClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OnHelpClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
End Namespace
