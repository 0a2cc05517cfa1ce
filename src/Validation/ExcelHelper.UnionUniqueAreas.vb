' Two helpers live in the ExcelHelper module. UnionUniqueAreas rebuilds a multi-area range without
' repeated areas when running under the WPS host, and otherwise hands the range back unchanged.
' LookupMessage maps an integer code to a resource string chosen by the numeric band the code
' falls in. For the highest band, it returns a single character taken from one string instead.
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel
Namespace Validation
Partial Module ExcelHelper
    ''' <summary>
    ''' Under WPS, only ranges with more than 20 areas are rebuilt, and smaller ones come back as
    ''' the same object. A Nothing input returns Nothing. Any exception is reported and yields
    ''' Nothing, because x is only set after the loop finishes.
    ''' </summary>
    Public Function UnionUniqueAreas(ByRef a As Excel.Range) As Excel.Range
        Dim g, x As Excel.Range
        Dim m As List(Of String)
        x = Nothing
        Try
            If Not a Is Nothing Then
                If Not AddinGlobals.IsWpsHost Then
                    Return a
                End If
                If a.Areas.Count > 20 Then
                    g = Nothing
                    m = New List(Of String)
                    Dim n As String = ""
                    ' Duplicates are found by exact A1 address text. Areas A1, B2, A1 give the
                    ' union of A1 and B2, while overlapping areas with different addresses are all
                    ' kept.
                    For Each r As Excel.Range In a.Areas
                        n = r.Address(, , Excel.XlReferenceStyle.xlA1)
                        If Not m.Contains(n) Then
                            m.Add(n)
                            If g Is Nothing Then
                                g = r
                            Else
                                g = AddinGlobals.ExcelApp.Union(g, r)
                            End If
                        End If
                    Next
                    x = g
                Else
                    x = a
                End If
            Else
                Return x
            End If
        Catch ex As Exception
            ReportError()
        End Try
        Return x
    End Function
    ''' <summary>
    ''' Codes outside every band return the empty string. These include 5590 to 5600 and anything
    ''' below 1601 or above 8794.
    ''' </summary>
    Private Function LookupMessage(ByVal a As Integer) As String
        Dim b As String = ""
        If a >= 2787 And a < 3106 Then
            b = CStr(GetText(38294))
        ElseIf a >= 3106 And a < 3212 Then
            b = ResourceStrings.StringTable.GetString(38306)
        ElseIf a >= 3212 And a < 3472 Then
            b = CStr(GetText(38342))
        ElseIf a >= 3472 And a < 3635 Then
            b = ResourceStrings.StringTable.GetString(38402)
        ElseIf a >= 3635 And a < 3722 Then
            b = CStr(GetText(38604))
        ElseIf a >= 3722 And a < 3730 Then
            b = CStr(GetText(56630))
        ElseIf a >= 3730 And a < 3858 Then
            b = ResourceStrings.StringTable.GetString(56636)
        ElseIf a >= 3858 And a < 4027 Then
            b = ResourceStrings.StringTable.GetString(56642)
        ElseIf a >= 4027 And a < 4086 Then
            b = ResourceStrings.StringTable.GetString(56648)
        ElseIf a >= 4086 And a < 4390 Then
            b = ResourceStrings.StringTable.GetString(56654)
        ElseIf a >= 4390 And a < 4558 Then
            b = CStr(GetText(56660))
        ElseIf a >= 4558 And a < 4684 Then
            b = ResourceStrings.StringTable.GetString(56666)
        ElseIf a >= 4684 And a < 4925 Then
            b = CStr(GetText(56672))
        ElseIf a >= 4925 And a < 5249 Then
            b = CStr(GetText(56678))
        ElseIf a >= 5249 And a <= 5589 Then
            b = ResourceStrings.StringTable.GetString(56684)
        ElseIf a >= 5601 And a <= 8794 Then
            ' The character position comes from the code's first two and last two digits. For 5601
            ' it is (56-56)*94+1 = 1, and for 5702 it is (57-56)*94+2 = 96.
            b = Mid(ResourceStrings.StringTable.GetString(56690), CInt((CDbl(Left(CStr(a), 2)) - 56) * 94 + CDbl(Right(CStr(a), 2))), 1)
        ElseIf a >= 1601 And a < 1637 Then
            b = CStr(GetText(22204))
        ElseIf a >= 1637 And a < 1833 Then
            b = ResourceStrings.StringTable.GetString(22210)
        ElseIf a >= 1833 And a < 2078 Then
            b = ResourceStrings.StringTable.GetString(22224)
        ElseIf a >= 2078 And a < 2274 Then
            b = CStr(GetText(22238))
        ElseIf a >= 2302 And a < 2433 Then
            b = ResourceStrings.StringTable.GetString(22274)
        ElseIf a >= 2274 And a < 2302 Then
            b = ResourceStrings.StringTable.GetString(22252)
        ElseIf a >= 2433 And a < 2594 Then
            b = CStr(GetText(22280))
        ElseIf a >= 2594 And a < 2787 Then
            b = CStr(GetText(22302))
        End If
        Return b
    End Function
End Module
End Namespace
