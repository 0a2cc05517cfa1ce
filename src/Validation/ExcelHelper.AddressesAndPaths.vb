' Helpers for an Excel add-in that check a file path's ending against string-table entries, build
' or parse a delimited address string for a multi-area Range, and run a pick dialog.
' GetAreasAddress and GetRangeByAddress use the same delimiter entry 12048: one joins area
' addresses, the other splits them and unions the pieces. PickFiles clears
' AddinGlobals.SelectionCache, calls ShowPickDialog, then reads and clears the cache, so the
' dialog must leave its result there before returning.
Imports System.IO
Imports Microsoft.Office.Interop.Excel


Namespace Validation
Partial Module ExcelHelper

#Region "标准模块 6.6版"

    ''' <summary>
    ''' 检查文件路径是否合法
    ''' </summary>
    ''' <param name="strText">待检查的文件路径</param>
    ''' <returns>True-合法 False-不合法</returns>
    ''' <remarks></remarks>
    Public Function IsPathValid(ByVal strText As String) As Boolean
        Dim strNew As String, bolResult As Boolean

        ' Lowercasing makes the suffix comparisons below ignore the case of the path text.
        strNew = LCase(strText)
        bolResult = False
        Try
            ' Names whose first two characters match entry 16850 are rejected before any ending is
            ' checked.
            If Left(Path.GetFileName(strNew), 2) = ResourceStrings.StringTable.GetString(16850) Then
                Return False
            End If

            ' On the WPS host a three-character ending matching entry 41806 is also accepted. Both
            ' branches accept a four-character ending of 41816 or 56346, or 41816 followed by
            ' exactly one more character.
            If ExcelExport.AddinGlobals.IsWpsHost Then
                If Right(strNew, 3) = ResourceStrings.StringTable.GetString(41806) Or Right(strNew, 4) = ResourceStrings.StringTable.GetString(41816) Or Right(strNew, 4) = ResourceStrings.StringTable.GetString(56346) Or Left(Right(strNew, 5), 4) = ResourceStrings.StringTable.GetString(41816) Then
                    bolResult = True
                End If
            Else
                If Right(strNew, 4) = ResourceStrings.StringTable.GetString(41816) Or Right(strNew, 4) = ResourceStrings.StringTable.GetString(56346) Or Left(Right(strNew, 5), 4) = ResourceStrings.StringTable.GetString(41816) Then
                    bolResult = True
                End If
            End If
        Catch ex As Exception
        End Try

        ' Any exception inside the Try leaves the result False.
        Return bolResult
    End Function

    Public Function GetRangeByAddress(ByVal oSht As Worksheet, ByVal strTitle As String) As Range
        Dim rngBorder As Range = Nothing, strNow As String

        Try
            If Trim(strTitle) = "" Then
                Return Nothing
            End If

            ' Appending the delimiter ensures every segment, the last included, ends with one, so
            ' InStr finds it on each pass. For example, "A1:B2" d "D4" first gives A1:B2, leaves
            ' "D4" d, then unions D4 and leaves an empty string.
            strNow = strTitle & ResourceStrings.StringTable.GetString(12048)
            rngBorder = oSht.Range(Left(strNow, InStr(strNow, ResourceStrings.StringTable.GetString(12048)) - 1))
            strNow = Right(strNow, Len(strNow) - InStr(strNow, ResourceStrings.StringTable.GetString(12048)))

            Do While Len(strNow) > 0
                '将该区域纳入集合中
                rngBorder = ExcelExport.AddinGlobals.ExcelApp.Union(rngBorder, oSht.Range(Left(strNow, InStr(strNow, ResourceStrings.StringTable.GetString(12048)) - 1)))
                ' Drops everything up to and including the first delimiter.
                strNow = Right(strNow, Len(strNow) - InStr(strNow, ResourceStrings.StringTable.GetString(12048)))
            Loop

            Return rngBorder
        Catch ex As Exception
            ' An address Excel cannot resolve yields Nothing after the error text is shown.
            GetRangeByAddress = Nothing
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Function

    Public Function GetAreasAddress(ByVal rng As Range) As String
        Dim i As Integer, intCount As Integer

        GetAreasAddress = ""
        If rng Is Nothing Then
            Exit Function
        End If

        Try
            Dim strResult As String = ""
            intCount = rng.Areas.Count
            For i = 1 To intCount
                ' Each area is written in A1 form without $ signs and followed by the delimiter.
                strResult = strResult & rng.Areas(i).Address(False, False, XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(12048)
            Next i

            ' Removes the trailing delimiter by dropping the last character.
            GetAreasAddress = Left(strResult, Len(strResult) - 1)
        Catch ex As Exception
            GetAreasAddress = ""
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' 弹出文件夹选择窗口，并返回选中的文件夹内所有文件的完整路径
    ''' </summary>
    ''' <returns>选中的文件夹里面的所有文件的完整路径</returns>
    ''' <remarks></remarks>
    Public Function PickFiles(ByVal bolIncludeInnerFolder As Boolean, ByVal bolShowFolderOnly As Boolean, Optional ByVal strBoxTitle As String = "", Optional ByVal strFolderTitle As String = "请选择文件夹：", Optional ByVal strFileTitle As String = "请选择一个或多个文档") As List(Of String)
        Dim kCol As New List(Of String)
        Try
            ' Cleared first so a value left by an earlier dialog is not taken as this call's
            ' result.
            ExcelExport.AddinGlobals.SelectionCache = Nothing

            ShowPickDialog(bolIncludeInnerFolder, bolShowFolderOnly, False, strBoxTitle, strFolderTitle, strFileTitle)

            ' Three outcomes: a cache whose type name matches entry 39952 and equals False returns
            ' Nothing; a Nothing cache, or one whose member named by entry 39970 reads 0, returns
            ' an empty list; otherwise its strings are copied.
            If TypeName(ExcelExport.AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) AndAlso ExcelExport.AddinGlobals.SelectionCache = False Then
                kCol = Nothing
            ElseIf ExcelExport.AddinGlobals.SelectionCache Is Nothing OrElse CallByName(ExcelExport.AddinGlobals.SelectionCache, ResourceStrings.StringTable.GetString(39970), CallType.Get) = 0 Then
                kCol = New List(Of String)()
            Else
                kCol.AddRange(CType(ExcelExport.AddinGlobals.SelectionCache, IEnumerable(Of String)))
            End If
            ' Cleared again so the shared cache does not carry this result into later calls.
            ExcelExport.AddinGlobals.SelectionCache = Nothing
        Catch ex As Exception
            ' After a failure the Excel state is restored and kCol is returned as it stood.
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try

        Return kCol
    End Function


#End Region

End Module
End Namespace
