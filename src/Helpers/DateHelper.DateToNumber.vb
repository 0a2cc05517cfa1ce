Namespace Helpers
Partial Module DateHelper
    ''' <summary>
    ''' The date as Excel's serial day number (whole days since 1899-12-30): 2024-01-01 gives 45292.
    ''' </summary>
    Friend Function DateToNumber(value As Date) As Integer
        Return CInt(Int(value.ToOADate()))
    End Function
End Module
End Namespace
