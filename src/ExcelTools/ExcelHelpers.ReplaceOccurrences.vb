' Extracts the text between a start marker and an end marker for a chosen occurrence, and declares
' record types for filter criteria and area bounds.
Namespace ExcelTools
Partial Module ExcelHelpers
    ''' <summary>
    ''' Returns a substring rather than replacing anything. Each pass cuts the input past one Start
    ''' marker and its End marker, and pass RangID keeps the text before End. For example,
    ''' "a[x]b[y]" with "[", "]" and RangID 2 returns "y", and RangID below 1 returns an empty
    ''' result.
    ''' </summary>
    Public Function ReplaceOccurrences(ByVal StringBase As String, Start As String, [End] As String, Optional ByVal RangID As Integer = 1) As String
        Dim posBegin As Integer, posEnd As Integer
        Dim m1 As String, m2 As String

        m1 = ""
        m2 = ""
        posBegin = 0
        posEnd = 0

        Try
            Dim TotalNum As Integer, i As Integer
            TotalNum = RangID
            For i = 1 To TotalNum Step 1
                ' CompareMethod.Binary makes marker matching case-sensitive.
                posBegin = InStr(StringBase, Start, CompareMethod.Binary)
                If posBegin > 0 Then
                    StringBase = Right(StringBase, Len(StringBase) - posBegin - Len(Start) + 1)
                    posEnd = InStr(StringBase, [End], CompareMethod.Binary)
                    ' A missing End marker stops the search and leaves the result empty.
                    If posEnd <= 0 Then Exit For
                    If i = RangID Then
                        m2 = Left(StringBase, posEnd - 1)
                    Else
                        StringBase = Right(StringBase, Len(StringBase) - posEnd - Len([End]) + 1)
                    End If
                End If
            Next
            m1 = m2

        Catch ex As Exception
            ExcelHost.ExcelHost.ReportError()
        End Try

        Return m1
    End Function

    Public Structure FilterCriteria
        Public Value As Object
        Public Tag As Object
        Public Index As Integer
    End Structure

    Public Structure AreaBounds
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
End Module
End Namespace
