' Helpers that move between Excel ranges and text: reading a cell's comment, turning a
' comma-separated address list into one unioned range and back, testing a string through a derived
' value's ends, and collecting file paths picked in a dialog. GetAreaAddresses writes relative A1
' addresses joined by commas, the form GetRangeFromAddress splits. PickFilePaths depends on
' SelectFilesDialog filling the shared ExcelHost.ApplicationState.SelectedFiles, which it clears
' before and after the call.
Imports Microsoft.Office.Interop

Namespace ExcelHelpers
Partial Module RangeHelpers

  Function GetCellComment(ByRef rg As Excel.Range) As String
    ' The empty string stays the result when the cell has no comment or reading it throws.
    GetCellComment = ""
    Try
      If rg.Comment Is Nothing = False Then
        GetCellComment = rg.Comment.Text()
      End If
      Return GetCellComment
    Catch ex As Exception
    End Try
  End Function

  Function IsValidSheetName(ByVal str As String) As Boolean
    Dim PwHash As String
    Dim result As Boolean

    ' Only the first two and last few characters of the 登入开关信息2 result are tested; any exception
    ' leaves result False.
    PwHash = 登入开关信息2(str)
    result = False
    Try
      If Left(Trim(PwHash), 2) = CStr(LookupString(16738)) Then
        Return False
      End If
      ' The extended branch accepts one more suffix. Left(Right(x, 5), 4) takes the four
      ' characters before the last one.
      If ExcelHost.ApplicationState.UseExtendedCheck Then
        If (Right(PwHash, 3) = CStr(LookupString(41650))) Or
           (Right(PwHash, 4) = "4141") Or
           (Right(PwHash, 4) = "3030") Or
           (Left(Right(PwHash, 5), 4) = "4141") Then
          result = True
        End If
      Else
        If (Right(PwHash, 4) = "4141") Or
           (Right(PwHash, 4) = "3030") Or
           (Left(Right(PwHash, 5), 4) = "4141") Then
          result = True
        End If
      End If
    Catch ex As Exception
    End Try
    Return result
  End Function

  Function GetRangeFromAddress(ws As Excel.Worksheet, rgToReturn As String) As Excel.Range
    Dim rng As Excel.Range, str As String

    Try
      If Trim(rgToReturn) = "" Then
        Return Nothing
      End If

      ' The trailing comma makes every item end in a comma, so each pass cuts up to it. For
      ' "A1,B2:C3", "A1" is taken first and "B2:C3," remains; the loop unions B2:C3, leaving "" to
      ' stop.
      str = rgToReturn & ","
      rng = ws.Range(Left(str, InStr(str, ",") - 1))
      str = Right(str, Len(str) - InStr(str, ","))

      Do While Len(str) > 0
        rng = ExcelHost.ApplicationState.ExcelApp.Union(rng, ws.Range(Left(str, InStr(str, ",") - 1)))
        str = Right(str, Len(str) - InStr(str, ","))
      Loop
      GetRangeFromAddress = rng
    Catch ex As Exception
      GetRangeFromAddress = Nothing
      ' A bad address shows its message and returns Nothing.
      MsgBox(ex.Message)
    End Try
  End Function

  Function GetAreaAddresses(ByVal rgQry As Excel.Range) As String
    Dim str_return As String, str As String
    Dim i, area_num As Integer

    str_return = ""
    If rgQry Is Nothing Then Return str_return
    Try
      str = ""
      area_num = rgQry.Areas.Count
      For i = 1 To area_num
        str = str & rgQry.Areas(i).Address(False, False, Excel.XlReferenceStyle.xlA1) & ","
      Next i
      ' Drops the final comma; a range with no areas would throw here and give "".
      str_return = Left(str, Len(str) - 1)
    Catch ex As Exception
      str_return = ""
      MsgBox(ex.Message)
    End Try
    Return str_return
  End Function


#Region "PickFilePaths"

  Function PickFilePaths(is_one_file As Boolean, is_back_up As Boolean, Optional dir As String = "", _
                      Optional title_1 As String = "请选择文件夹：", Optional title_2 As String = "请选择一个或多个文档") As List(Of String)
    Dim file_list As New List(Of String)
    Try
      ExcelHost.ApplicationState.SelectedFiles = Nothing
      SelectFilesDialog(is_one_file, is_back_up, False, dir, title_1, title_2)
      ' A Boolean or String result equal to the looked-up value gives Nothing, no selection gives
      ' an empty list, and anything else is copied in.
      If (TypeOf ExcelHost.ApplicationState.SelectedFiles Is Boolean OrElse TypeOf ExcelHost.ApplicationState.SelectedFiles Is String) AndAlso CStr(ExcelHost.ApplicationState.SelectedFiles) = CStr(LookupString(39796)) AndAlso ExcelHost.ApplicationState.SelectedFiles = False Then
        file_list = Nothing
      ElseIf ExcelHost.ApplicationState.SelectedFiles Is Nothing OrElse ExcelHost.ApplicationState.SelectedFiles.Count = 0 Then
        file_list = New List(Of String)
      Else
        file_list.AddRange(ExcelHost.ApplicationState.SelectedFiles)
      End If
      ExcelHost.ApplicationState.SelectedFiles = Nothing
    Catch ex As Exception
      ' On error, Excel state is restored and the list built so far is returned.
      ExcelHost.AddinGlobals.RestoreExcelState()
    End Try
    Return file_list
  End Function

#End Region


End Module
End Namespace
