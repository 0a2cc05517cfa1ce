' Reduces an Excel range to its distinct areas, and maps numeric codes to resource text.
' CollectUniqueAreas returns the range unchanged when area checking is off or the range has 20 or
' fewer areas. Otherwise it rebuilds the range as a union of the areas whose local addresses
' differ. LookupMessage picks one resource string for each code band, or a single character from
' one resource string for the highest band.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes
Imports Microsoft.Office.Interop.Excel
Imports System.Reflection

Namespace ExcelHelpers
Partial Module RangeHelpers

    ''' <summary>
    ''' Returns Nothing for a Nothing input, or when an exception is raised before result is set.
    ''' Errors are reported, not rethrown.
    ''' </summary>
    Public Function CollectUniqueAreas(ByRef ws As Excel.Range) As Excel.Range
        Dim result As Excel.Range = Nothing
        Try
            If Not ws Is Nothing Then
                ' With area checking disabled, the range is returned as given and the area count
                ' is never read.
                If Not ExcelHost.ApplicationState.CheckAreas Then
                    Return ws
                End If
                Dim maxMergedArea As Excel.Range = Nothing
                ' Only ranges with more than 20 areas go through the per-area loop. Smaller ones
                ' are returned unchanged.
                If GetAreaCount(ws.Areas) > 20 Then
                    maxMergedArea = Nothing
                    Dim addressList As New List(Of String)
                    Dim address As String = ""
                    For Each mergedArea As Excel.Range In ws.Areas
                        address = mergedArea.AddressLocal()
                        ' Repeated areas share a local address, so the first is kept and later
                        ' copies are skipped. For example, areas A1, B2, A1 yield the union of A1
                        ' and B2.
                        If addressList.Contains(address) = False Then
                            addressList.Add(address)
                            If maxMergedArea Is Nothing Then
                                maxMergedArea = mergedArea
                            Else
                                ' Union needs two ranges, so the first unique area seeds the
                                ' accumulator and each later one is merged into it.
                                maxMergedArea = ExcelHost.ApplicationState.ExcelApp.Union(maxMergedArea, mergedArea)
                            End If
                        End If
                    Next
                    result = maxMergedArea
                Else
                    result = ws
                End If
            End If
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The bands are tested one after another without ElseIf, but they do not overlap, so at most
    ''' one assigns result. Codes below 1601, from 5590 to 5600, and above 8794 return an empty
    ''' string.
    ''' </summary>
    Private Function LookupMessage(ByVal code As Integer) As String
        Dim result As String = ""
        If code >= 1601 And code < 1637 Then result = StringResources.ComponentInitializer.GetString(22092)
        If code >= 1637 And code < 1833 Then result = StringResources.ComponentInitializer.GetString(22098)
        If code >= 1833 And code < 2078 Then result = StringResources.ComponentInitializer.GetString(22112)
        If code >= 2078 And code < 2274 Then result = StringResources.ComponentInitializer.GetString(22126)
        If code >= 2274 And code < 2302 Then result = CStr(LookupString(22140))
        If code >= 2302 And code < 2433 Then result = StringResources.ComponentInitializer.GetString(22162)
        If code >= 2433 And code < 2594 Then result = CStr(LookupString(22168))
        If code >= 2594 And code < 2787 Then result = CStr(LookupString(22190))
        If code >= 2787 And code < 3106 Then result = StringResources.ComponentInitializer.GetString(38138)
        If code >= 3106 And code < 3212 Then result = StringResources.ComponentInitializer.GetString(38150)
        If code >= 3212 And code < 3472 Then result = StringResources.ComponentInitializer.GetString(38186)
        If code >= 3472 And code < 3635 Then result = StringResources.ComponentInitializer.GetString(38246)
        If code >= 3635 And code < 3722 Then result = CStr(LookupString(38448))
        If code >= 3722 And code < 3730 Then result = CStr(LookupString(56488))
        If code >= 3730 And code < 3858 Then result = CStr(LookupString(56494))
        If code >= 3858 And code < 4027 Then result = StringResources.ComponentInitializer.GetString(56500)
        If code >= 4027 And code < 4086 Then result = StringResources.ComponentInitializer.GetString(56506)
        If code >= 4086 And code < 4390 Then result = StringResources.ComponentInitializer.GetString(56512)
        If code >= 4390 And code < 4558 Then result = CStr(LookupString(56518))
        If code >= 4558 And code < 4684 Then result = CStr(LookupString(56524))
        If code >= 4684 And code < 4925 Then result = StringResources.ComponentInitializer.GetString(56530)
        If code >= 4925 And code < 5249 Then result = StringResources.ComponentInitializer.GetString(56536)
        ' This band includes its upper bound, 5589, unlike the half-open bands above it.
        If code >= 5249 And code <= 5589 Then result = CStr(LookupString(56542))
        If code >= 5601 And code <= 8794 Then
            ' The index comes from the code's first two digits and last two digits. For example,
            ' 5601 gives (56-56)*94+1 = 1, and 5702 gives (57-56)*94+2 = 96. Mid then returns that
            ' one character, or an empty string when the index is past the end of the text.
            result = Mid(StringResources.ComponentInitializer.GetString(56548), CInt((Val(Left(CStr(code), 2)) - 56) * 94 + Val(Right(CStr(code), 2))), 1)
        End If
        Return result
    End Function

End Module
End Namespace
