' Provides two helpers: one collapses a multi-area Excel selection so that repeated areas appear
' once, and one maps a numeric code onto a single text entry drawn from resource tables.
' CollectUniqueAreas relies on the shared application context for its on/off setting and the Excel
' application used for unions, and reports any failure through the add-in's error reporter.
Imports Microsoft.Office.Interop

Namespace App.RomanNumerals
Partial Module DigitChecker

#Region "辅助函数"
    ''' <summary>
    ''' Returns Nothing for a null selection and the selection itself when deduplication is off or
    ''' it has 20 or fewer areas. If an exception occurs inside the loop, the result stays Nothing,
    ''' because it is assigned only after the loop ends.
    ''' </summary>
    Public Function CollectUniqueAreas(ByRef selection As Excel.Range) As Excel.Range
        Dim result As Excel.Range = Nothing
        Try
            If selection Is Nothing Then Return result
            If Not AppContext.AppContext.DeduplicateAreas Then Return selection
            ' Above 20 areas, each area's A1 address is compared against those already seen. Only
            ' the first area with each address is merged, so the union keeps first-seen order.
            If selection.Areas.Count > 20 Then
                Dim unionRange As Excel.Range = Nothing
                Dim addresses As New List(Of String)
                Dim address As String = ""
                For Each area As Excel.Range In selection.Areas
                    address = area.Address(, , Excel.XlReferenceStyle.xlA1)
                    If Not addresses.Contains(address) Then
                        addresses.Add(address)
                        ' Union needs two ranges, so the first unique area seeds the union
                        ' directly.
                        If unionRange IsNot Nothing Then
                            unionRange = AppContext.AppContext.ExcelApp.Union(unionRange, area)
                        Else
                            unionRange = area
                        End If
                    End If
                Next
                result = unionRange
            Else
                result = selection
            End If
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The ranges do not overlap, so at most one branch assigns. Codes below 1601, from 5590 to
    ''' 5600, or above 8794 return an empty string.
    ''' </summary>
    Private Function GetMessageText(ByVal code As Integer) As String
        Dim letter As String = ""
        If code >= 1601 And code < 1637 Then letter = CStr(GetString(22204))
        If code >= 1637 And code < 1833 Then letter = ResourceProvider.MessageTable.GetText(22210)
        If code >= 1833 And code < 2078 Then letter = ResourceProvider.MessageTable.GetText(22224)
        If code >= 2078 And code < 2274 Then letter = ResourceProvider.MessageTable.GetText(22238)
        If code >= 2274 And code < 2302 Then letter = ResourceProvider.MessageTable.GetText(22252)
        If code >= 2302 And code < 2433 Then letter = ResourceProvider.MessageTable.GetText(22274)
        If code >= 2433 And code < 2594 Then letter = ResourceProvider.MessageTable.GetText(22280)
        If code >= 2594 And code < 2787 Then letter = ResourceProvider.MessageTable.GetText(22302)
        If code >= 2787 And code < 3106 Then letter = CStr(GetString(38294))
        If code >= 3106 And code < 3212 Then letter = ResourceProvider.MessageTable.GetText(38306)
        If code >= 3212 And code < 3472 Then letter = CStr(GetString(38342))
        If code >= 3472 And code < 3635 Then letter = CStr(GetString(38402))
        If code >= 3635 And code < 3722 Then letter = CStr(GetString(38604))
        If code >= 3722 And code < 3730 Then letter = ResourceProvider.MessageTable.GetText(56630)
        If code >= 3730 And code < 3858 Then letter = CStr(GetString(56636))
        If code >= 3858 And code < 4027 Then letter = ResourceProvider.MessageTable.GetText(56642)
        If code >= 4027 And code < 4086 Then letter = ResourceProvider.MessageTable.GetText(56648)
        If code >= 4086 And code < 4390 Then letter = ResourceProvider.MessageTable.GetText(56654)
        If code >= 4390 And code < 4558 Then letter = CStr(GetString(56660))
        If code >= 4558 And code < 4684 Then letter = ResourceProvider.MessageTable.GetText(56666)
        If code >= 4684 And code < 4925 Then letter = ResourceProvider.MessageTable.GetText(56672)
        If code >= 4925 And code < 5249 Then letter = ResourceProvider.MessageTable.GetText(56678)
        If code >= 5249 And code <= 5589 Then letter = ResourceProvider.MessageTable.GetText(56684)
        If code >= 5601 And code <= 8794 Then
            ' Builds a 1-based character position from the first two and last two digits of the
            ' code. For example, code 6002 gives (60-56)*94+2 = 378, and code 5601 gives position
            ' 1.
            letter = Mid(ResourceProvider.MessageTable.GetText(56690), CInt((Val(Left(CStr(code), 2)) - 56) * 94 + Val(Right(CStr(code), 2))), 1)
        End If
        Return letter
    End Function
#End Region

End Module
End Namespace
