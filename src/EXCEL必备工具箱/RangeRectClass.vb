' Turns an Excel range, which may hold several separate areas, into plain row and column
' rectangles and tests whether a cell falls inside any of them. RangeToRangeRects builds the list
' once; IsCellinRangeRects answers each cell query from it without touching Excel.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Public Class RangeRectClass
    Public Structure RangeRect
        Public TopLeftRow As Integer
        Public TopLeftCol As Integer
        Public BottomRightRow As Integer
        Public BottomRightCol As Integer
    End Structure


    ''' <summary>
    ''' Yields one rectangle per area in Areas order; Nothing gives an empty list, and an error
    ''' shows its message and returns the rectangles gathered so far.
    ''' </summary>
    Public Shared Function RangeToRangeRects(ByRef R As Excel.Range) As List(Of RangeRect)
        Dim rngRect As List(Of RangeRect) = New List(Of RangeRect)()
        Dim rng As Excel.Range
        Dim rectTemp As RangeRect = New RangeRect()

        Try
            If R Is Nothing Then Return rngRect

            For Each rng In R.Areas
                rectTemp.TopLeftRow = rng.Cells(1).Row
                rectTemp.TopLeftCol = rng.Cells(1).Column
                ' Example: area B2:D5 gives top-left 2,2 and bottom-right 5,4.
                rectTemp.BottomRightRow =
                        rng.Rows(rng.Rows.Count).Row
                rectTemp.BottomRightCol =
                        rng.Columns(rng.Columns.Count).Column
                rngRect.Add(rectTemp)
            Next
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return rngRect


    End Function


    ''' <summary>
    ''' Bounds are inclusive and the first matching rectangle returns True; an empty or Nothing
    ''' list, or any error, gives False.
    ''' </summary>
    Public Shared Function IsCellinRangeRects(ByRef RngRecList As List(Of RangeRect), ByRef CellRow As Integer, ByRef CellCol As Integer) As Boolean
        Dim IsCellinRgnRc As Boolean = False
        Dim rectTemp As RangeRect
        Try
            For Each rectTemp In RngRecList
                If CellRow >= rectTemp.TopLeftRow Then
                    If CellRow <= rectTemp.BottomRightRow Then
                        If CellCol >= rectTemp.TopLeftCol Then
                            If CellCol <= rectTemp.BottomRightCol Then
                                Return True
                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As System.Exception
        End Try

        Return IsCellinRgnRc

    End Function


End Class

End Namespace
