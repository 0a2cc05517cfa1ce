' Provides Excel add-in helpers for choosing input files and narrowing worksheet ranges.
' SelectFiles shows either a folder browser or a multi-select file dialog and remembers the last
' folder through the add-in settings under one resource key. It then filters the chosen paths
' against the "|"-separated extension list. GetUsedCellRange returns a sheet's used range, clipped
' to the corner given by GetLastRow and GetLastColumn when the range holds more than a million
' cells. GetSelectedRange intersects the current selection with the used range and falls back on
' that clipped range for large selections.
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.Excel

Namespace Validation
Partial Module ExcelHelper

    ''' <summary>
    ''' 选择文件夹或多个文件，返回符合文件类型的文件路径列表
    ''' </summary>
    ''' <param name="bz1IsFolder">是否选择文件夹（否则选择文件）</param>
    ''' <param name="bz2SubFolder">是否包含子文件夹内的文件</param>
    ''' <param name="sOtherFileExt">文件类型，以"|"分隔</param>
    ''' <param name="sKeyword">关键字，与之相同的路径不计入</param>
    ''' <param name="sFolderTitle">文件夹选择窗体标题</param>
    ''' <param name="sFileTitle">文件选择窗体标题</param>
    Function SelectFiles(bz1IsFolder As Boolean, bz2SubFolder As Boolean, sOtherFileExt As String, _
    Optional sKeyword As String = "", Optional sFolderTitle As String = "请选择文件夹：", Optional sFileTitle As String = "请选择一个或多个文档") As List(Of String)
        Dim lstFiles As New List(Of String)
        Dim iFileArr() As String = Nothing
        Dim arr() As String, sESS As String
        Dim sTmpS1 As String, bz1IsOtherFileExt As Boolean
        Dim sFFFD As FolderBrowserDialog, sOFFD As OpenFileDialog
        Dim sTmpFF1 As String, sTmpF2 As String

        Try
            ' The split list is used twice: here to build the dialog filter pattern, and later to
            ' test each file's extension.
            arr = sOtherFileExt.Split("|"c)
            sESS = ""
            For Each sTmpS1 In arr
                sESS = sESS & ResourceStrings.StringTable.GetString(56468) & sTmpS1 & ResourceStrings.StringTable.GetString(38018)
            Next
            ' Removes the final character, which was appended after the last extension by the loop
            ' above.
            sESS = Left(sESS, Len(sESS) - 1)

            If bz1IsFolder = True Then
                '选择文件夹
                sFFFD = New FolderBrowserDialog
                sTmpFF1 = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
                If My.Computer.FileSystem.DirectoryExists(sTmpFF1) Then sFFFD.SelectedPath = sTmpFF1
                sFFFD.Description = sFolderTitle
                If sFFFD.ShowDialog = DialogResult.OK Then
                    sTmpFF1 = sFFFD.SelectedPath
                    ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), sTmpFF1)
                Else
                    ' A cancelled dialog returns Nothing rather than an empty list, so callers can
                    ' tell cancellation apart from finding no matching files.
                    Return Nothing
                End If

                '查找文件夹下所包含的文件
                iFileArr = GetFilesMatching(sTmpFF1, CType(IIf(bz2SubFolder = False, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), FileIO.SearchOption), New String() {ResourceStrings.StringTable.GetString(16792)}).ToArray
            Else
                '选择文件
                sOFFD = New OpenFileDialog
                sTmpFF1 = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
                If My.Computer.FileSystem.DirectoryExists(sTmpFF1) Then sOFFD.InitialDirectory = sTmpFF1
                sOFFD.Filter = ResourceStrings.StringTable.GetString(56476) & sESS & ResourceStrings.StringTable.GetString(56490) & sESS
                sOFFD.Title = sFileTitle
                sOFFD.Multiselect = True
                If sOFFD.ShowDialog = DialogResult.OK Then
                    ' Only the parent folder of the first selected file is stored, with a trailing
                    ' separator trimmed, so the next dialog opens in that folder.
                    sTmpF2 = ExcelExport.AddinGlobals.GetParentPath(sOFFD.FileName)
                    If sTmpF2.EndsWith(ResourceStrings.StringTable.GetString(400)) Then
                        sTmpF2 = Left(sTmpF2, Len(sTmpF2) - 1)
                    End If
                    ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), sTmpF2)
                    iFileArr = sOFFD.FileNames
                Else
                    Return Nothing
                End If
            End If

            ' If no array was produced, an empty list is returned instead of Nothing.
            If iFileArr Is Nothing Then
                Return lstFiles
            End If

            bz1IsOtherFileExt = False

            '遍历所有的文件
            For Each iFile1 As String In iFileArr
                ' Files whose names begin with this resource prefix are skipped before any
                ' extension test.
                If Not Path.GetFileName(iFile1).StartsWith(ResourceStrings.StringTable.GetString(16850)) Then
                    '符合后缀名的
                    For Each sTmpS1 In arr
                        ' The flag is reset for each entry, so a match on one entry does not carry
                        ' over to the next. Contains below keeps a path from being added twice
                        ' when it matches several entries.
                        bz1IsOtherFileExt = False
                        ' An entry equal to this resource string accepts every file regardless of
                        ' extension.
                        If sTmpS1 = ResourceStrings.StringTable.GetString(5794) Then
                            bz1IsOtherFileExt = True
                        ElseIf Path.GetExtension(iFile1).ToLower = ResourceStrings.StringTable.GetString(16858) & sTmpS1.ToLower Then
                            bz1IsOtherFileExt = True
                        End If
                        ' The sKeyword comparison is exact and case-sensitive, so only a path
                        ' written identically is excluded.
                        If bz1IsOtherFileExt AndAlso iFile1 <> sKeyword AndAlso Not lstFiles.Contains(iFile1) Then
                            lstFiles.Add(iFile1)
                        End If
                    Next
                End If
            Next

            lstFiles = lstFiles.ToArray.ToList
        Catch ex As Exception
            ' After an error, the list filled so far is still returned.
            ExcelExport.AddinGlobals.ReportError()
        End Try

        Return lstFiles
    End Function

    '获取工作表的使用区域，单元格数超过1000000时截取到末行末列
    Function GetUsedCellRange(ByRef SheetObj As Worksheet, Optional bz1LimitLarge As Boolean = True) As Range
        Dim rgUsed As Range = Nothing
        Dim bz1IsLarge As Boolean
        Dim rgEnd As Range

        Try
            If SheetObj Is Nothing Then
                Return Nothing
            End If

            rgUsed = SheetObj.UsedRange
            bz1IsLarge = False
            ' The limit is strict: a used range of exactly 1,000,000 cells is returned unclipped.
            If bz1LimitLarge AndAlso CountCells(rgUsed) > 1000000 Then
                bz1IsLarge = True
            End If

            If bz1IsLarge Then
                ' The range runs from the first used cell to this corner, and intersecting it with
                ' the used range drops rows and columns beyond those the helpers report.
                rgEnd = CType(SheetObj.Cells(GetLastRow(SheetObj, 0), GetLastColumn(SheetObj)), Range)
                rgUsed = ExcelExport.AddinGlobals.ExcelApp.Intersect(rgUsed, SheetObj.Range(SheetObj.UsedRange.Cells(1), rgEnd))
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try

        Return rgUsed
    End Function

    '获取选中区域与使用区域的交集，单元格数过多时按截取后的使用区域计算
    Function GetSelectedRange(Optional bz1LimitLarge As Boolean = True) As Range
        Dim rgResult As Range = Nothing
        Dim rgSel As Range
        Dim ws As Worksheet

        Try
            Dim xlApp As Microsoft.Office.Interop.Excel.Application = ExcelExport.AddinGlobals.ExcelApp
            ' Work proceeds only when the selection's type name equals the stored value. Otherwise
            ' the function returns Nothing.
            If TypeName(xlApp.Selection) = CStr(GetStringValue(8906)) Then
                rgSel = CType(xlApp.Selection, Range)
                ws = CType(rgSel.Parent, Worksheet)
                ' Intersect gives Nothing when the selection lies wholly outside the used range.
                rgSel = ExcelExport.AddinGlobals.ExcelApp.Intersect(rgSel, ws.UsedRange)
                If rgSel IsNot Nothing Then
                    ' Example: selecting columns A:B on a sheet used through row 600000 leaves
                    ' 1,200,000 cells, so the result is narrowed further by the clipped used
                    ' range.
                    If bz1LimitLarge AndAlso CountCells(rgSel) >= 1000000 Then
                        rgResult = ExcelExport.AddinGlobals.ExcelApp.Intersect(rgSel, GetUsedCellRange(ws, True))
                    Else
                        rgResult = rgSel
                    End If
                End If
            End If
            ' Drops the local reference to the Excel application object.
            xlApp = Nothing
        Catch ex As Exception
            ReportError()
        End Try

        Return rgResult
    End Function

End Module
End Namespace
