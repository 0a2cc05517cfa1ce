' Shared state and helper routines for an Excel add-in. Module-level fields hold the Excel
' application, the active workbook, the task pane, setting records and flags that other code reads
' and writes. The helpers cover several jobs: reading and writing registry values; turning the
' selection or address strings into ranges and ranges back into addresses; finding the part of one
' range outside another; splitting paths and text on a separator; querying network state and WMI
' serials; and mapping a region-position code to a letter. ExcelApp must be assigned before the
' range and per-version registry helpers run. Several range and text helpers catch exceptions,
' show the message in a box and return an empty string or Nothing.
Imports Excel = Microsoft.Office.Interop.Excel


Module WorkbookUtilities

    ''' <summary>
    ''' Declared WithEvents so that TaskPane_VisibleChanged below is wired to this pane whenever the
    ''' field is assigned.
    ''' </summary>
    Public WithEvents TaskPane As Microsoft.Office.Tools.CustomTaskPane

#Region "变量"
    Public CurrentRecord As SettingRecord
    Public DefaultRecord As SettingRecord
    ''' <summary>
    ''' Plain value type; copies assigned from CurrentRecord or DefaultRecord are independent of the
    ''' original.
    ''' </summary>
    Public Structure SettingRecord
        Dim Label As String, Value As String, Note As String
    End Structure
    Public Structure NamedItem
        Dim Key As String, Text As String
    End Structure
    ''' <summary>
    ''' Array fields such as this one, SheetNames and ExtraNames stay Nothing until other code
    ''' assigns them, so readers must check before indexing.
    ''' </summary>
    Public NamedItems() As NamedItem
    Public ActiveWorkbook As Excel.Workbook
    Public ExcelApp As Excel.Application
    Public TaskPaneHost As EXCEL必备工具箱.MyTaskPane
    ''' <summary>
    ''' LastResult has no As clause, so it is typed Object. ConfigKeyPath is filled once, from the
    ''' string resource, when the module initialises.
    ''' </summary>
    Public StatusText As String, ClipboardText As String, ConfigKeyPath As String = StringResources.GetString(32536), LastResult
    Public BatchSize As Integer = 100
    Public IsEnabled As Boolean = False, IsBusy As Boolean = False, SavedPath As String = ""
    Public IsRegistered As Boolean = False, IsActivated As Boolean = False, SheetNames() As String, ExtraNames() As String
    Public ToolboxOptions As ToolboxOptions
    Public IsPaneShown As Boolean = False
    Public UpdateChecker As UpdateChecker
    Public FileDialog As FileDialogHelper
    ''' <summary>
    ''' Public so other code can test a key's state; a negative Short means the key is currently
    ''' down.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" (ByVal virtualKey As Integer) As Short
    Private Declare Function InternetGetConnectedStateEx Lib "wininet.dll" Alias "InternetGetConnectedStateExA" (ByRef flags As Integer, ByVal connectionName As String, ByVal nameLength As Integer, ByVal reserved As Integer) As Integer
#End Region

#Region "任务窗格显示状态同步到功能区按钮"
    ''' <summary>
    ''' Runs on every visibility change, including when the user closes the pane with its own close
    ''' button, so the ribbon toggle never shows a stale state.
    ''' </summary>
    Private Sub TaskPane_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TaskPane.VisibleChanged
        HostContext.Ribbons.ExcelToolsRibbon.DH.Checked = TaskPane.Visible
    End Sub
#End Region

#Region "注册表设置"
    ''' <summary>
    ''' 读取注册表设置
    ''' </summary>
    ''' <param name="valueName">设置名称</param>
    Public Function ReadRegistryValue(ByVal valueName As String) As String
        ' The third argument makes an absent value come back as the empty string, which callers
        ' such as LoadSavedPath test with <> "".
        Dim result As String = CStr(My.Computer.Registry.GetValue(StringResources.GetString(32720), valueName, ""))
        Return result
    End Function

    ''' <summary>
    ''' 写入注册表设置
    ''' </summary>
    ''' <param name="valueName">设置名称</param>
    ''' <param name="value">设置值</param>
    Public Sub WriteRegistryValue(ByVal valueName As String, ByVal value As String)
        My.Computer.Registry.SetValue(StringResources.GetString(32720), valueName, value)
    End Sub

    ''' <summary>
    ''' 按Excel版本写入注册表设置
    ''' </summary>
    ''' <param name="valueName">设置名称</param>
    ''' <param name="value">设置值</param>
    Public Sub SaveVersionSetting(ByVal valueName As String, ByVal value As Integer)
        ' The key path is built around ExcelApp.Version, so each installed Excel version keeps its
        ' own copy of the setting. The Integer argument is stored as a DWORD value.
        My.Computer.Registry.SetValue(StringResources.GetString(35448) & ExcelApp.Version & StringResources.GetString(35258), valueName, value)
    End Sub

    ''' <summary>
    ''' 读取保存的路径
    ''' </summary>
    Public Sub LoadSavedPath()
        ' The stored path is read and then cleared straight away, so it is used only once.
        ' SavePathSetting writes it back later if SavedPath is still set.
        SavedPath = ReadRegistryValue(StringResources.GetString(20776))
        If SavedPath <> "" Then WriteRegistryValue(StringResources.GetString(20776), "")
    End Sub

    ''' <summary>
    ''' 保存路径
    ''' </summary>
    Public Sub SavePathSetting()
        ' An empty SavedPath writes nothing, so a value already cleared by LoadSavedPath stays
        ' empty.
        If SavedPath <> "" Then
            WriteRegistryValue(StringResources.GetString(20776), SavedPath)
        End If
    End Sub
#End Region

#Region "获取单元格批注"
    ''' <summary>
    ''' 获取单元格批注文本
    ''' </summary>
    ''' <param name="rng">目标单元格</param>
    Public Function GetCellComment(ByRef rng As Excel.Range) As String
        Dim text As String
        ' A cell without a comment has Comment = Nothing, so reading Text throws. The catch turns
        ' that case, and any other failure, into "".
        Try
            text = rng.Comment.Text()
        Catch ex As Exception
            text = ""
        End Try
        Return text
    End Function
#End Region

#Region "获取选定区域"
    ''' <summary>
    ''' 获取选定区域，整行或整列选定时限制在已用区域内
    ''' </summary>
    ''' <param name="sht">目标表</param>
    Public Function GetTargetRange(Optional ByVal sht As Excel.Worksheet = Nothing) As Excel.Range
        Dim r1 As Integer, r2 As Integer, c1 As Integer, c2 As Integer
        Dim rngIn As Excel.Range = Nothing, i As Integer
        Dim rng2 As Excel.Range, rngAddr As Excel.Range

        Try
            With ExcelApp
                ' Any selection whose type name differs from the resource string, such as a shape
                ' or chart, makes the function return Nothing at once.
                If TypeName(.Selection) <> StringResources.GetString(17456) Then Return Nothing
                rngAddr = .Selection
                If sht Is Nothing Then sht = .ActiveSheet
                ' Zero in r1, r2, c1 and c2 marks an unset bound; rows and columns start at 1, so
                ' zero can never be a real bound. The four values are reset for each area.
                For i = 1 To rngAddr.Areas.Count
                    r1 = 0
                    r2 = 0
                    c1 = 0
                    c2 = 0
                    rng2 = rngAddr.Areas(i)
                    ' An area as tall as the whole sheet (a full-column selection) is cut down to
                    ' the rows of UsedRange. The property read by name gives the start row,
                    ' because the row count is then added to it.
                    If rng2.Rows.Count = sht.Rows.Count Then
                        r1 = CInt(CallByName(sht.UsedRange.Cells(1), StringResources.GetString(26868), CallType.Get))
                        r2 = r1 + sht.UsedRange.Rows.Count - 1
                    End If
                    If rng2.Columns.Count = sht.Columns.Count Then
                        c1 = CInt(CallByName(sht.UsedRange.Cells(1), StringResources.GetString(17696), CallType.Get))
                        c2 = c1 + sht.UsedRange.Columns.Count - 1
                    End If
                    ' Bounds not set by the UsedRange clipping come from the area's own first cell
                    ' and size. Example: with UsedRange B2:E10 and column C fully selected, r1 =
                    ' 2, r2 = 2 + 9 − 1 = 10, c1 = c2 = 3, which gives C2:C10.
                    If r1 = 0 Then r1 = CInt(CallByName(rng2.Cells(1), StringResources.GetString(26868), CallType.Get))
                    If c1 = 0 Then c1 = CInt(CallByName(rng2.Cells(1), StringResources.GetString(17696), CallType.Get))
                    If r2 = 0 Then r2 = r1 + rng2.Rows.Count - 1
                    If c2 = 0 Then c2 = c1 + rng2.Columns.Count - 1

                    ' The first area starts the result; each later clipped area is merged in with
                    ' Union, so a multi-area selection stays multi-area.
                    If rngIn Is Nothing Then
                        rngIn = .Range(.Cells(r1, c1), .Cells(r2, c2))
                    Else
                        rngIn = .Union(rngIn, .Range(.Cells(r1, c1), .Cells(r2, c2)))
                    End If
                Next
            End With
            Return rngIn
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, StringResources.GetString(17154))
            Return Nothing
        End Try
    End Function
#End Region

#Region "合并上级目录与相对路径"
    ''' <summary>
    ''' 将路径e的上级目录与路径m合并
    ''' </summary>
    ''' <param name="e">基准路径</param>
    ''' <param name="m">相对路径</param>
    Public Function BuildRelativePath(ByVal e As String, ByVal m As String) As String
        Dim k As Integer
        Try
            Dim str As String
            Dim ss As String = ""
            str = m
            ' Only one leading separator is stripped from m, so a doubled separator leaves one in
            ' place.
            If Left(str, 1) = StringResources.GetString(32714) Then
                str = Right(str, Len(str) - 1)
            End If

            ' Scans e from its end for the last separator and keeps the text before it. If no
            ' separator is found, or the only one is the first character, ss stays empty and the
            ' whole of e is used. Example: with S as the separator, e = "aSbSc" and m = "Sd" give
            ' "aSbSd".
            k = Len(e)
            Do While k >= 1
                If Mid(e, k, 1) = StringResources.GetString(32714) Then
                    ss = Left(e, k - 1)
                    Exit Do
                End If
                k = k - 1
            Loop
            If ss = "" Then ss = e
            Return ss + StringResources.GetString(32714) + str
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

