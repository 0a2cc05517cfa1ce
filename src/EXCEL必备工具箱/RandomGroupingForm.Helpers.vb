Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class RandomGroupingForm

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

    Private CancelRequested As Boolean

    ''' <summary>
    ''' True while a run works: the option groups and the start button are locked and the progress
    ''' bar shows; False restores them.
    ''' </summary>
    Private Sub SetBusy(ByVal busy As Boolean)
        GroupBox1.Enabled = Not busy
        GroupBox2.Enabled = Not busy
        GroupBox3.Enabled = Not busy
        GroupBox4.Enabled = Not busy
        Button1.Enabled = Not busy
        ProgressBar1.Visible = busy
    End Sub

    ''' <summary>
    ''' True when another key of the dictionary holds the same group.
    ''' </summary>
    Private Function HasDuplicateValue(ByRef groups As Dictionary(Of Integer, Integer), ByVal group As Integer) As Boolean
        Return CountKeysWithValue(groups, group) > 1
    End Function

    ''' <summary>
    ''' The first group number of 1 to groupCount not yet in the list, or 0 when all are used.
    ''' </summary>
    Private Shared Function FindUnusedGroup(ByVal usedGroups As List(Of Integer), ByVal groupCount As Integer) As Integer
        For g As Integer = 1 To groupCount
            If Not usedGroups.Contains(g) Then Return g
        Next
        Return 0
    End Function

    Private Shared Function IsValidName(ByVal name As String) As Boolean
        Return name <> "" AndAlso name.IndexOfAny(IO.Path.GetInvalidFileNameChars()) < 0
    End Function

    Private Shared Function IsWorksheetProtected(ByVal sheet As Object) As Boolean
        Return DirectCast(sheet, Excel.Worksheet).ProtectContents
    End Function

    Private Shared Function GetColumnLabel(ByVal column As Integer) As String
        Return Validation.ExcelHelper.ColumnIndexToLetters(column)
    End Function

    ''' <summary>
    ''' Readings of single characters (key: the character, value: its reading), filled by the caller.
    ''' </summary>
    Private Class KeyedTable
        Implements IDisposable

        Public DIC As New Dictionary(Of String, String)

        ''' <summary>
        ''' The reading of each character of text; a character without one is kept as it is when
        ''' keepOthers is True; firstLetterOnly keeps only the first letter of each reading.
        ''' </summary>
        Public Function ConvertAll(ByVal text As String, ByVal keepOthers As Boolean, ByVal firstLetterOnly As Boolean) As String
            Dim result As String = ""
            For Each ch As Char In text
                Dim reading As String = Nothing
                If DIC.TryGetValue(ch, reading) Then
                    result &= If(firstLetterOnly, Strings.Left(reading, 1), reading)
                ElseIf keepOthers Then
                    result &= ch
                End If
            Next
            Return result
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            DIC.Clear()
        End Sub
    End Class

    Friend Shared Function GetRadioButton1(ByVal form As Object) As Object
        Return DirectCast(form, RandomGroupingForm).TotalSplitRadio
    End Function

    Friend Shared Function GetRadioButton4(ByVal form As Object) As Object
        Return DirectCast(form, RandomGroupingForm).RadioCJ
    End Function

    Friend Shared Function GetNumericUpDown1(ByVal form As Object) As Object
        Return DirectCast(form, RandomGroupingForm).CountInput
    End Function

    Friend Shared Function GetProgressBar1(ByVal form As Object) As Object
        Return DirectCast(form, RandomGroupingForm).ProgressBar1
    End Function

    Friend Shared Function GetTextBoxTM(ByVal form As Object) As Object
        Return DirectCast(form, RandomGroupingForm).TotalCheckBox
    End Function

End Class
End Namespace
