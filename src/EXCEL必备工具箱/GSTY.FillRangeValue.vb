Imports System.Globalization
Imports Excel = Microsoft.Office.Interop.Excel


Namespace EXCEL必备工具箱
Partial Public Class GSTY
    Inherits Form

#Region "日期"


    ''' <summary>
    ''' Writes D into Rx either as text (IsStr) or as a date value, then applies GS as the cell's
    ''' local number format. XH selects the text style; values outside 1 to 9 leave the date part
    ''' empty.
    ''' </summary>
    Public Sub FillRangeValue(ByRef Rx As Excel.Range, GS As String, XH As Integer, IsStr As Boolean, D As DateTime, WBbzlw As Boolean, IsBLtime As Boolean)
        Dim t As String = ""
        If IsStr Then
            ' WBbzlw runs month and day through Format with a resource pattern. The other branch
            ' uses CStr, so March becomes "3". The year always goes through CStr and is never
            ' padded.
            If WBbzlw Then
                Select Case XH
                    Case 1
                        t = CStr(GetResourceByIndex(21076)) & CStr(Year(D)) & StringResources.StringResources.GetString(12594) & Format(Month(D), StringResources.StringResources.GetString(26818)) & CStr(GetResourceByIndex(12594)) & Format(Day(D), CStr(GetResourceByIndex(26818)))
                    Case 2
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & StringResources.StringResources.GetString(24518) & Format(Month(D), StringResources.StringResources.GetString(26818)) & StringResources.StringResources.GetString(24518) & Format(Day(D), CStr(GetResourceByIndex(26818)))
                    Case 3
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & StringResources.StringResources.GetString(79684) & Format(Month(D), CStr(GetResourceByIndex(26818))) & CStr(GetResourceByIndex(79690)) & Format(Day(D), CStr(GetResourceByIndex(26818))) & StringResources.StringResources.GetString(85676)
                    Case 4
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & StringResources.StringResources.GetString(16858) & Format(Month(D), StringResources.StringResources.GetString(26818)) & StringResources.StringResources.GetString(16858) & Format(Day(D), StringResources.StringResources.GetString(26818))
                    Case 5
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & CStr(GetResourceByIndex(79684)) & Format(Month(D), CStr(GetResourceByIndex(26818))) & CStr(GetResourceByIndex(79690))
                    Case 6
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & StringResources.StringResources.GetString(16858) & Format(Month(D), StringResources.StringResources.GetString(26818))
                    Case 7
                        ' Styles 7 and 8 have no separators, so month and day always go through
                        ' Format, in both branches.
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & Format(Month(D), StringResources.StringResources.GetString(26818)) & Format(Day(D), StringResources.StringResources.GetString(26818))
                    Case 8
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & Format(Month(D), StringResources.StringResources.GetString(26818))
                    Case 9
                        t = CStr(GetResourceByIndex(21076)) & CStr(Year(D)) & CStr(GetResourceByIndex(24518)) & Format(Month(D), StringResources.StringResources.GetString(26818))
                End Select
            Else
                Select Case XH
                    Case 1
                        ' Style 7 below still formats month and day even when WBbzlw is off.
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & StringResources.StringResources.GetString(12594) & CStr(Month(D)) & StringResources.StringResources.GetString(12594) & CStr(Day(D))
                    Case 2
                        t = CStr(GetResourceByIndex(21076)) & CStr(Year(D)) & StringResources.StringResources.GetString(24518) & CStr(Month(D)) & CStr(GetResourceByIndex(24518)) & CStr(Day(D))
                    Case 3
                        t = CStr(GetResourceByIndex(21076)) & CStr(Year(D)) & StringResources.StringResources.GetString(79684) & CStr(Month(D)) & StringResources.StringResources.GetString(79690) & CStr(Day(D)) & CStr(GetResourceByIndex(85676))
                    Case 4
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & StringResources.StringResources.GetString(16858) & CStr(Month(D)) & StringResources.StringResources.GetString(16858) & CStr(Day(D))
                    Case 5
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & CStr(GetResourceByIndex(79684)) & CStr(Month(D)) & StringResources.StringResources.GetString(79690)
                    Case 6
                        t = CStr(GetResourceByIndex(21076)) & CStr(Year(D)) & StringResources.StringResources.GetString(16858) & CStr(Month(D))
                    Case 7
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & Format(Month(D), CStr(GetResourceByIndex(26818))) & Format(Day(D), StringResources.StringResources.GetString(26818))
                    Case 8
                        t = StringResources.StringResources.GetString(21076) & CStr(Year(D)) & Format(Month(D), CStr(GetResourceByIndex(26818)))
                    Case 9
                        t = CStr(GetResourceByIndex(21076)) & CStr(Year(D)) & StringResources.StringResources.GetString(24518) & CStr(Month(D))
                End Select
            End If
            If IsBLtime Then
                ' Styles 3 and 5 build the date with the 79684/79690 separators, so they get their
                ' own time separators and suffix. Every other style uses 8970 between hour, minute
                ' and second.
                If XH = 3 Or XH = 5 Then
                    t = t & StringResources.StringResources.GetString(7406) & Format(Hour(D), StringResources.StringResources.GetString(26818)) & CStr(GetResourceByIndex(85682)) & Format(Minute(D), StringResources.StringResources.GetString(26818)) & StringResources.StringResources.GetString(10522) & Format(Second(D), CStr(GetResourceByIndex(26818))) & CStr(GetResourceByIndex(55404))
                Else
                    t = t & CStr(GetResourceByIndex(7406)) & Format(Hour(D), CStr(GetResourceByIndex(26818))) & CStr(GetResourceByIndex(8970)) & Format(Minute(D), CStr(GetResourceByIndex(26818))) & StringResources.StringResources.GetString(8970) & Format(Second(D), StringResources.StringResources.GetString(26818))
                End If
            End If
            ' The text is written before GS is applied, so the format only changes how the stored
            ' string is shown.
            Rx.Value = t
            Rx.NumberFormatLocal = GS
        Else
            ' D is rendered with a resource pattern in the current culture and set as the formula,
            ' so Excel parses it as typed input in that culture.
            Rx.Formula = D.ToString(StringResources.StringResources.GetString(236972), CultureInfo.CurrentCulture)
            Rx.NumberFormatLocal = GS
            ' If the value read back after formatting equals the 10292 resource string, the
            ' formula text is written back as the cell's value.
            If CStr(Rx.Value) = StringResources.StringResources.GetString(10292) Then
                Rx.Value = Rx.Formula
            End If
        End If
    End Sub
#End Region

End Class
End Namespace