#End Region

#Region "截取分隔符前后的文本"
    ''' <summary>
    ''' 获取最后一个分隔符及其之前的文本
    ''' </summary>
    ''' <param name="text">目标文本</param>
    Public Function GetTextBeforeSeparator(ByVal text As String) As String
        Dim k As Integer
        Dim result As String = ""
        Try
            ' Empty text, or text without the separator, returns "" at once, so the result is
            ' either empty or ends with the separator. Example: "aSbSc" gives "aSbS".
            If Len(text) = 0 Or InStr(text, StringResources.GetString(22150)) = 0 Then Return result
            k = Len(text)
            Do While k >= 1
                If Mid(text, k, 1) = StringResources.GetString(22150) Then
                    result = Left(text, k)
                    Exit Do
                End If
                k = k - 1
            Loop
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 获取最后一个分隔符之后的文本
    ''' </summary>
    ''' <param name="text">目标文本</param>
    Public Function GetTextAfterLastSeparator(ByVal text As String) As String
        Dim result As String = ""
        Dim position As Integer
        If text <> "" Then
            ' InStrRev finds the last separator. Text without one comes back unchanged, and ""
            ' stays "". Example: "aSbSc" gives "c".
            position = InStrRev(text, StringResources.GetString(22150))
            If position <> 0 Then
                result = Right(text, Len(text) - position)
            Else
                result = text
            End If
        End If
        Return result
    End Function
