Imports Excel = Microsoft.Office.Interop.Excel
Imports Office = Microsoft.Office.Core

Namespace EXCEL必备工具箱
Partial Public Class ConsolidateWorkbooksForm
    Inherits Form

    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Passing True disables both frames and Command4; the default False enables them.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional ByVal a As Boolean = False)
        Frame1.Enabled = Not a
        Frame2.Enabled = Not a
        Frame3.Enabled = Not a
        Command4.Enabled = Not a
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Function V(ByVal R As Excel.Range)
        Dim s
        s = R.Value
        If TypeName(s) = ResourceStrings.StringTable.GetString(92380) OrElse CheckWorkbookState(s) Then
            s = Nothing
        End If
        If TypeName(s) = ResourceStrings.StringTable.GetString(10292) AndAlso IsNumeric(s) Then
            ' Numeric text longer than 11 characters gets the prefix unless the CallByName check
            ' returns True.
            If Len(CStr(s)) > 11 AndAlso CallByName(s, ResourceStrings.StringTable.GetString(448076), CallType.Get, ResourceStrings.StringTable.GetString(16858)) = False Then
                s = GetResourceText(21076) & s
            ElseIf Mid(CStr(s), 1, 1) = CStr(GetResourceText(21820)) Then
                s = GetResourceText(21076) & s
            End If
        End If
        Return s
    End Function

    Sub ErrSZ(ByRef R As Excel.Range, ByRef S As String)
        R.Interior.ColorIndex = 4
        ' The note is created and resized only when the cell has none, so an existing note keeps
        ' its size.
        If Validation.ExcelHelper.GetCellComment(R) = "" Then
            R.AddComment()
            '建立批注
            R.Comment.Shape.ScaleHeight(0.5, Office.MsoTriState.msoFalse, Office.MsoScaleFrom.msoScaleFromTopLeft)
            R.Comment.Shape.ScaleWidth(2, Office.MsoTriState.msoFalse, Office.MsoScaleFrom.msoScaleFromTopLeft)
        End If
        ' Replaces any earlier note text.
        R.Comment.Text(CStr(GetResourceText(657870)) & S)
    End Sub
End Class
End Namespace
