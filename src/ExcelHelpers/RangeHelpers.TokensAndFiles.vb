' Sizes a DataGridView's headers and rows to the form's screen DPI, checks whether a
' letters-then-digits cell address falls inside given row and column limits, deletes an existing
' file only after the user confirms, and lowercases regex matches in text that holds a trigger
' substring. The functions share no state and none depends on another being called first. Each
' reports its outcome through its return value and catches its own exceptions rather than passing
' them to the caller.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace ExcelHelpers
Partial Module RangeHelpers
    ''' <summary>
    ''' Returns True only when every size was applied; any exception goes to ReportError and leaves
    ''' False.
    ''' </summary>
    Public Function ScaleGridColumns(ByRef form As Form, ByRef dataGridView As DataGridView, Optional ByVal showRowHeaders As Boolean = True) As Boolean
        ScaleGridColumns = False
        Try
            Dim scaleFactor As Double
            ' The Graphics object for the form's window is disposed before the grid is changed;
            ' dividing its DPI by 96 gives 1.25 at 120 DPI and 1.5 at 144 DPI.
            Using formGraphics As Graphics = Graphics.FromHwnd(form.Handle)
                scaleFactor = formGraphics.DpiX / 96.0F
            End Using
            With dataGridView
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' CInt rounds to the nearest integer, so at a scale of 1.25 the heights become 25
                ' and the row-header width becomes 23 × 1.25 = 28.75, which rounds to 29.
                .ColumnHeadersHeight = CInt(20 * scaleFactor)
                .RowTemplate.Height = CInt(20 * scaleFactor)
                .RowHeadersWidth = CInt(23 * scaleFactor)
                .RowHeadersVisible = showRowHeaders
                .AllowUserToAddRows = False
            End With
            ScaleGridColumns = True
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the address passes every shape check and its column and row both lie
    ''' between 1 and the given limits; any failed check or swallowed exception leaves False.
    ''' </summary>
    Public Function ExtractToken(ByVal address As String, ByVal maxRow As Integer, ByVal maxColumn As Integer) As Boolean
        ExtractToken = False
        ' Every character of the address must appear in this resource string.
        Dim allowedChars As String = DirectCast(LookupString(64744), String)
        Try
            ' An address needs at least one column character and one row digit.
            If Len(address) < 2 Then
                Exit Function
            End If
            Dim currentChar As String = ""
            Dim previousChar As String = ""
            currentChar = Mid(address, 1, 1)
            ' ASCII 65–90 are A–Z, so the address must start with an uppercase letter or the
            ' resource marker.
            If Asc(currentChar) < 65 OrElse Asc(currentChar) > 90 Then
                If currentChar <> DirectCast(LookupString(50716), String) Then
                    Exit Function
                End If
            End If
            currentChar = Mid(address, Len(address), 1)
            ' ASCII 48–57 are 0–9, so the address must end in a row digit.
            If Asc(currentChar) < 48 OrElse Asc(currentChar) > 57 Then
                Exit Function
            End If
            Dim inRowPart As Boolean = False
            Dim rowStart As Integer = 0
            Dim length As Integer = Len(address)
            For position As Integer = 1 To length
                currentChar = Mid(address, position, 1)
                If Not allowedChars.Contains(currentChar) Then
                    Exit Function
                End If
                ' A leading marker is skipped so the previous-character check below never asks Mid
                ' for position 0, which Mid rejects.
                If position = 1 AndAlso Mid(address, 1, 1) = DirectCast(LookupString(50716), String) Then
                    Continue For
                End If
                If Asc(currentChar) >= 65 AndAlso Asc(currentChar) <= 90 Then
                    ' letters may not follow the row digits
                    If inRowPart Then
                        Exit Function
                    End If
                ElseIf currentChar = StringResources.ComponentInitializer.GetComponentString(50716) Then
                    If inRowPart Then
                        Exit Function
                    End If
                    ' A marker inside the address must directly follow a letter and come before
                    ' any row digit.
                    previousChar = Mid(address, position - 1, 1)
                    If Asc(previousChar) < 65 OrElse Asc(previousChar) > 90 Then
                        Exit Function
                    End If
                    ' If the character after the marker is in this resource set, row mode starts,
                    ' and any later letter or marker fails the address.
                    If StringResources.ComponentInitializer.GetComponentString(64822).Contains(Mid(address, position + 1, 1)) Then
                        inRowPart = True
                    End If
                ElseIf Asc(currentChar) < 48 OrElse Asc(currentChar) > 57 Then
                    Exit Function
                Else
                    ' rowStart keeps the position of the first digit; for "AB12" it is 3.
                    If rowStart = 0 Then
                        rowStart = position
                    End If
                    If Not inRowPart Then
                        inRowPart = True
                    End If
                End If
            Next
            If rowStart <= 0 Then
                ExtractToken = True
                Exit Function
            End If
            ' Everything before the first digit is the column part, with one trailing marker
            ' removed before conversion.
            currentChar = Mid(address, 1, rowStart - 1)
            If currentChar.EndsWith(StringResources.ComponentInitializer.GetComponentString(50716)) Then
                currentChar = Left(currentChar, Len(currentChar) - 1)
            End If
            Dim columnNumber As Integer = ColumnLettersToNumber(currentChar)
            If columnNumber <= 0 Then
                Exit Function
            End If
            If columnNumber > maxColumn Then
                Exit Function
            End If
            ' The remaining digits form the row, so "AB12" gives 4 − 3 + 1 = 2 characters, which
            ' is 12; a value too large for Integer throws and returns False.
            Dim rowNumber As Integer = CInt(Right(address, Len(address) - rowStart + 1))
            If rowNumber <= 0 Then
                Exit Function
            End If
            If rowNumber <= maxRow Then
                ExtractToken = True
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the file is absent or removed, and False when the user answers anything
    ''' but Yes or the delete fails.
    ''' </summary>
    Public Function DeleteFileWithConfirmation(ByVal filePath As String) As Boolean
        DeleteFileWithConfirmation = True
        Try
            If File.Exists(filePath) Then
                If MsgBox(DirectCast(LookupString(64844), String) & filePath & StringResources.ComponentInitializer.GetComponentString(64858), vbYesNo + vbQuestion, StringResources.ComponentInitializer.GetComponentString(362)) <> vbYes Then
                    DeleteFileWithConfirmation = False
                    Exit Function
                End If
                Try
                    File.Delete(filePath)
                Catch ex As Exception
                    ' A failed delete is reported to the user in a message box instead of
                    ' propagating.
                    MsgBox(StringResources.ComponentInitializer.GetComponentString(64876) & filePath & DirectCast(LookupString(64896), String), vbInformation, StringResources.ComponentInitializer.GetComponentString(362))
                    DeleteFileWithConfirmation = False
                End Try
            End If
        Catch ex As Exception
            ' Exceptions outside the delete itself go to ReleaseApplication and keep the True set
            ' at the start.
            ReleaseApplication()
        End Try
    End Function

    Public Function ReplacePattern(ByVal Text As String) As String
        Dim result As String = ""
        Try
            ' The check is a binary, case-sensitive comparison; text without the substring,
            ' including Nothing (for which InStr gives 0), is returned unchanged.
            If InStr(Text, StringResources.ComponentInitializer.GetComponentString(64946), CompareMethod.Binary) <= 0 Then
                ReplacePattern = Text
                Exit Function
            End If
            ' Each match is replaced by its lowercase form, and text outside the matches is kept
            ' as it is.
            result = Regex.Replace(Text, StringResources.ComponentInitializer.GetComponentString(64954), Function(m As Match) m.Value.ToLower)
        Catch ex As Exception
            ReleaseApplication()
        End Try
        ReplacePattern = result
    End Function
End Module
End Namespace
