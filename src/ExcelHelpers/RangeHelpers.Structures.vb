' Two value types that group data: one holds four integer indexes, the other holds two untyped
' values and an integer flags field.
Namespace ExcelHelpers
Partial Module RangeHelpers
    ''' <summary>
    ''' Both types are structures, so assigning one copies it; unset fields default to zero, and
    ''' Object fields to Nothing.
    ''' </summary>
    Public Structure IndexRange
        Public FirstIndex As Integer
        Public SecondIndex As Integer
        Public ThirdIndex As Integer
        Public FourthIndex As Integer
    End Structure

    Public Structure FilterState
        Public FirstValue As Object
        Public SecondValue As Object
        Public Flags As Integer
    End Structure
End Module
End Namespace
