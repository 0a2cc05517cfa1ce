' Helpers around the Excel interop session held by AppContext. TryOpenWorkbook builds a path from
' stored values and resource texts, opens that file read-only, polls IsExcelBusy and then runs a
' macro, setting the shared WorkbookOpened flag along the way. ShowMessageAndCloseForms shows a
' message box while topmost forms are temporarily lowered. The remaining members are thin adapters
' that cast late-bound Object arguments to interop types or forward to other helpers, plus two
' plain data structures.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Namespace App.RomanNumerals
    Friend Partial Module DigitChecker

        ''' <summary>
        ''' Returns True only when the context is ready and IsExcelBusy reports True after the open
        ''' step, in which case the macro named by resource 66440 is run. Any exception is
        ''' swallowed, so the function then returns its default False.
        ''' </summary>
        Public Function TryOpenWorkbook() As Boolean
            Dim filePath As String
            Dim startTime As DateTime
            Dim nowTime As DateTime
            Dim elapsed As TimeSpan
            Try
                If Global.AppContext.AppContext.IsReady Then
                    Dim folder As String = CStr(GetWorkbookByName(ResourceProvider.MessageTable.GetText(31352)))
                    ' The text of resource 400 is appended unless the folder already ends with it,
                    ' so the file name from resource 66394 is joined after exactly one copy.
                    If Right(folder, 1) <> CStr(GetString(400)) Then
                        folder = folder & CStr(GetString(400))
                    End If
                    filePath = folder & ResourceProvider.MessageTable.GetText(66394)

                    ' The file is opened only when IsExcelBusy is False and the file exists, and
                    ' WorkbookOpened is set as soon as Open returns.
                    If Not IsExcelBusy() Then
                        If File.Exists(filePath) Then
                            Global.AppContext.AppContext.ExcelApp.Workbooks.Open(filePath, ReadOnly:=True)
                            Global.AppContext.AppContext.WorkbookOpened = True
                            ' Spins without sleeping until IsExcelBusy turns True, measured by
                            ' wall clock. For example, if the check stays False, the loop exits
                            ' once elapsed reaches 10.0 seconds.
                            startTime = Now
                            Do Until IsExcelBusy()
                                nowTime = Now
                                elapsed = nowTime.Subtract(startTime)
                                If elapsed.TotalSeconds >= 10 Then Exit Do
                            Loop
                        End If
                    End If

                    ' This check is independent of the open branch, so the macro still runs and
                    ' True is returned when IsExcelBusy was already True and the open was skipped.
                    If IsExcelBusy() Then
                        Global.AppContext.AppContext.ExcelApp.Run(GetString(66440))
                        TryOpenWorkbook = True
                    End If
                End If
            Catch ex As Exception
            End Try
        End Function

        ''' <summary>
        ''' No form is closed here. Every open form with TopMost set is lowered so the message box
        ''' is not hidden behind it, and is remembered. The Finally block restores those forms even
        ''' if MsgBox throws.
        ''' </summary>
        Public Function ShowMessageAndCloseForms(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = Nothing) As MsgBoxResult
            Dim topForms As New List(Of Form)
            Try
                For Each openForm As Form In Application.OpenForms
                    If openForm.TopMost Then
                        openForm.TopMost = False
                        topForms.Add(openForm)
                    End If
                Next
                ShowMessageAndCloseForms = MsgBox(Prompt, Buttons, Title)
            Finally
                For Each topForm As Form In topForms
                    ' Errors are caught per form, so one failure does not stop the remaining forms
                    ' from being restored, and disposed forms are skipped.
                    Try
                        If Not topForm.IsDisposed Then
                            topForm.TopMost = True
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End Try
        End Function

        Friend Function GetString(id As Integer) As Object
            Return ResourceProvider.MessageTable.GetText(id)
        End Function

        Friend Function ListToArray(list As Object) As Object
            ' Throws InvalidCastException for anything other than a List(Of String). A Nothing
            ' argument fails at ToArray.
            Return DirectCast(list, List(Of String)).ToArray()
        End Function

        Friend Sub RefreshWorkbook()
            Global.AppContext.AppContext.Refresh()
        End Sub

        ''' <summary>
        ''' The adapters below use DirectCast, so passing an object of the wrong interop type raises
        ''' InvalidCastException rather than returning a default.
        ''' </summary>
        Friend Function GetRangeCount(range As Object) As Integer
            Return DirectCast(range, Excel.Range).Count
        End Function

        Friend Function GetSheetsCount(sheets As Object) As Integer
            Return DirectCast(sheets, Excel.Sheets).Count
        End Function

        Friend Function IsContentsProtected(sheet As Object) As Boolean
            Return DirectCast(sheet, Excel._Worksheet).ProtectContents
        End Function

        Friend Function GetAreasCount(areas As Object) As Integer
            Return DirectCast(areas, Excel.Areas).Count
        End Function

        Friend Sub SetBlackAndWhite(pageSetup As Object, value As Boolean)
            DirectCast(pageSetup, Excel.PageSetup).BlackAndWhite = value
        End Sub

        Friend Function GetWorkbookByName(name As Object) As Object
            Return Global.AppContext.AppContext.ReadValue(CStr(name))
        End Function

        Friend Function GetMissingValue() As Object
            Return Defaults.Values.MissingValue
        End Function

        Friend Function IsBlankString(text As Object) As Boolean
            Return IsBlank(CStr(text))
        End Function

        Friend Function GetSheetByName(name As Object) As Object
            Return Global.AppContext.AppContext.GetSheet(CStr(name))
        End Function

        Friend Function GetWorksheetIndex(sheet As Object) As Integer
            Return FindSheetIndex(DirectCast(sheet, Excel.Worksheet))
        End Function

        Friend Function GetRangeFromIndex(index As Integer) As Object
            ' Returns the text from GetMessageText, not an Excel range.
            Return GetMessageText(index)
        End Function

        Friend Function GetRangeByIndex(index As Integer) As Object
            ' Returns whatever ColumnNumberToLetters gives for index.
            Return ColumnNumberToLetters(index)
        End Function

        Friend Function IsFileOpen(name As Object) As Boolean
            Return IsKnownName(CStr(name))
        End Function

        Friend Function GetFilePath(name As Object) As Object
            Return ResolvePath(CStr(name))
        End Function

        Friend Function GetWorkbooksCount(workbooks As Object) As Integer
            Return DirectCast(workbooks, Excel.Workbooks).Count
        End Function

        Friend Function HasOpenWorkbook() As Boolean
            Return CheckOpenWorkbook()
        End Function

        Friend Function IsAutoFilterEnabled(sheet As Object) As Boolean
            Return DirectCast(sheet, Excel._Worksheet).AutoFilterMode
        End Function

        Friend Function GetDefinedRange(text As Object) As Object
            Return ExpandRanges(CStr(text))
        End Function

        Friend Function GetNameLength(text As Object) As Integer
            ' Returns LettersToColumnNumber of the text, not a length.
            Return LettersToColumnNumber(CStr(text))
        End Function

        Friend Function IsExcelBusy() As Boolean
            Return CheckExcelBusy()
        End Function

        ''' <summary>
        ''' A value type, so assigning a Slot copies its three fields.
        ''' </summary>
        Public Structure Slot
            Public Item As Object
            Public Payload As Object
            Public Length As Integer
        End Structure

        ''' <summary>
        ''' Holds four integer edges with no check that Left is at most Right or Top at most Bottom.
        ''' </summary>
        Public Structure AreaBounds
            Public Left As Integer
            Public Top As Integer
            Public Right As Integer
            Public Bottom As Integer
        End Structure

    End Module
End Namespace
