Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class RandomDataForm
        Inherits Form

        Private _isLoading As Boolean

        Private Sub RunExport(sender As Object, e As EventArgs)
            Dim femaleNames As String
            Dim isMale As Boolean
            Dim isFemale As Boolean
            Dim isUnique As Boolean
            Dim twoCharName As Boolean
            Dim useFullName As Boolean
            Dim noCompound As Boolean
            Dim padding As String
            Dim Longth As Long
            Dim NumList As List(Of String)
            Dim hq As Integer
            Dim randnum As Random
            Dim surname As String
            Dim middle As String
            Dim last As String
            Dim fullName As String
            Dim ix As Integer
            Dim i As Integer
            Dim charPool As String
            Dim names As String()
            Try
                Dim maleChars As String = DirectCast(LookupString(453624), String)
                Dim maleNames As String = DirectCast(LookupString(454560), String)
                Dim femaleChars As String = ResourceStrings.StringTable.GetString(462176)
                femaleNames = ResourceStrings.StringTable.GetString(463112)
                isMale = XM_male.Checked
                isFemale = XM_female.Checked
                isUnique = XM_BCF.Checked
                twoCharName = False
                useFullName = False
                noCompound = XM_noFX.Checked
                padding = ResourceStrings.StringTable.GetString(470314)

                If Not isMale AndAlso Not isFemale Then
                    MsgBox(LookupString(470320), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                If _excelRange2 Is Nothing Then
                    MsgBox(LookupString(470360), MsgBoxStyle.Critical, LookupString(380))
                    Exit Sub
                End If

                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                End If

                ' The workbook and sheet are activated first because Range.Select fails unless its
                ' sheet is active.
                Dim sheet As Excel.Worksheet = DirectCast(_excelRange2.Parent, Excel.Worksheet)
                DirectCast(sheet.Parent, Excel._Workbook).Activate()
                DirectCast(sheet, Excel._Worksheet).Activate()
                _excelRange2.Select()
                Application.DoEvents()

                Longth = Validation.ExcelHelper.CountCells(_excelRange2)
                ' Above 10,000 cells the user must confirm; answering No exits before anything is
                ' generated or written.
                If Longth > 10000 Then
                    If MsgBox(String.Format(DirectCast(LookupString(127412), String), Longth), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LookupString(380)) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                NumList = New List(Of String)
                charPool = ""
                hq = 0
                randnum = New Random
                surname = ""
                middle = ""
                last = ""
                fullName = ""
                ix = 0
                Do
                    ix += 1

                    ' A fixed surname takes precedence over the no-compound option.
                    If XM_XinCom.Enabled AndAlso Trim(XM_XinCom.Text) <> "" Then
                        surname = Trim(XM_XinCom.Text)
                    ElseIf noCompound Then
                        Do
                            ' _entries must hold at least one one-character surname, or this retry
                            ' loop never ends.
                            surname = _entries(randnum.Next(0, _entries.Count))
                        Loop While Len(surname) <> 1
                    Else
                        surname = _entries(randnum.Next(0, _entries.Count))
                    End If

                    If isMale AndAlso isFemale Then
                        ' Next(1, 3) yields 1 or 2, so each name picks either gender's pool with
                        ' even odds.
                        If randnum.Next(1, 3) = 1 Then
                            charPool = maleChars
                        Else
                            charPool = femaleChars
                        End If
                    Else
                        ' Exactly one gender is checked here, because the both-unchecked case
                        ' already returned.
                        If isMale Then
                            charPool = maleChars
                        End If
                        If isFemale Then
                            charPool = femaleChars
                        End If
                    End If

                    hq = Len(charPool)
                    ' Next(1, 13) yields 1 to 12, so 3 of 12 outcomes (25%) give a one-character
                    ' given name unless the checkbox below forces two.
                    If randnum.Next(1, 13) <= 3 Then
                        twoCharName = False
                    Else
                        twoCharName = True
                    End If
                    If XM_ChkZjm.Checked Then
                        twoCharName = True
                    End If

                    If twoCharName Then
                        ' Seeding middle with the surname makes the loop run at least once and
                        ' rejects a given character equal to a one-character surname.
                        middle = surname
                        Do While middle = surname
                            middle = Mid(charPool, randnum.Next(1, hq + 1), 1)
                        Loop
                    Else
                        middle = CStr(IIf(Len(surname) = 1, padding, ""))
                    End If

                    last = Mid(charPool, randnum.Next(1, hq + 1), 1)
                    fullName = surname & middle & last

                    If randnum.Next(1, 3) = 1 Then
                        useFullName = True
                    Else
                        useFullName = False
                    End If

                    ' A blank middle occurs only for a compound surname with a one-character given
                    ' name; those names keep the generated character and are never replaced.
                    If Trim(middle) <> "" AndAlso useFullName Then
                        If isMale AndAlso isFemale Then
                            If randnum.Next(1, 3) = 1 Then
                                charPool = maleNames
                            Else
                                charPool = femaleNames
                            End If
                        Else
                            If isMale Then
                                charPool = maleNames
                            End If
                            If isFemale Then
                                charPool = femaleNames
                            End If
                        End If
                        names = charPool.Split(","c)
                        ' Picks one entry from the comma-separated name list as the whole given
                        ' name; the generated middle character is dropped.
                        last = names(randnum.Next(1, names.Length + 1) - 1)
                        fullName = surname & last
                    End If

                    If isUnique Then
                        ' A duplicate is not added, so it does not count toward Longth and another
                        ' attempt follows.
                        If Not NumList.Contains(fullName) Then
                            NumList.Add(fullName)
                        End If
                    Else
                        NumList.Add(fullName)
                    End If
                Loop Until NumList.Count = Longth OrElse ix > 2000000

                i = 0
                If NumList.Count > 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                    SheetExport.ExcelSheetExporter.PrepareRange(_excelRange2, 0)
                    For Each cell As Excel.Range In _excelRange2
                        cell.Value = NumList(i)
                        i += 1
                        ' Stops once the names run out, leaving any remaining cells untouched.
                        If i >= NumList.Count Then
                            Exit For
                        End If
                    Next
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ProcessString(ResourceStrings.StringTable.GetString(470408))
                End If

                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
            Catch ex As Exception
                ExcelExport.AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, LookupString(380))
            End Try
        End Sub

        Private Sub LockWorkbook(sender As Object, e As EventArgs)
            ' Skipped while the form is loading so restored settings do not clear each other.
            If _isLoading Then
                Exit Sub
            End If
            ' A fixed surname and no-compound are mutually exclusive; checking one unchecks the
            ' other.
            XM_XinCom.Enabled = XM_ZDXing.Checked
            If XM_ZDXing.Checked Then
                XM_noFX.Checked = False
            End If
        End Sub

        Private Sub UnlockWorkbook(sender As Object, e As EventArgs)
            If _isLoading Then
                Exit Sub
            End If
            If XM_noFX.Checked Then
                XM_ZDXing.Checked = False
            End If
        End Sub
    End Class
End Namespace
