Imports System.IO

Namespace EXCEL必备工具箱
Public Class FileOrderForm

  Private Sub List1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.Click
    Try
      Dim index As Integer
      Dim Message As String
      '判断是否有内容，没有返回，避免报错
      If List1.Items.Count < 1 Then Exit Sub
      index = List1.SelectedIndex
      If index < 0 Then Exit Sub
      Message = CStr(List1.Items(index))
      Message = "" & Path.GetFileName(Message) & "" & ExcelExport.AddinGlobals.GetParentPath(Message)
      ' The tooltip is replaced only when its text changes, so repeated clicks on one item leave
      ' it as is.
      If ToolTip1.GetToolTip(List1) <> Message Then
        ToolTip1.RemoveAll()
        ToolTip1.SetToolTip(List1, Message)
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
    Try
      Dim i As Integer = 0
      Dim Strings() As String
      ' Sized Count+1 so items fill slots 1..Count and slot 0 stays empty, matching the 1-based
      ' read in Load; e.g. 3 items give Strings(0..3).
      ReDim Strings(List1.Items.Count)
      For i = 0 To List1.Items.Count - 1
        Strings(i + 1) = CStr(List1.Items(i))
      Next i
      ExcelExport.AddinGlobals.SelectionCache = Nothing
      ExcelExport.AddinGlobals.SelectionCache = Strings
      Me.Close()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Information, "")
    End Try
  End Sub

  Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
    Try
      Dim Message1 As String = ""
      '向下移动
      If List1.Items.Count < 1 Then Exit Sub
      If List1.SelectedIndex = List1.Items.Count - 1 Then Exit Sub
      ' The selection moves first and then the two items swap, so the highlight stays on the moved
      ' item.
      List1.SelectedIndex = List1.SelectedIndex + 1
      Message1 = CStr(List1.Items(List1.SelectedIndex))
      List1.Items(List1.SelectedIndex) = List1.Items(List1.SelectedIndex - 1)
      List1.Items(List1.SelectedIndex - 1) = Message1
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Information, "")
    End Try
  End Sub

  Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
    ' A Nothing cache tells the add-in the dialog was cancelled; Esc reaches here too through
    ' CancelButton.
    ExcelExport.AddinGlobals.SelectionCache = Nothing
    Me.Close()
  End Sub

  Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
    Try
      Dim Message1 As String = ""
      '向上移动
      If List1.Items.Count < 1 Then Exit Sub
      If List1.SelectedIndex = 0 Then Exit Sub
      ' Same order as moving down, so the selection follows the item upward.
      List1.SelectedIndex = List1.SelectedIndex - 1
      Message1 = CStr(List1.Items(List1.SelectedIndex))
      List1.Items(List1.SelectedIndex) = List1.Items(List1.SelectedIndex + 1)
      List1.Items(List1.SelectedIndex + 1) = Message1
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Information, "")
    End Try
  End Sub

  Private Sub FileOrderForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    Try
      Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
      Dim i As Integer
      ' Starts at 1 because slot 0 of SelectionCache is unused; a Nothing cache makes UBound throw
      ' into the Catch.
      For i = 1 To UBound(ExcelExport.AddinGlobals.SelectionCache)
        List1.Items.Add(ExcelExport.AddinGlobals.SelectionCache(i))
      Next i
      If List1.Items.Count > 0 Then
        List1.SelectedIndex = 0
      End If
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Information, "")
    End Try
  End Sub

End Class
End Namespace
