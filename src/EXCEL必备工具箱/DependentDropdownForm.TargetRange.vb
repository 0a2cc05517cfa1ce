Namespace EXCEL必备工具箱
Partial Public Class DependentDropdownForm

    Private ReadOnly Property CheckBox1 As CheckBox
        Get
            Return EJxx
        End Get
    End Property

    ''' <summary>
    ''' The number of cells in the chosen target range.
    ''' </summary>
    Private ReadOnly Property SelectedCellCount As Integer
        Get
            Return _selectedRange.Cells.Count
        End Get
    End Property

End Class
End Namespace