#End Region

#Region "获取联合单元格的地址"
    ''' <summary>
    ''' 获取联合单元格的地址
    ''' </summary>
    ''' <param name="rng">目标联合区域</param>
    Public Function GetAreaAddresses(ByVal rng As Excel.Range) As String
        If rng Is Nothing Then Return ""
        Dim s As String, i As Integer
        Try
            s = ""
            For i = 1 To rng.Areas.Count
                ' Each area's relative address is followed by the separator. Left then drops only
                ' the final character, which works only because the separator is one character.
                s = s & rng.Areas(i).Address(False, False) & StringResources.GetString(18468)
            Next
            Return Left(s, Len(s) - 1)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function
#End Region

#Region "根据地址获取单元格"
    ''' <summary>
    ''' 根据地址获取单元格
    ''' </summary>
    ''' <param name="sht">目标表</param>
    ''' <param name="addr">目标地址</param>
    Public Function GetRangeByName(ByVal sht As Excel.Worksheet, ByVal addr As String) As Excel.Range
        Dim rng As Excel.Range, s As String

        Try
            ' Blank or whitespace-only input leaves the function with its default return of
            ' Nothing.
            If Trim(addr) = "" Then Exit Function

            ' A separator is appended so every piece, including the last, ends in one. Each pass
            ' takes the text before the first separator as an address on sht and then cuts that
            ' piece and its separator off the front. An empty piece from two separators in a row
            ' makes sht.Range throw; the catch then shows a message and returns Nothing.
            s = addr & StringResources.GetString(18468)
            Do While s <> ""
                If rng Is Nothing Then
                    rng = sht.Range(Left(s, InStr(s, StringResources.GetString(18468)) - 1))
                Else
                    rng = ExcelApp.Union(rng, sht.Range(Left(s, InStr(s, StringResources.GetString(18468)) - 1)))
                End If
                s = Right(s, Len(s) - InStr(s, StringResources.GetString(18468)))
            Loop
            Return rng

        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function
#End Region

#Region "获取区域E中不属于区域M的部分"
    ''' <summary>
    ''' 获取区域E中不属于区域M的部分
    ''' </summary>
    ''' <param name="e">目标区域E</param>
    ''' <param name="m">目标区域M</param>
    Public Function MergeColumnRanges(ByVal e As Excel.Range, ByVal m As Excel.Range) As Excel.Range
        Dim rng As Excel.Range, rngAll As Excel.Range, result As Excel.Range
        Dim rngAbove As Excel.Range, rngBelow As Excel.Range, rngLeft As Excel.Range, rngRight As Excel.Range
        Dim i As Integer, r As Integer, c As Integer, rEnd As Integer, cEnd As Integer, rmax As Integer, cmax As Integer
        Dim shtTmp As Excel.Worksheet

        result = Nothing
        ' A missing m means nothing is taken away, so e comes back whole. Ranges whose parents
        ' differ in the property read by name, or that have the same address, give Nothing.
        If m Is Nothing Then Return e
        If CallByName(e.Parent, StringResources.GetString(24352), CallType.Get) <> CallByName(m.Parent, StringResources.GetString(24352), CallType.Get) Then Return result
        If e.Address = m.Address Then Return result

        shtTmp = m.Parent
        rngAll = Nothing
        With ExcelApp
            If m Is Nothing Then
                If e Is Nothing Then
                    result = Nothing
                Else
                    result = e
                End If
                Return result
            End If
            rmax = shtTmp.Cells.Rows.Count
            cmax = shtTmp.Cells.Columns.Count
            ' For each area of m, the rows above it, the rows below it, the columns to its left
            ' and the columns to its right are merged into one range. That range covers every cell
            ' of the sheet outside the area.
            For i = 1 To m.Areas.Count
                rEnd = CInt(m.Areas(i).Rows.Count + CallByName(m.Areas(i).Cells(1), StringResources.GetString(26868), CallType.Get) - 1)    ''结尾行
                cEnd = CInt(m.Areas(i).Columns.Count + CallByName(m.Areas(i).Cells(1), StringResources.GetString(17696), CallType.Get) - 1)    ''结尾列
                rng = Nothing
                rngAbove = Nothing
                rngBelow = Nothing
                rngLeft = Nothing
                rngRight = Nothing

                r = CInt(CallByName(m.Areas(i).Cells(1), StringResources.GetString(26868), CallType.Get))
                ' Any band that would be empty because the area touches a sheet edge stays Nothing
                ' and is left out of the union.
                If r > 1 Then    ''不是第一行时的处理
                    rngAbove = shtTmp.Rows(StringResources.GetString(36968) & CStr(r - 1))
                End If
                r = rEnd
                If r < rmax Then
                    rngBelow = shtTmp.Rows(CStr(r + 1) & StringResources.GetString(18882) & CStr(rmax))
                End If

                c = CInt(CallByName(m.Areas(i).Cells(1), StringResources.GetString(17696), CallType.Get))
                If c > 1 Then    ''不是第一列时的处理
                    rngLeft = shtTmp.Range(shtTmp.Cells(1, 1), shtTmp.Cells(1, c - 1)).EntireColumn
                End If
                c = cEnd
                If c < cmax Then
                    rngRight = shtTmp.Range(shtTmp.Cells(1, c + 1), shtTmp.Cells(1, cmax)).EntireColumn
                End If

                If rngAbove IsNot Nothing Then rng = rngAbove
                If rngBelow IsNot Nothing Then
                    If rng Is Nothing Then
                        rng = rngBelow
                    Else
                        rng = .Union(rng, rngBelow)
                    End If
                End If
                If rngLeft IsNot Nothing Then
                    If rng Is Nothing Then
                        rng = rngLeft
                    Else
                        rng = .Union(rng, rngLeft)
                    End If
                End If
                If rngRight IsNot Nothing Then
                    If rng Is Nothing Then
                        rng = rngRight
                    Else
                        rng = .Union(rng, rngRight)
                    End If
                End If

                ' Intersecting the outside-ranges of all the areas leaves the cells outside every
                ' area of m. If that intersection is ever empty, the function returns Nothing at
                ' once.
                If rng IsNot Nothing Then
                    If rngAll Is Nothing Then
                        rngAll = rng
                    Else
                        rngAll = .Intersect(rngAll, rng)
                        If rngAll Is Nothing Then Return result
                    End If
                End If
            Next
            ' The outside-range is clipped to e. Example: with e = A1:D4 and m = B2:C3, the result
            ' is A1:D4 without B2:C3.
            If rngAll IsNot Nothing AndAlso e IsNot Nothing Then
                result = .Intersect(e, rngAll)
            End If
        End With

        Return result

    End Function
