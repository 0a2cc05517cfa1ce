' Turns a short string of up to three symbols into a whole number, reading each symbol through a
' resource-defined table. The input is first trimmed and stripped of four resource strings. Its
' length and the position of the symbol that maps to 10 then pick how the digits combine. Inputs
' that fit no pattern give 0.
Namespace ExcelTools
Partial Module ExcelHelpers

    ''' <summary>
    ''' With no As clause the function returns Object, which holds the Integer result; the parameter
    ''' is ByVal, so rewriting it here never changes the caller's string.
    ''' </summary>
    Function ComputeChecksum(ByVal 转换前 As String)
        Dim 转换后 As Integer, 临时变量 As Integer, 除一不算变量 As String
        转换前 = Trim(转换前)
        转换前 = Replace(转换前, CStr(GetStringResource(24114)), "")
        转换前 = Replace(转换前, CStr(GetStringResource(24120)), "")
        转换前 = Replace(转换前, CStr(GetStringResource(24126)), "")
        转换前 = Replace(转换前, CStr(GetStringResource(9064)), "")
        转换后 = 0
        临时变量 = 0
        除一不算变量 = ""
        ' A single symbol maps to 1 through 10; if it matches no table entry, Switch yields
        ' Nothing and CInt turns that into 0.
        If Len(转换前) = 1 Then
            转换后 = CInt(Switch(转换前 = CStr(GetStringResource(36090)), 1, 转换前 = CStr(GetStringResource(36096)), 2, 转换前 = CStr(GetStringResource(36102)), 3, 转换前 = CStr(GetStringResource(36108)), 4, 转换前 = CStr(GetStringResource(36114)), 5, 转换前 = CStr(GetStringResource(36120)), 6, 转换前 = CStr(GetStringResource(36126)), 7, 转换前 = CStr(GetStringResource(36132)), 8, 转换前 = CStr(GetStringResource(36138)), 9, 转换前 = CStr(GetStringResource(36144)), 10))
        End If
        ' With the ten-symbol first, the second symbol (1 to 9) is added to 10, e.g. a second
        ' symbol mapping to 3 gives 13, and an unknown one gives 10.
        If Len(转换前) = 2 Then
            If Mid(转换前, 1, 1) = CStr(GetStringResource(36144)) Then
                除一不算变量 = Mid(转换前, 2, 1)
                转换后 = CInt(Switch(除一不算变量 = CStr(GetStringResource(36090)), 1, 除一不算变量 = CStr(GetStringResource(36096)), 2, 除一不算变量 = CStr(GetStringResource(36102)), 3, 除一不算变量 = CStr(GetStringResource(36108)), 4, 除一不算变量 = CStr(GetStringResource(36114)), 5, 除一不算变量 = CStr(GetStringResource(36120)), 6, 除一不算变量 = CStr(GetStringResource(36126)), 7, 除一不算变量 = CStr(GetStringResource(36132)), 8, 除一不算变量 = CStr(GetStringResource(36138)), 9))
                转换后 = 转换后 + 10
            End If
        End If
        ' These length-2 blocks are separate Ifs, not ElseIf, so a later matching block overwrites
        ' the result of an earlier one.
        If Len(转换前) = 2 Then
            ' With the ten-symbol last, the first symbol is multiplied by 10, e.g. 4 gives 40.
            If Mid(转换前, 2, 1) = CStr(GetStringResource(36144)) Then
                除一不算变量 = Mid(转换前, 1, 1)
                转换后 = CInt(Switch(除一不算变量 = CStr(GetStringResource(36090)), 1, 除一不算变量 = CStr(GetStringResource(36096)), 2, 除一不算变量 = CStr(GetStringResource(36102)), 3, 除一不算变量 = CStr(GetStringResource(36108)), 4, 除一不算变量 = CStr(GetStringResource(36114)), 5, 除一不算变量 = CStr(GetStringResource(36120)), 6, 除一不算变量 = CStr(GetStringResource(36126)), 7, 除一不算变量 = CStr(GetStringResource(36132)), 8, 除一不算变量 = CStr(GetStringResource(36138)), 9))
                转换后 = 转换后 * 10
            End If
        End If
        If Len(转换前) = 2 Then
            ' Both symbols must appear in resource 36150 before they are read as tens and units,
            ' e.g. 2 and 7 give 27.
            If InStr(CStr(GetStringResource(36150)), Mid(转换前, 1, 1)) > 0 Then
                If InStr(CStr(GetStringResource(36150)), Mid(转换前, 2, 1)) > 0 Then
                    除一不算变量 = Mid(转换前, 1, 1)
                    转换后 = CInt(Switch(除一不算变量 = CStr(GetStringResource(36090)), 1, 除一不算变量 = CStr(GetStringResource(36096)), 2, 除一不算变量 = CStr(GetStringResource(36102)), 3, 除一不算变量 = CStr(GetStringResource(36108)), 4, 除一不算变量 = CStr(GetStringResource(36114)), 5, 除一不算变量 = CStr(GetStringResource(36120)), 6, 除一不算变量 = CStr(GetStringResource(36126)), 7, 除一不算变量 = CStr(GetStringResource(36132)), 8, 除一不算变量 = CStr(GetStringResource(36138)), 9))
                    转换后 = 转换后 * 10
                    除一不算变量 = Mid(转换前, 2, 1)
                    临时变量 = CInt(Switch(除一不算变量 = CStr(GetStringResource(36090)), 1, 除一不算变量 = CStr(GetStringResource(36096)), 2, 除一不算变量 = CStr(GetStringResource(36102)), 3, 除一不算变量 = CStr(GetStringResource(36108)), 4, 除一不算变量 = CStr(GetStringResource(36114)), 5, 除一不算变量 = CStr(GetStringResource(36120)), 6, 除一不算变量 = CStr(GetStringResource(36126)), 7, 除一不算变量 = CStr(GetStringResource(36132)), 8, 除一不算变量 = CStr(GetStringResource(36138)), 9))
                    转换后 = 转换后 + 临时变量
                End If
            End If
        End If
        If Len(转换前) = 3 Then
            ' InStr returns the first match only, so the ten-symbol must be the middle character;
            ' the outer symbols give tens and units, e.g. 2 and 5 give 25.
            If InStr(转换前, CStr(GetStringResource(36144))) = 2 Then
                除一不算变量 = Mid(转换前, 1, 1)
                转换后 = CInt(Switch(除一不算变量 = CStr(GetStringResource(36090)), 1, 除一不算变量 = CStr(GetStringResource(36096)), 2, 除一不算变量 = CStr(GetStringResource(36102)), 3, 除一不算变量 = CStr(GetStringResource(36108)), 4, 除一不算变量 = CStr(GetStringResource(36114)), 5, 除一不算变量 = CStr(GetStringResource(36120)), 6, 除一不算变量 = CStr(GetStringResource(36126)), 7, 除一不算变量 = CStr(GetStringResource(36132)), 8, 除一不算变量 = CStr(GetStringResource(36138)), 9))
                转换后 = 转换后 * 10
                除一不算变量 = Mid(转换前, 3, 1)
                临时变量 = CInt(Switch(除一不算变量 = CStr(GetStringResource(36090)), 1, 除一不算变量 = CStr(GetStringResource(36096)), 2, 除一不算变量 = CStr(GetStringResource(36102)), 3, 除一不算变量 = CStr(GetStringResource(36108)), 4, 除一不算变量 = CStr(GetStringResource(36114)), 5, 除一不算变量 = CStr(GetStringResource(36120)), 6, 除一不算变量 = CStr(GetStringResource(36126)), 7, 除一不算变量 = CStr(GetStringResource(36132)), 8, 除一不算变量 = CStr(GetStringResource(36138)), 9))
                转换后 = 转换后 + 临时变量
            End If
        End If
        ' Lengths of 0 or above 3 skip every block and return 0.
        Return 转换后
    End Function

End Module
End Namespace
