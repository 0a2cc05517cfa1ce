' Event handlers for a form that keep its option checkboxes and two numeric row bounds consistent,
' and pass the whole form to 如果独立表格选项 when the run or apply button is clicked. Each sync handler
' returns at once while _isInitializing is set, so values assigned during setup don't trigger the
' interlocks.
Imports EXCEL必备工具箱.Global_VBA

Namespace EXCEL必备工具箱
Partial Public Class ColumnLayoutForm
      Inherits System.Windows.Forms.Form

      Public WithEvents YL_新增工作表 As CheckBox
      Public WithEvents YL_清除公式 As CheckBox

      Private Sub CancelButtonClick(sender As Object, e As EventArgs)
            Close()
      End Sub

      '**************************************************************************************************************************************************************************************
      Private Sub ApplyInitialState(sender As Object, e As EventArgs)
            If _isInitializing Then Exit Sub
            ' New-sheet is enabled only while link mode is unchecked, and unchecking new-sheet
            ' also clears link mode.
            YL_新增工作表.Enabled = Not YL_链接方式.Checked
            If YL_新增工作表.Checked = False Then
                  YL_链接方式.Checked = False
            End If
            ' Clear-formulas is forced off only while both boxes are checked; otherwise it is
            ' forced back on, overriding the user's choice.
            If YL_链接方式.Checked And YL_新增工作表.Checked Then
                  YL_清除公式.Enabled = False
                  YL_清除公式.Checked = False
            Else
                  YL_清除公式.Enabled = True
                  YL_清除公式.Checked = True
            End If
      End Sub

      ''' <summary>
      ''' Keeps LastH strictly above StartH: raising StartH to 5 while LastH is 5 makes LastH 6.
      ''' </summary>
      Private Sub SyncLastHeader(sender As Object, e As EventArgs)
            If _isInitializing Then Exit Sub
            '起始行至结束行单元格同步移动
            If YL_StartH.Value >= YL_LastH.Value Then YL_LastH.Value = YL_StartH.Value + 1
      End Sub

      ''' <summary>
      ''' Mirror of SyncLastHeader: lowering LastH to 3 while StartH is 3 pulls StartH down to 2.
      ''' </summary>
      Private Sub SyncStartHeader(sender As Object, e As EventArgs)
            If _isInitializing Then Exit Sub
            '结束行不小于起始行
            If YL_LastH.Value <= YL_StartH.Value Then YL_StartH.Value = YL_LastH.Value - 1
      End Sub

      Private Sub RunButtonClick(sender As Object, e As EventArgs)
            如果独立表格选项(Me)
      End Sub

      Private Sub UpdateCheckStates(sender As Object, e As EventArgs)
            If _isInitializing Then Exit Sub
            ' Here the rule runs the other way: clearing link mode clears new-sheet, then
            ' clear-formulas gets the same both-checked treatment as in ApplyInitialState.
            If YL_链接方式.Checked = False Then
                  YL_新增工作表.Checked = False
            End If
            If YL_新增工作表.CheckState = CheckState.Checked And YL_链接方式.CheckState = CheckState.Checked Then
                  YL_清除公式.Enabled = False
                  YL_清除公式.Checked = False
            Else
                  YL_清除公式.Enabled = True
                  YL_清除公式.Checked = True
            End If
      End Sub

      Private Sub ApplyButtonClick(sender As Object, e As EventArgs)
            如果独立表格选项(Me)
      End Sub

      Private Sub CloseButtonClick(sender As Object, e As EventArgs)
            Close()
      End Sub
End Class
End Namespace