#End Region

#Region "检查网络连接"
    ''' <summary>
    ''' 检查计算机是否已连接网络
    ''' </summary>
    Public Function IsInternetConnected(Optional ByVal target As String = "", Optional ByVal reserved As String = "") As Boolean
        Dim flags As Integer
        Dim connectionName As String
        flags = 0
        ' A 512-character buffer is handed to the API with the same length, so the connection name
        ' it writes has room. Only the non-zero or zero return value is used.
        connectionName = Space(512)
        Return InternetGetConnectedStateEx(flags, connectionName, 512, 0) <> 0
    End Function
#End Region

#Region "获取计算机序列号"
    ''' <summary>
    ''' 通过WMI获取计算机硬件序列号
    ''' </summary>
    Public Function ReadHardwareSerial() As String
        Dim searcher As System.Management.ManagementObjectSearcher
        Dim queryCollection As System.Management.ManagementObjectCollection
        Dim m As System.Management.ManagementObject
        Dim returnStr As String
        Dim secStr As String
        Try
            ' Each object returned by the query adds the resource prefix plus its trimmed property
            ' value. Occurrences of another resource string are then removed from the joined text.
            ' A null property makes ToString throw, and like any other failure this returns "".
            searcher = New System.Management.ManagementObjectSearcher(StringResources.GetString(35844))
            returnStr = ""
            queryCollection = searcher.Get()
            For Each m In queryCollection

                returnStr += StringResources.GetString(17548) + m(StringResources.GetString(35984)).ToString().Trim()
            Next m

            secStr = Replace(Trim(returnStr), StringResources.GetString(18882), "")
            Return secStr
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Private Function ReadAlternateSerial() As String
        Dim searcher As System.Management.ManagementObjectSearcher
        Dim queryCollection As System.Management.ManagementObjectCollection
        Dim m As System.Management.ManagementObject
        Dim returnStr As String
        Try
            searcher = New System.Management.ManagementObjectSearcher(StringResources.GetString(36008))
            returnStr = ""
            queryCollection = searcher.[Get]()
            ' Each pass overwrites returnStr, so only the last object's value is returned, and ""
            ' when the query returns no objects.
            For Each m In queryCollection
                returnStr = m(StringResources.GetString(36070)).ToString().Trim()
            Next
            Return returnStr
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region "根据区位码获取拼音首字母"
    ''' <summary>
    ''' 根据汉字区位码获取拼音首字母
    ''' </summary>
    ''' <param name="code">区位码</param>
    Private Function GetPinyinInitial(ByVal code As Integer) As String
        Dim letter As String, table As String
        letter = ""
        ' The ranges are half-open and each lower bound equals the previous upper bound, so at
        ' most one of these tests matches. Codes below 1601, from 5590 to 5600, or above 8794 fall
        ' through and return "".
        If code >= 1601 And code < 1637 Then letter = StringResources.GetString(36994)
        If code >= 1637 And code < 1833 Then letter = StringResources.GetString(28188)
        If code >= 1833 And code < 2078 Then letter = StringResources.GetString(28176)
        If code >= 2078 And code < 2274 Then letter = StringResources.GetString(28182)
        If code >= 2274 And code < 2302 Then letter = StringResources.GetString(28164)
        If code >= 2302 And code < 2433 Then letter = StringResources.GetString(28260)
        If code >= 2433 And code < 2594 Then letter = StringResources.GetString(28266)
        If code >= 2594 And code < 2787 Then letter = StringResources.GetString(28170)
        If code >= 2787 And code < 3106 Then letter = StringResources.GetString(37000)
        If code >= 3106 And code < 3212 Then letter = StringResources.GetString(37006)
        If code >= 3212 And code < 3472 Then letter = StringResources.GetString(37012)
        If code >= 3472 And code < 3635 Then letter = StringResources.GetString(37018)
        If code >= 3635 And code < 3722 Then letter = StringResources.GetString(37024)
        If code >= 3722 And code < 3730 Then letter = StringResources.GetString(37030)
        If code >= 3730 And code < 3858 Then letter = StringResources.GetString(37036)
        If code >= 3858 And code < 4027 Then letter = StringResources.GetString(37042)
        If code >= 4027 And code < 4086 Then letter = StringResources.GetString(37048)
        If code >= 4086 And code < 4390 Then letter = StringResources.GetString(37054)
        If code >= 4390 And code < 4558 Then letter = StringResources.GetString(37060)
        If code >= 4558 And code < 4684 Then letter = StringResources.GetString(37066)
        If code >= 4684 And code < 4925 Then letter = StringResources.GetString(37072)
        If code >= 4925 And code < 5249 Then letter = StringResources.GetString(37078)
        If code >= 5249 And code <= 5589 Then letter = StringResources.GetString(37084)
        If code >= 5601 And code <= 8794 Then
            table = StringResources.GetString(37090)
            ' Codes in this range have four digits. The first two select a block of 94 counted
            ' from 56, and the last two give the position inside it, forming a 1-based index into
            ' the table string. Example: 5601 → (56 − 56) × 94 + 1 = 1; 5801 → 2 × 94 + 1 = 189.
            letter = Mid(table, CInt((CDbl(Left(CStr(code), 2)) - 56) * 94 + CDbl(Right(CStr(code), 2))), 1)
        End If
        Return letter
    End Function
#End Region

End Module
