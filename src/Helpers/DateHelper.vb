' Exposes a date conversion that returns the date's numeric form as an Integer.
Namespace Helpers
Module DateHelper
    Private cachedText As String

    Friend Function FormatDate(value As Date) As Integer
        Return DateToNumber(value)
    End Function
End Module
End Namespace
